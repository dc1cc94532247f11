/*
 * Adapts the SQL deploy worker to the IProgressWorker interface so a Windows UI can run, describe,
 * cancel and watch a database deployment. The constructor hooks the upgrader's status, finish,
 * error and reconcile events; Run then picks one Run* routine from Configuration.Task. The status
 * handler turns per-file progress into one overall percentage, using the shared fileName,
 * progress, stepProgress, processedFileCount and totalCount values. Every report leaves through
 * OnProgressChanged as a ProgressChanged event.
 */
using System;
using CYVETO.Framework.WindowsUI.Threading;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
    internal class SqlDeployWorkerWin : SqlDeployWorkerBase, IProgressWorker
    {
        public SqlDeployWorkerWin(DBConfig passedConfiguration) : base(passedConfiguration)
        {
            // The handlers are attached here so that every run of this instance reports through
            // them.
            SQLFileProcessStatus += new DatabaseUpgrader.SQLFileProcessStatusEventHandler(du_SQLFileProcessStatus);
            SQLFileProcessFinished += new DatabaseUpgrader.SQLFileProcessFinishedEventHandler(du_SQLFileProcessFinished);
            UpgradeDatabaseError += new DatabaseUpgrader.UpgradeDatabaseErrorEventHandler(du_UpgradeDatabaseError);
            ReconcileFinished += new DatabaseUpgrader.ReconcileFinishedEventHandler(du_ReconcileFinished);
        }

        public SqlDeployWorkerWin() : this(null) { }

        #region Interface

        public void Cancel()
        {
            // Cancellation is signalled by setting the IsCancelled flag on m_Upgrader.
            m_Upgrader.IsCancelled = true;
        }

        public void Reset()
        {
        }

        public string Description
        {
            get
            {
                switch (Configuration.Task)
                {
                    case DBConfig.RunTask.Create: return "Create Database";
                    case DBConfig.RunTask.PostCreate: return "Post Create Scripts";
                    case DBConfig.RunTask.PostUpgrade: return "Post Upgrade Scripts";
                    case DBConfig.RunTask.PreUpgrade: return "Pre Upgrade Scripts";
                    case DBConfig.RunTask.Reconcile: return "Reconcile Database";
                    case DBConfig.RunTask.SampleData: return "Create Sample Data";
                    case DBConfig.RunTask.Upgrade: return "Update Database";
                    // RunTask.All has no case here, so it lands in this branch, and the IsNew,
                    // IsUpgrade and IsReconcile flags choose the text.
                    default:
                        if (Configuration.IsNew) return "Create Database";
                        if (Configuration.IsUpgrade) return "Upgrade Database";
                        if (Configuration.IsReconcile) return "Reconcile Database";
                        return "SQL Deploy Worker";
                }
            }
        }

        public bool Run()
        {
            switch (Configuration.Task)
            {
                case DBConfig.RunTask.All: return RunAll();
                case DBConfig.RunTask.Create: return RunCreate();
                case DBConfig.RunTask.PostCreate: return RunPostCreate();
                case DBConfig.RunTask.PostUpgrade: return RunPostUpgrade();
                case DBConfig.RunTask.PreUpgrade: return RunPreUpgrade();
                case DBConfig.RunTask.Reconcile: return RunReconcile();
                case DBConfig.RunTask.SampleData: return RunCreateSample();
                case DBConfig.RunTask.Upgrade: return RunUpgrade();
                // A task with no case here returns false without running anything.
                default: return false;
            }
        }

        public event CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventHandler ProgressChanged;

        #endregion

        #region Delegate Handlers


        private void du_SQLFileProcessStatus(object sender, SQLFileStatusEventArgs e)
        {
            // Messages that are not tied to a file are passed on with the upgrader's own
            // percentage.
            if (e.File == null)
            {
                OnProgressChanged(new CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventArgs(e.Message, e.PercentComplete));
                return;
            }

            // The first status only records the file name, so progress does not advance before any
            // file has finished.
            if (fileName == null) fileName = e.File.SQLFileInfo.Name;

            // A new file name means the previous file is done, so overall progress moves up one
            // step.
            if (fileName != e.File.SQLFileInfo.Name)
            {
                progress += stepProgress;
                processedFileCount += 1;
                fileName = e.File.SQLFileInfo.Name;
            }

            // Once more files have been counted than totalCount, 100 is reported so the bar cannot
            // go past full.
            if (totalCount < processedFileCount)
                OnProgressChanged(new CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventArgs(string.Format("{0} ... {1}{2}{3}",
                    e.File.SQLFileInfo.Name, e.Message, Environment.NewLine, e.SQLText), 100));
            else
            {
                // Adds the current file's share to the finished steps: with progress 40,
                // stepProgress 20 and PercentComplete 50, this reports 40 + 10 = 50.
                OnProgressChanged(new CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventArgs(string.Format("{0} ... {1}{2}{3}",
                    e.File.SQLFileInfo.Name, e.Message, Environment.NewLine, e.SQLText), progress + (int)((e.PercentComplete / 100d) * stepProgress)));
            }
        }

        private void du_ReconcileFinished(object sender, ReconcileFinishedEventArgs e)
        {
            // Reconcile counts as successful only when it both completed and found the databases
            // identical.
            ReconcileSuccess = e.IsSuccess && e.IsDatabaseIdentical;
        }

        private void du_SQLFileProcessFinished(object sender, SQLFileFinishedEventArgs e)
        {
            OnProgressChanged(new CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventArgs("Successful", 100));
        }

        private void du_UpgradeDatabaseError(object sender, UpgradeDatabaseErrorArgs e)
        {
            // The error is raised again as an exception that carries only the original message.
            throw new ApplicationException(e.ErrorException.Message);
        }

        #endregion

        private void OnProgressChanged(CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventArgs e)
        {
            // The null check skips raising the event when nothing has subscribed.
            if (ProgressChanged != null)
            {
                ProgressChanged(this, e);
            }
        }
    }
}
