using System;

namespace CYVETO.Framework.Data.SqlServer
{
    /// <summary>
    /// The configuration settings used by SqlDeployHelper to verify
    /// input options passed from the calling assembly.
    /// </summary>
    public class DBConfig
    {
        /// <summary>
        /// The step of a run that a worker should perform; All runs every step, None runs none.
        /// </summary>
        public enum RunTask
        {
            All,
            Reconcile,
            Create,
            SampleData,
            PostCreate,
            PreUpgrade,
            Upgrade,
            PostUpgrade,
            None
        }

        /// <summary>
        /// Exactly one mode is held at a time, so the three Is properties below are mutually
        /// exclusive.
        /// </summary>
        private enum RunModes
        {
            New,
            Upgrade,
            Reconcile
        }

        private SQLFileCollection _FileList;
        private RunTask _task;
        private RunModes _mode;

        //database settings
        private ConnectionStringBuilder _ConnectionBuilder = new ConnectionStringBuilder();
        private string _DatabaseName = string.Empty;
        private string _SampleDatabaseName = string.Empty;
        private bool _isSampleDatabaseNameEnforced = false;
        private bool _isDatabaseNameEnforced = false;

        private string _UpgradeScriptsPath = string.Empty;
        private string _PreUpgradeScriptsPath = string.Empty;
        private string _PostUpgradeScriptsPath = string.Empty;
        private string _PostCreateScriptsPath = string.Empty;
        private string _CreateScriptsPath = string.Empty;
        private string _SampleScriptsPath = string.Empty;
        private bool _SamplesIncluded = false;
        private bool _SamplesPublished = false;

        private string _ProductName = string.Empty;
        /// <summary>
        /// Default token expected in scripts where the database name is to be substituted.
        /// </summary>
        private string _DatabaseNamePlaceholder = "[DatabaseNamePlaceHolder]";

        //DB Specific information
        //	- SQL Server Profiling
        private bool _ShouldCreateSamples = false;
        private bool _ShouldUpdateVersionTable = true;
        private bool _ShouldAutoDropDatabase = false;

        //	- SQL Server Properties
        private bool _ShouldAutoDisconnectUsers = true;
        private string _NewDatabaseName = string.Empty;

        private bool _isTrial = false;
        private bool _CanUserDropDatabase = true;


        public DBConfig.RunTask Task
        {
            get { return _task; }
            set { _task = value; }
        }

        public bool IsUpgrade
        {
            get { return _mode == RunModes.Upgrade; }
            // Setting false does nothing; switch modes by setting another mode to true.
            set { if (value) _mode = RunModes.Upgrade; }
        }

        public bool IsNew
        {
            get { return _mode == RunModes.New; }
            set { if (value) _mode = RunModes.New; }
        }

        public bool IsTrial
        {
            get { return _isTrial; }
            set { _isTrial = value; }
        }

        public bool IsReconcile
        {
            get { return _mode == RunModes.Reconcile; }
            set { if (value) _mode = RunModes.Reconcile; }
        }


        public SQLFileCollection FileList
        {
            get { return _FileList; }
            set { _FileList = value; }
        }

        /// <summary>
        /// Untyped view of FileList; assigning anything that is not an SQLFileCollection throws on
        /// the cast.
        /// </summary>
        public Object FileList_object
        {
            get { return _FileList; }
            set { _FileList = (SQLFileCollection)value; }
        }

        public string DatabaseNamePlaceholder
        {
            get { return _DatabaseNamePlaceholder; }
            set { _DatabaseNamePlaceholder = value; }
        }

        public ConnectionStringBuilder ConnectionBuilder
        {
            get { return _ConnectionBuilder; }
            // Private setter so only Clone can swap in a separate builder.
            private set { _ConnectionBuilder = value; }
        }

        //SQL Server Options
        public string NewDatabaseName
        {
            get { return _NewDatabaseName; }
            set { _NewDatabaseName = value; }
        }

        //SQL Server Profiling
        public bool ShouldCreateSamples
        {
            get { return _ShouldCreateSamples; }
            set { _ShouldCreateSamples = value; }
        }

        public bool ShouldUpdateVersionTable
        {
            get { return _ShouldUpdateVersionTable; }
            set { _ShouldUpdateVersionTable = value; }
        }

        public bool ShouldAutoDropDatabase
        {
            get { return _ShouldAutoDropDatabase; }
            set { _ShouldAutoDropDatabase = value; }
        }

        //SQL Server Properties
        public bool ShouldAutoDisconnectUsers
        {
            get { return _ShouldAutoDisconnectUsers; }
            set { _ShouldAutoDisconnectUsers = value; }
        }

        //Database name enforcing
        public bool IsDatabaseNameEnforced
        {
            get { return _isDatabaseNameEnforced; }
            set { _isDatabaseNameEnforced = value; }
        }

        //Sample Database (only used if ShouldCreateSamples is true)
        public string SampleDatabaseName
        {
            get { return _SampleDatabaseName; }
            set { _SampleDatabaseName = value; }
        }

        //Database name enforcing
        public bool IsSampleDatabaseNameEnforced
        {
            get { return _isSampleDatabaseNameEnforced; }
            set { _isSampleDatabaseNameEnforced = value; }
        }

        /// <summary>
        /// The location of pre-upgrade script files.
        /// </summary>
        public string PreUpgradeScriptsPath
        {
            get { return _PreUpgradeScriptsPath; }
            set { _PreUpgradeScriptsPath = value; }
        }

        /// <summary>
        /// The location of post-upgrade script files.
        /// </summary>
        public string PostUpgradeScriptsPath
        {
            get { return _PostUpgradeScriptsPath; }
            set { _PostUpgradeScriptsPath = value; }
        }

        /// <summary>
        /// The location of post-create script files.
        /// </summary>
        public string PostCreateScriptsPath
        {
            get { return _PostCreateScriptsPath; }
            set { _PostCreateScriptsPath = value; }
        }



        /// <summary>
        /// The location of upgrade script files.
        /// </summary>
        public string UpgradeScriptsPath
        {
            get { return _UpgradeScriptsPath; }
            set { _UpgradeScriptsPath = value; }
        }


        /// <summary>
        /// The location of create script files.
        /// </summary>
        public string CreateScriptsPath
        {
            get { return _CreateScriptsPath; }
            set { _CreateScriptsPath = value; }
        }

        /// <summary>
        /// The location of sample script files.
        /// </summary>
        public string SampleScriptsPath
        {
            get { return _SampleScriptsPath; }
            set { _SampleScriptsPath = value; }
        }

        /// <summary>
        /// Whether SampleScripts settings are specified and are ready to be run when a new database is created.
        /// </summary>
        [Obsolete("No longer required.  If SamplePath is provided, then samples are included.")]
        public bool SamplesIncluded
        {
            get { return _SamplesIncluded; }
            set { _SamplesIncluded = value; }
        }

        /// <summary>
        /// Whether SampleScripts settings should be run on the newly created database.  If True, the sample scripts will be run and the SamplesIncluded will have had to already have been set to True manually.
        /// </summary>
        [Obsolete("The functionality provided by this method is broken.")]
        public bool SamplesPublished
        {
            get { return _SamplesPublished; }
            set { _SamplesPublished = value; }
        }


        public string ProductName
        {
            get { return _ProductName; }
            set { _ProductName = value; }
        }


        /// <summary>
        /// Whether or not the user has permission to select the Drop Database check box.
        /// </summary>
        public bool CanUserDropDatabase
        {
            get { return _CanUserDropDatabase; }
            set { _CanUserDropDatabase = value; }
        }

        public DBConfig Clone()
        {
            // The shallow copy would share the connection builder, so Clone gives it its own copy.
            // FileList is still shared between the two configs.
            DBConfig obj = (DBConfig)MemberwiseClone();
            obj.ConnectionBuilder = new ConnectionStringBuilder(this.ConnectionBuilder.ConnectionString);
            return obj;
        }

    }
}
