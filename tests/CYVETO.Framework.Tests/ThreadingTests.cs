/*
 * Runs ProgressForm and MultiProgressForm modally with small ProgressWorker subclasses and checks
 * the DialogResult each one ends with; it also checks one ValidateTextBox rule. One worker counts
 * four steps and succeeds, one fails at once, and one runs until it is asked to cancel. Each form
 * test has a 60-second timeout, so a dialog that never closes fails the test instead of hanging
 * the run.
 */
using System.Windows.Forms;
using CYVETO.Framework.WindowsUI.Controls;
using CYVETO.Framework.WindowsUI.Threading;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class ThreadingTests
    {
        /// <summary>
        /// Reports progress 25, 50, 75 and 100 with the texts "Step 1" to "Step 4"; Steps keeps the
        /// last step reached, so the test can see that the run finished.
        /// </summary>
        private class CountingWorker : ProgressWorker
        {
            public int Steps;

            public override bool Run()
            {
                for (int i = 1; i <= 4; i++)
                {
                    Steps = i;
                    OnProgressChanged(new ProgressChangedEventArgs("Step " + i, i * 25));
                }
                return true;
            }
        }

        private class FailingWorker : ProgressWorker
        {
            public override bool Run()
            {
                return false;
            }
        }

        /// <summary>
        /// Sleeps in 10 ms slices until ShouldCancel becomes true, so only a cancel from the form
        /// ends it.
        /// </summary>
        private class WorkerRunningUntilCancelled : ProgressWorker
        {
            public override bool Run()
            {
                while (!ShouldCancel)
                    System.Threading.Thread.Sleep(10);
                return false;
            }
        }

        [Test, Timeout(60000)]
        public void ProgressForm_RunsWorkerToItsEndAndCloses()
        {
            CountingWorker worker = new CountingWorker();
            using (ProgressForm form = new ProgressForm(worker, true, true))
            {
                // A worker whose Run returns true is expected to close the form with OK.
                Assert.AreEqual(DialogResult.OK, form.ShowDialog());
            }
            Assert.AreEqual(4, worker.Steps);
        }

        [Test, Timeout(60000)]
        public void ProgressForm_ReportsAWorkerThatReturnsFalseAsFailed()
        {
            using (ProgressForm form = new ProgressForm(new FailingWorker(), true, true))
            {
                // Run returning false is expected to end the dialog with Abort.
                Assert.AreEqual(DialogResult.Abort, form.ShowDialog());
            }
        }

        [Test, Timeout(60000)]
        public void MultiProgressForm_RaisesCompletedOnceWhenAFailedStepCancelsTheRest()
        {
            ProgressWorkerCollection tasks = new ProgressWorkerCollection();
            // The failing worker is added first so that, with ordered execution and dependency,
            // its failure is expected to cancel the counting worker after it.
            tasks.Add(new FailingWorker());
            tasks.Add(new CountingWorker());
            int completed = 0;
            using (MultiProgressForm form = new MultiProgressForm(tasks, true, true))
            {
                form.UseOrderedDependancy = true;
                form.UseOrderedExecution = true;
                form.MultiTasksCompleted += delegate { completed++; };
                Assert.AreEqual(DialogResult.Abort, form.ShowDialog());
            }
            Assert.AreEqual(1, completed);
        }

        [Test, Timeout(60000)]
        public void MultiProgressForm_AsksNoRetryForATaskTheUserCancels()
        {
            ProgressWorkerCollection tasks = new ProgressWorkerCollection();
            tasks.Add(new WorkerRunningUntilCancelled());
            tasks.Add(new CountingWorker());
            string shown = string.Empty;
            using (MultiProgressForm form = new MultiProgressForm(tasks, true, true))
            using (Timer timer = new Timer())
            {
                form.UseOrderedExecution = true;
                form.UseRetryAbortCancelOnFailed = true;
                // Once the form is shown, the first task row is selected and the cancel button is
                // clicked, which cancels the worker that waits on ShouldCancel.
                form.Shown += delegate
                {
                    ((ListView) form.Controls.Find("taskDetailsListView", true)[0]).Items[0].Selected = true;
                    ((Button) form.Controls.Find("cancelButton", true)[0]).PerformClick();
                };
                timer.Interval = 300;
                // Every 300 ms, any other open form, such as a retry question, is closed and its
                // type name recorded, so a stray dialog cannot block ShowDialog; an empty record
                // at the end means none appeared.
                timer.Tick += delegate
                {
                    // The open forms are copied into an ArrayList first because closing a form
                    // changes Application.OpenForms during the loop.
                    foreach (Form open in new System.Collections.ArrayList(Application.OpenForms))
                        if (open != form) { shown += open.GetType().Name; open.Close(); }
                };
                timer.Start();
                Assert.AreEqual(DialogResult.Abort, form.ShowDialog());
            }
            Assert.AreEqual(string.Empty, shown);
        }

        [Test]
        public void ValidateTextBox_MustEntryRejectsBlankTextUnlessWhiteSpaceIsKept()
        {
            using (ValidateTextBox box = new ValidateTextBox())
            {
                // Three spaces are accepted while no entry is required. With MustEntry set, they
                // are trimmed to nothing and rejected. With TrimWhiteSpace off, the spaces count
                // as an entry.
                box.Text = "   ";
                Assert.IsTrue(box.Verify());
                box.MustEntry = true;
                Assert.IsFalse(box.Verify());
                box.TrimWhiteSpace = false;
                Assert.IsTrue(box.Verify());
            }
        }
    }
}
