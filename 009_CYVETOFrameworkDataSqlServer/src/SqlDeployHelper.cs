/*
 * Runs a deployment through a SqlDeployWorker built from the shared Configuration and relays the
 * worker's four events to the subscribers of SqlDeployHelperBase. Run and RunScript follow the
 * same sequence: open a usage log entry, force the task to All, create and wire a fresh worker,
 * run it, then close the log entry with the elapsed time and return the worker's result.
 */
using System.Data.SqlClient;
using System.Data.OleDb;

namespace CYVETO.Framework.Data.SqlServer
{
    public class SqlDeployHelper : SqlDeployHelperBase
    {
        #region Constructors

        /// <summary>
        /// Creates a new SqlDeployHelper instance and retrieves the locations
        /// of the SQL Command Scripts and sets the ConnectionString.
        /// </summary>
        public SqlDeployHelper(DBConfig passedConfiguration)
            : base(passedConfiguration)
        {
        }
        
        /// <summary>
        /// Passes null on; the base Configuration getter then supplies a default DBConfig the first
        /// time it is read.
        /// </summary>
        public SqlDeployHelper()
            : this(null)
        {
        }

        #endregion

        #region Public Methods

        public override bool Run()
        {
            bool returnSuccessState = true;

            LogStart();

            // This writes into the shared Configuration object, so the caller's DBConfig is left
            // with Task set to All after the run.
            Configuration.Task = DBConfig.RunTask.All;

            // A new worker per call means the handlers subscribed below belong only to this run
            // and are never added twice to one worker.
            SqlDeployWorker databaseWorker = new SqlDeployWorker(this.Configuration);
            databaseWorker.SQLFileProcessStatus += new DatabaseUpgrader.SQLFileProcessStatusEventHandler(databaseWorker_SQLFileProcessStatus);
            databaseWorker.SQLFileProcessFinished += new DatabaseUpgrader.SQLFileProcessFinishedEventHandler(databaseWorker_SQLFileProcessFinished);
            databaseWorker.ReconcileFinished += new DatabaseUpgrader.ReconcileFinishedEventHandler(databaseWorker_ReconcileFinished);
            databaseWorker.UpgradeDatabaseError += new DatabaseUpgrader.UpgradeDatabaseErrorEventHandler(databaseWorker_UpgradeDatabaseError);

            returnSuccessState = databaseWorker.RunAll();
            LogEnd();

            return returnSuccessState;
        }

        public override bool RunScript(string scriptFile, bool shouldUpdateDBVersion)
        {
            bool returnSuccessState = true;

            LogStart();

            // Set to All here as well, even though only one script file is run.
            Configuration.Task = DBConfig.RunTask.All;

            SqlDeployWorker databaseWorker = new SqlDeployWorker(this.Configuration);
            databaseWorker.SQLFileProcessStatus += new DatabaseUpgrader.SQLFileProcessStatusEventHandler(databaseWorker_SQLFileProcessStatus);
            databaseWorker.SQLFileProcessFinished += new DatabaseUpgrader.SQLFileProcessFinishedEventHandler(databaseWorker_SQLFileProcessFinished);
            databaseWorker.ReconcileFinished += new DatabaseUpgrader.ReconcileFinishedEventHandler(databaseWorker_ReconcileFinished);
            databaseWorker.UpgradeDatabaseError += new DatabaseUpgrader.UpgradeDatabaseErrorEventHandler(databaseWorker_UpgradeDatabaseError);

            // shouldUpdateDBVersion is passed through unchanged, and the worker's result becomes
            // this method's return value once LogEnd has run.
            returnSuccessState = databaseWorker.RunScript(scriptFile, shouldUpdateDBVersion);
            LogEnd();

            return returnSuccessState;
        }

        #endregion

        #region Events

        /// <summary>
        /// Each relay passes the worker, not this helper, as sender.
        /// </summary>
        private void databaseWorker_UpgradeDatabaseError(object sender, UpgradeDatabaseErrorArgs e)
        {
            base.OnUpgradeDatabaseError(sender, e);
        }

        private void databaseWorker_ReconcileFinished(object sender, ReconcileFinishedEventArgs e)
        {
            base.OnReconcileFinished(sender, e);
        }

        private void databaseWorker_SQLFileProcessFinished(object sender, SQLFileFinishedEventArgs e)
        {
            base.OnSQLFileProcessFinished(sender, e);
        }

        private void databaseWorker_SQLFileProcessStatus(object sender, SQLFileStatusEventArgs e)
        {
            base.OnSQLFileProcessStatus(sender, e);
        }

        #endregion
    }


}
