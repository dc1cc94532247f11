using CYVETO.Framework.WindowsUI.WizardForms;
using FuelAdvance.Components.Windows.Wizards;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class WizardFormsTests
    {
        // A page that names its neighbours the way the program's pages do, in its click handlers.
        private class StepPage : ContentWizardPage
        {
            public WizardPage NextPage;
            public WizardPage BackPage;
            public int Entered;

            protected override void Page_Enter() { Entered++; }
            protected override void Page_NextClick(object sender, WizardButtonClickedEventArgs e) { e.TargetPage = NextPage; }
            protected override void Page_BackClick(object sender, WizardButtonClickedEventArgs e) { e.TargetPage = BackPage; }
        }

        [Test]
        public void NextAndBack_WalkThePagesOfTheWizardForm()
        {
            using (WizardForm form = new WizardForm())
            {
                StepPage first = new StepPage();
                StepPage second = new StepPage();
                first.NextPage = second;
                second.BackPage = first;
                form.WizardHost.ActivePage = first;
                second.NextButtonState.Enabled = false;
                form.Show();

                form.WizardHost.NextButton.PerformClick();
                Assert.AreSame(second, form.WizardHost.ActivePage);
                Assert.AreSame(form.WizardHost, second.Parent);
                Assert.IsNull(first.Parent);
                Assert.AreEqual(1, second.Entered);
                Assert.IsFalse(form.WizardHost.NextButton.Enabled);

                form.WizardHost.BackButton.PerformClick();
                Assert.AreSame(first, form.WizardHost.ActivePage);
                Assert.AreEqual(2, first.Entered);
                Assert.IsTrue(form.WizardHost.NextButton.Enabled);
            }
        }
    }
}
