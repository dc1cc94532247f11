/*
 * Holds a DBConfig and builds on it the checks that deploy helpers share: reading the last-run
 * script from the zsDataVersion table, finding the newest script name on disk, comparing the two
 * and testing the connection. Derived classes override Run and RunScript, calling LogStart before
 * and LogEnd after a run to add one usage row and hand the table to a Logger. Worker events come
 * back through the protected On methods to the four public events.
 */
using System;
using System.IO;
using System.Collections;
using System.Security;

using System.Reflection;

using CYVETO.Framework.Utilities;
using CYVETO.Framework.Data;

using CYVETO.Framework.UsageLogging;

namespace CYVETO.Framework.Data.SqlServer
{
    /// <summary>
    /// Base class for running SQL script files against a database.
    /// </summary>
    public abstract class SqlDeployHelperBase
    {
        /// <summary>
        /// Set to a new DBConfig here, but the constructor overwrites it, with null when the
        /// parameterless path is used.
        /// </summary>
        protected DBConfig m_configuration = new DBConfig();

        /// <summary>
        /// Created on the first LogStart and kept for the helper's lifetime, so each run adds a row
        /// to the same table.
        /// </summary>
        protected UsageLogDataSet m_usageLog;
        protected DateTime m_timeStarted;
        protected UsageLogDataSet.SSWSQLDeployRow usageLogEntry;

        #region Constructors

        /// <summary>
        /// Creates a new SqlDeployHelper instance and retrieves the locations
        /// of the SQL Command Scripts and sets the ConnectionString.
        /// </summary>
        public SqlDeployHelperBase(DBConfig passedConfiguration)
        {
            this.Configuration = passedConfiguration;
        }
        
        public SqlDeployHelperBase()
            : this(null)
        {
        }

        #endregion


        #region Public Properties

        /// <summary>
        /// The getter never returns null: a null field, whether from the constructor or from the
        /// setter, is replaced by a new DBConfig on read.
        /// </summary>
        public DBConfig Configuration
        {
            get
            {
                if (m_configuration == null)
                {
                    m_configuration = new DBConfig();
                }
                return m_configuration;
            }
            set
            {
                m_configuration = value;
            }
        }

        #endregion

        #region Public Methods

        /// <summary>
        /// Builds a Settings holding only the connection string and returns the name of the last
        /// script recorded in zsDataVersion, or an empty string when that table is missing.
        /// </summary>
        public string DatabaseVersion()
        {
            Settings mySettings = new Settings();
            mySettings.Connection = Configuration.ConnectionBuilder.ConnectionString;

            if (DatabaseUpgrader.zsDataVersionTableExists(mySettings))
            {
                return DatabaseUpgrader.zsDataVersionTableLastRunScript(mySettings);
            }
            else
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Gathers the .sql file names from the create and upgrade folders, skipping a path that is
        /// null, empty or not an existing directory, and returns the greatest name, or an empty
        /// string when none is found.
        /// </summary>
        public string ScriptVersion()
        {
            string latestScriptVersion = "";

            ArrayList arrScripts = new ArrayList();

            if (Configuration.CreateScriptsPath != null && Configuration.CreateScriptsPath.Length > 0)
            {
                DirectoryInfo di = new DirectoryInfo(Configuration.CreateScriptsPath);
                if (di.Exists)
                {
                    foreach (FileInfo fi in di.GetFiles("*.sql"))
                    {
                        arrScripts.Add(fi.Name);
                    }
                }
            }

            if (Configuration.UpgradeScriptsPath != null && Configuration.UpgradeScriptsPath.Length > 0)
            {
                DirectoryInfo di = new DirectoryInfo(Configuration.UpgradeScriptsPath);
                if (di.Exists)
                {
                    foreach (FileInfo fi in di.GetFiles("*.sql"))
                    {
                        arrScripts.Add(fi.Name);
                    }
                }
            }

            if (arrScripts.Count > 0)
            {
                // find the latest script
                arrScripts.Sort();
                // Sorting with ArrayList's default comparer and then reversing puts the greatest
                // name first; with 0001.sql in the create folder and 0005.sql in the upgrade
                // folder the result is 0005.sql.
                arrScripts.Reverse();

                latestScriptVersion = Path.GetFileName(arrScripts[0].ToString());
            }

            return latestScriptVersion;
        }

        /// <summary>
        /// Compares case-insensitively: script 0005.sql against database 0003.sql gives true, and
        /// equal names give false. With no script files and no zsDataVersion table both versions
        /// are empty, so the result is false.
        /// </summary>
        public bool NeedsUpgrade()
        {
            string scriptVers = ScriptVersion();
            string databaseVers = DatabaseVersion();

            if (String.Compare(scriptVers, databaseVers, true) > 0)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Reports only whether the zsDataVersion table exists on the configured connection,
        /// without reading it.
        /// </summary>
        public bool DoesDataVersionExist()
        {
            Settings mySettings = new Settings();
            mySettings.Connection = Configuration.ConnectionBuilder.ConnectionString;
            return DatabaseUpgrader.zsDataVersionTableExists(mySettings);
        }

        public bool IsConnectionValid()
        {
            Settings mySettings = new Settings();
            mySettings.Connection = Configuration.ConnectionBuilder.ConnectionString;
            return mySettings.IsConnectionValid();
        }

        /// <summary>
        /// Run all scripts.
        /// </summary>
        public virtual bool Run()
        {
            // The base returns false; SqlDeployHelper overrides this to run the worker.
            return false;
        }

        /// <summary>
        /// Runs the scripts but only for the specified script file.
        /// </summary>
        /// <param name="scriptFile"></param>
        /// <param name="shouldUpdateDBVersion">
        /// Should the zsDataVersion table update be made?
        /// </param>
        /// <returns></returns>
        public virtual bool RunScript(string scriptFile, bool shouldUpdateDBVersion)
        {
            return false;
        }

        #endregion

        #region Protected Methods

        /// <summary>
        /// Run at when a database is being modified.
        /// </summary>
        protected void LogStart()
        {

            // Reusing the data set keeps earlier rows, so LogEnd hands the Logger the whole
            // SSWSQLDeploy table, every row logged so far, not just this one.
            if (m_usageLog == null)
            {
                m_usageLog = new UsageLogDataSet();
            }

            usageLogEntry = m_usageLog.SSWSQLDeploy.NewSSWSQLDeployRow();

            // Starting values; TimeTaken, set to midnight on 1 January 1900, stays until LogEnd
            // replaces it.
            usageLogEntry.LogID = 0;
            // Recorded as machine, domain and user name joined by backslashes.
            usageLogEntry.UserName = Environment.MachineName + "\\" + Environment.UserDomainName + "\\" + Environment.UserName;
            usageLogEntry.DateCreated = DateTime.Now;

            usageLogEntry.ProductName = AssemblyHelper.GetEntryAssemblyProductName();
            usageLogEntry.Version = AssemblyHelper.GetEntryAssemblyProductVersion();

            usageLogEntry.DatabaseName = Configuration.ConnectionBuilder.DatabaseName;

            usageLogEntry.NumberOfFiles = 0;
            usageLogEntry.TimeTaken = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            usageLogEntry.IsRunSucceeded = false;
            usageLogEntry.RunMode = "";

            usageLogEntry.IsTrial = Configuration.IsTrial;

            m_usageLog.SSWSQLDeploy.AddSSWSQLDeployRow(usageLogEntry);

            m_timeStarted = DateTime.Now;
        }

        /// <summary>
        /// Run after a database has been modified.
        /// </summary>
        protected void LogEnd()
        {
            // LogStart must have run first, since usageLogEntry, m_usageLog and m_timeStarted are
            // all set there.
            DateTime endTime = DateTime.Now;

            TimeSpan diffTime = endTime.Subtract(m_timeStarted);

            // The elapsed span is stored as a time of day on 1 January 1900: a run of 1 minute 2.5
            // seconds becomes 00:01:02.500.
            usageLogEntry.TimeTaken = new DateTime(1900, 1, 1, diffTime.Hours, diffTime.Minutes, diffTime.Seconds, diffTime.Milliseconds);

            Logger logger = new Logger(m_usageLog.SSWSQLDeploy);
            logger.LogAsync();
        }

        /// <summary>
        /// Retrieve an embbeded .WAV from the Resources of this project and plays it.
        /// </summary>
        /// <param name="wav"></param>
        protected void PlaySound(string wav)
        {
            // The resource name is the assembly's simple name, then .Sounds., then wav; for wav
            // "done.wav" it ends in .Sounds.done.wav.
            string myNamespace = Assembly.GetExecutingAssembly().GetName().Name.ToString();
            Stream wavStream = Assembly.GetExecutingAssembly().GetManifestResourceStream(myNamespace + ".Sounds." + wav);
            // A missing resource gives a null stream, and then nothing is played.
            if (wavStream != null)
            {
                MultiMedia.PlayWavStream(wavStream);
            }
        }

        /// <summary>
        /// Caption text of label used to advertise the product.
        /// </summary>
        public static string GetPoweredBySSWSQLDeployCaption()
        {
            // String.Format with no arguments returns the text unchanged.
            return String.Format("Powered by CYVETO SQL Deploy");
        }

        #endregion

        #region Event Handlers

        /// <summary>
        /// Raised whenever an error occurs during the running of the Database
        /// script.
        /// </summary>
        public event DatabaseUpgrader.UpgradeDatabaseErrorEventHandler UpgradeDatabaseError;

        /// <summary>
        /// Raised when a sql script file has completed.
        /// </summary>
        public event DatabaseUpgrader.SQLFileProcessFinishedEventHandler SQLFileProcessFinished;


        /// <summary>
        /// Run when a sql script file is being run.
        /// </summary>
        public event DatabaseUpgrader.SQLFileProcessStatusEventHandler SQLFileProcessStatus;

        /// <summary>
        /// Run when a reconcile is finished.
        /// </summary>
        public event DatabaseUpgrader.ReconcileFinishedEventHandler ReconcileFinished;

        /// <summary>
        /// Each On method checks for subscribers first, so raising with none attached does nothing,
        /// and it passes the original sender through.
        /// </summary>
        protected void OnUpgradeDatabaseError(object sender, UpgradeDatabaseErrorArgs e)
        {
            if (UpgradeDatabaseError != null)
            {
                UpgradeDatabaseError(sender, e);
            }
        }
        protected void OnSQLFileProcessFinished(object sender, SQLFileFinishedEventArgs e)
        {
            if (SQLFileProcessFinished != null)
            {
                SQLFileProcessFinished(sender, e);
            }
        }
        protected void OnReconcileFinished(object sender, ReconcileFinishedEventArgs e)
        {
            if (ReconcileFinished != null)
            {
                ReconcileFinished(sender, e);
            }

        }
        protected void OnSQLFileProcessStatus(object sender, SQLFileStatusEventArgs e)
        {
            if (SQLFileProcessStatus != null)
            {
                SQLFileProcessStatus(sender, e);
            }
        }

        #endregion
    }
}
