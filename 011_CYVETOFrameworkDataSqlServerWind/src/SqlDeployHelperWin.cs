/*
 * Runs a database deployment in a Windows Forms progress dialog by turning the single
 * Configuration into an ordered list of deployment workers. Run logs the start, then
 * BeginProcessMulti adds one worker for each enabled step, each built from a Clone of
 * Configuration with its own Task. The steps go in this order: reconcile, create, sample data,
 * post-create, pre-upgrade, upgrade, post-upgrade. The multi-progress form runs them in that
 * order, and its completion handler plays a sound and logs the end. The run reports success only
 * when the dialog closes with OK.
 */
using System.Windows.Forms;
using System.Data.SqlClient;
using Microsoft.ApplicationBlocks.Data;

using CYVETO.Framework.WindowsUI.Threading;
using ADODB;

using System.IO.Compression;
using System.Security.Cryptography;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
	/// <summary>
	/// Run SQL Deployment in Windows Scenario
	/// </summary>
    public class SqlDeployHelperWin : SqlDeployHelperBase
    {

        /// <summary>
        /// Constructor with DBconfig Parameter 
        /// </summary>
        public SqlDeployHelperWin(DBConfig passedConfiguration) : base(passedConfiguration) { }

        /// <summary>
        /// Constructor without any parameter 
        /// </summary>
        public SqlDeployHelperWin() : base() { }


        /// <summary>
        /// Start Running Batch Scripts for Database Deployment 
        /// </summary>
        /// <returns></returns>
        public bool Run()
        {
            // The start entry is logged before any worker is built, so the end entry written on
            // completion pairs with it.
            LogStart();
            return BeginProcessMulti();
        }

        /// <summary>
        /// Runs a single deployment task in a progress form
        /// </summary>
        /// <returns></returns>
        private bool BeginProcessSimple()
        {
            //no concurrency 
            Configuration.Task = DBConfig.RunTask.None;
            // Task is set to None on the shared Configuration just above, so this single worker
            // runs without a specific step.
            SqlDeployWorkerWin dbw = new SqlDeployWorkerWin(Configuration);

            CYVETO.Framework.WindowsUI.Threading.ProgressForm progForm = new CYVETO.Framework.WindowsUI.Threading.ProgressForm(dbw, true, false);
            progForm.CancelEnabled = false;
            progForm.AllowBubbleExceptions = false;

            // Custom texts are set only for reconcile and new runs; upgrade runs keep the form's
            // default texts.
            if (Configuration.IsReconcile)
            {
                progForm.FailureText = "Not good, your database and scripts do not reconcile.  Please click on close to view the results. ";
                progForm.SucessText = "Great, your database and scripts reconcile. ";
            }
            else if (Configuration.IsNew)
            {
                progForm.SucessText = "Successful.";
            }
            // Any dialog result other than OK, such as closing the form, counts as failure.
            return (progForm.ShowDialog() == DialogResult.OK);

        }


        /// <summary>
        /// Runs all configured deployment tasks in order in a multi progress form
        /// </summary>
        /// <returns></returns>
        private bool BeginProcessMulti()
        {
            CYVETO.Framework.WindowsUI.Threading.ProgressWorkerCollection workers = new CYVETO.Framework.WindowsUI.Threading.ProgressWorkerCollection();


            // Each step's block copies Configuration and sets Task on the copy, leaving
            // Configuration.Task untouched for the blocks that follow.
            if (Configuration.IsReconcile)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.Reconcile;

                workers.Add(new SqlDeployWorkerWin(myConfig));

                // RunMode is overwritten by each main step, so the last one wins; a run that is
                // both new and upgrade logs "Upgrade".
                usageLogEntry.RunMode = "Reconcile";
                // NumberOfFiles adds up across steps; for example, reconcile with 3 files plus
                // upgrade with 5 logs 8. A null FileList adds nothing.
                if (myConfig.FileList != null)
                    usageLogEntry.NumberOfFiles = usageLogEntry.NumberOfFiles + myConfig.FileList.Count;
            }


            if (Configuration.IsNew)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.Create;

                workers.Add(new SqlDeployWorkerWin(myConfig));

                usageLogEntry.RunMode = "New";
                if (myConfig.FileList != null)
                    usageLogEntry.NumberOfFiles = usageLogEntry.NumberOfFiles + myConfig.FileList.Count;
            }


            // Sample data is added only for new databases with a non-empty sample path and
            // ShouldCreateSamples set.
            if (Configuration.IsNew && Configuration.SampleScriptsPath.Length > 0 && Configuration.ShouldCreateSamples)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.SampleData;

                workers.Add(new SqlDeployWorkerWin(myConfig));
            }


            // An empty post-create path skips this step; the pre-upgrade and post-upgrade steps
            // below follow the same rule.
            if (Configuration.IsNew && Configuration.PostCreateScriptsPath.Length > 0)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.PostCreate;

                workers.Add(new SqlDeployWorkerWin(myConfig));
            }


            if (Configuration.IsUpgrade && Configuration.PreUpgradeScriptsPath.Length > 0)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.PreUpgrade;

                workers.Add(new SqlDeployWorkerWin(myConfig));
            }


            if (Configuration.IsUpgrade)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.Upgrade;

                workers.Add(new SqlDeployWorkerWin(myConfig));

                usageLogEntry.RunMode = "Upgrade";
                if (myConfig.FileList != null)
                    usageLogEntry.NumberOfFiles = usageLogEntry.NumberOfFiles + myConfig.FileList.Count;
            }

            if (Configuration.IsUpgrade && Configuration.PostUpgradeScriptsPath.Length > 0)
            {
                DBConfig myConfig = Configuration.Clone();
                myConfig.Task = DBConfig.RunTask.PostUpgrade;

                workers.Add(new SqlDeployWorkerWin(myConfig));
            }


            CYVETO.Framework.WindowsUI.Threading.MultiProgressForm progForm = new CYVETO.Framework.WindowsUI.Threading.MultiProgressForm(workers, true, false);
            // A width below 750 is raised to 750, and a wider form is left as it is.
            if (progForm.Width < 750)
            {
                //seems to abide by minsize every other way
                progForm.Width = 750;
            }

            progForm.BrandingLink.Text = "Powered by: CYVETO SQL Deploy";
            // The link area starts at offset 12, just after the "Powered by: " prefix.
            progForm.BrandingLink.LinkArea = new LinkArea(12, 14);
            progForm.BrandingLink.Tag = "http://www.sqldeploy.example/sqldeploy";
            progForm.BrandingLink.Visible = true;

            progForm.AllowBubbleExceptions = false;
            // Ordered execution and dependency make the workers run one after another in the order
            // they were added, so, for example, post-create follows create.
            progForm.UseOrderedDependancy = true;
            progForm.UseOrderedExecution = true;

            // The handler is attached before ShowDialog, so it is in place before any worker can
            // finish.
            progForm.MultiTasksCompleted += new MultiTasksCompletedEventHandler(progForm_MultiTasksCompleted);
            return (progForm.ShowDialog() == DialogResult.OK);
        }

        /// <summary>
        /// Construct Base Event Routine
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void progForm_MultiTasksCompleted(object sender, MultiTasksCompletedEventArgs e)
        {
            PlaySound("ProcessFinished.wav");
            // LogEnd runs only from this completion handler.
            LogEnd();
        }
    }
}
