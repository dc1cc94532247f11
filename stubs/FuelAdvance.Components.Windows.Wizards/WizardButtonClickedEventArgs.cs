// Stands in for the FuelAdvance wizard controls (outside code that no registry serves): written from its callers.
using System;

namespace FuelAdvance.Components.Windows.Wizards
{
	public delegate void WizardButtonClickedEventHandler(object sender, WizardButtonClickedEventArgs e);

	/// <summary>
	/// Carries the page that a Next or Back click moves to. A click that leaves it null stays on the page.
	/// </summary>
	public class WizardButtonClickedEventArgs : EventArgs
	{
		private WizardPage targetPage;

		public WizardPage TargetPage
		{
			get { return targetPage; }
			set { targetPage = value; }
		}
	}
}
