using System;
using Microsoft.ApplicationBlocks.Data;
using System.Data.SqlClient;
using System.Threading;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
    /// <summary>
    /// DatabaseValidator
    /// </summary>
    public class DatabaseValidator
    {
        #region Member Variables
        private string m_sqlConnectionStr;
        private string _upgradeScriptPath;
        private string _createScriptPath;
        private string _currentDatabaseVersion;
        private string _scriptVersion;
        #endregion

        /// <summary>
        /// CurrentDatabaseVersion
        /// </summary>
        public string CurrentDatabaseVersion 
        {
            get
            {
                return _currentDatabaseVersion;
            }
        }

        /// <summary>
        /// ScriptVersion
        /// </summary>
        public string ScriptVersion
        {
            get
            {
                return _scriptVersion;
            }
        }

        #region Events
        /// <summary>
        /// Validation Failed Event
        /// </summary>
        public event EventHandler ValidationFailed;
        /// <summary>
        /// ValidationSucceeded event
        /// </summary>
        public event EventHandler ValidationSucceeded;
        /// <summary>
        /// ValidationFinished Event
        /// </summary>
        public event DatabaseValidationFinishedEventHandler ValidationFinished;
        #endregion

        /// <summary>
        /// Validation Fail Handler
        /// </summary>
        protected void OnValidationFailed()
        {
            if (ValidationFailed != null)
                ValidationFailed(this,EventArgs.Empty);
        }

        /// <summary>
        /// Validation Succeed Handler
        /// </summary>
        protected void OnValidationSucceeded()
        {
            if (ValidationSucceeded != null)
                ValidationSucceeded(this, EventArgs.Empty);
        }

        /// <summary>
        /// Validation Finish Handler
        /// </summary>
        protected void OnValidationFinished(bool isDatabaseAccessible, bool isDatabaseNeedUpgrade)
        {
            if (ValidationFinished != null)
                ValidationFinished(this, new DatabaseValidatorEventArg(isDatabaseAccessible,isDatabaseNeedUpgrade));
        }

        #region Constructor
        /// <summary>
        /// Default Constructor
        /// </summary>
        public DatabaseValidator()
        {
        }
        #endregion

        #region Public Methods
        /// <summary>
        /// Validate the SQL Connection String synchronously.
        /// </summary>
        /// <param name="sqlConnectionString"></param>
        /// <returns></returns>
        public bool ValidateSQL(string sqlConnectionString)
        {

            //This will simulate the error handles by the main system
            if (sqlConnectionString == null || sqlConnectionString.Length == 0)
                return false;

            // An empty or null string returns false above without calling SqlHelper. The async
            // path handles that case the same way before it starts a thread.
            if (!SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, sqlConnectionString))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Validate Database State and Version synchronously.
        /// </summary>
        /// <param name="sqlConnectionString"></param>
        /// <returns>
        /// true if database need upgrade and return without error;
        /// false if database is up-to-date or other errors.
        /// </returns>
        public bool ValidateDatabaseStateAndVersion(string sqlConnectionString, string upgradeScriptPath, string createScriptPath)
        {
            if (!ValidateSQL(sqlConnectionString))
                return false;

            // This runs only when the connection string passes validation. A false result can
            // therefore mean the database is up to date or the connection check failed.
            return IsDatabaseNeedUpgrade(sqlConnectionString, upgradeScriptPath, createScriptPath);
        }

        /// <summary>
        /// Compare Database version with Script version.
        /// Does not validate sql connection string before compare.  Two things made this necessary.  1) Too much overhead to validate connection every two seconds and 2) We don't care if the connection is valid, it just states database needs upgrade.
        /// </summary>
        /// <param name="sqlConnectionString"></param>
        /// <param name="upgradeScriptPath"></param>
        /// <param name="createScriptPath"></param>
        /// <returns></returns>
        public bool IsDatabaseNeedUpgrade (string sqlConnectionString, string upgradeScriptPath, string createScriptPath)
        {
            bool ret = false;
            // The connection string is not validated here, so a polling caller can call this often
            // without paying for a connection check each time.
            SqlDeployHelper dbHelper = new SqlDeployHelper();
            dbHelper.Configuration.ConnectionBuilder.ConnectionString = sqlConnectionString;
            dbHelper.Configuration.CreateScriptsPath = createScriptPath;
            dbHelper.Configuration.UpgradeScriptsPath = upgradeScriptPath;

            ret = dbHelper.NeedsUpgrade();

            //String comparsion is more reliable then in the method "NeedsUpgraded"
            _currentDatabaseVersion = dbHelper.DatabaseVersion();
            _scriptVersion = dbHelper.ScriptVersion();

            return ret;
        }
        #endregion

        #region Async Methods
        /// <summary>
        /// Validate the SQL Connection String asynchronously.
        /// </summary>
        /// <param name="sqlConnectionString"></param>
        public void BeginValidateSQL(string sqlConnectionString)
        {
            
            //This will simulate the error handles by the main system
            if (sqlConnectionString == null || sqlConnectionString.Length == 0)
            {
                // An empty string fails at once on the caller's thread, and no thread is started.
                OnValidationFailed();
                return;
            }

            // The argument is kept in a field because a ThreadStart delegate takes no parameters.
            // If another Begin call starts before this thread reads the field, it overwrites it.
            m_sqlConnectionStr = sqlConnectionString;

            // The validation events are raised on this new thread, not on the caller's thread. UI
            // handlers have to marshal back to the UI thread themselves.
            Thread mThread = new Thread(new ThreadStart(ValidateSQLConnection));
            mThread.Name = "SQLConnectionValidationThread";
            mThread.Start();
        }

        /// <summary>
        /// Validate Database State and Version asynchronously.
        /// </summary>
        /// <param name="sqlConnectionString"></param>
        public void BeginValidateDatabaseStateAndVersion(string sqlConnectionString, string upgradeScriptPath, string createScriptPath)
        {
            // With no connection string, or with both script paths null, the result is reported as
            // (not accessible, no upgrade) straight away, on the caller's thread.
            if (sqlConnectionString == null)
            {
                OnValidationFinished(false, false);
                return;
            }
            if (upgradeScriptPath == null && createScriptPath == null)
            {
                OnValidationFinished(false, false);
                return;
            }
                
            m_sqlConnectionStr = sqlConnectionString;
            _upgradeScriptPath = upgradeScriptPath;
            _createScriptPath = createScriptPath;

            Thread mThread = new Thread(new ThreadStart(ValidateSQLAndCheckVersion));
            mThread.Name = "SQLConnectionValidationThread2";
            mThread.Start();
        }
        #endregion

        #region Thread Handler
        /// <summary>
        /// Thread entrance for checking SQL Server Connection.
        /// </summary>
        private void ValidateSQLConnection()
        {
            if (ValidateSQL(m_sqlConnectionStr))
                OnValidationSucceeded();
            else
                OnValidationFailed();
        }

        /// <summary>
        /// Thread entrance for checking SQL Server Connection and Database Version.
        /// </summary>
        private void ValidateSQLAndCheckVersion()
        {
            bool dbAccessible = ValidateSQL(m_sqlConnectionStr);
            bool dbNeedsUpgrade = false;

            if (dbAccessible)
            {
                // This validates the connection string a second time, inside
                // ValidateDatabaseStateAndVersion, before it compares the versions.
                dbNeedsUpgrade = ValidateDatabaseStateAndVersion(m_sqlConnectionStr, _upgradeScriptPath, _createScriptPath);
            }
                
            //Compare versions' string if database is accessible and does not need upgrade
            if (dbAccessible == true && dbNeedsUpgrade == false)
            {  //IF C is less than 0, x is less than y. If C is 0, x equals y. If C is greater than 0, x is greater than y.
                // The comparison ignores case and is done as text, not by number. For example, "9"
                // sorts after "10", so database version 9 against script version 10 counts as
                // greater. The test is == 1 rather than > 0, so it relies on Compare returning
                // exactly 1.
                if (String.Compare(_currentDatabaseVersion, _scriptVersion, true) == 1)
                {
                    // When the database version is later than the script version, the result is
                    // reported as (not accessible, needs upgrade). Handlers have to treat this
                    // pair as a version mismatch and not as a connection failure.
                    dbAccessible = false;
                    dbNeedsUpgrade = true;
                }
            }
                         
            OnValidationFinished(dbAccessible,dbNeedsUpgrade);
        }
        #endregion
    }

    /// <summary>
    /// DatabaseValidatorEventArgs
    /// </summary>
    public class DatabaseValidatorEventArg : EventArgs
    {
        /// <summary>
        /// Both flags are set only in the constructor and have no setters, so the event data cannot
        /// be changed after it is raised.
        /// </summary>
        private bool _IsDatabaseAccessible;
        private bool _IsDatabaseNeedUpgrade;
        /// <summary>
        /// IsDatabaseAccessible
        /// </summary>
        public bool IsDatabaseAccessible
        {
            get
            {
                return _IsDatabaseAccessible;
            }
        }
        /// <summary>
        /// IsDatabaseNeedUpgrade
        /// </summary>
        public bool IsDatabaseNeedUpgrade
        {
            get
            {
                return _IsDatabaseNeedUpgrade;
            }
        }

        /// <summary>
        /// Default Constructor
        /// </summary>
        /// <param name="isDatabaseAccessible"></param>
        /// <param name="isDatabaseNeedUpgrade"></param>
        public DatabaseValidatorEventArg(bool isDatabaseAccessible, bool isDatabaseNeedUpgrade)
        {
            _IsDatabaseAccessible = isDatabaseAccessible;
            _IsDatabaseNeedUpgrade = isDatabaseNeedUpgrade;
        }
    }
}
