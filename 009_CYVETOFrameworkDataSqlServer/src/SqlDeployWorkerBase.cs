/*
 * Runs database deployment phases through one DatabaseUpgrader and re-raises its events to the
 * worker's own subscribers. RunAll picks phases from Configuration flags and script paths and runs
 * them in a fixed order: reconcile, create, sample data, post-create, pre-upgrade, upgrade,
 * post-upgrade. Each phase builds a connection string and a Settings object from Configuration,
 * takes its scripts from Configuration.FileList or scans folders with SQLFileFinder, resets the
 * shared progress counters and hands the files to the upgrader. Configuration must be non-null
 * before any Run method, since every phase reads it.
 */
using System;
using System.IO;

using CYVETO.Framework.Data;

namespace CYVETO.Framework.Data.SqlServer
{
	public abstract class SqlDeployWorkerBase
	{

		#region Declarations

		/// <summary>
		/// RunReconcile returns this value; it starts false and no method here assigns it, so
		/// unless other code sets it to true, reconciliation reports failure and RunAll skips every
		/// later phase.
		/// </summary>
		public bool ReconcileSuccess = false;

		/// <summary>
		/// Per-phase progress state: each phase resets progress and fileName and derives totalCount
		/// and stepProgress from its file count before calling the upgrader; the methods here only
		/// write them.
		/// </summary>
		protected int totalCount;
		protected int processedFileCount;
		protected int stepProgress;
		protected int progress;
		protected string fileName = null;

		/// <summary>
		/// Replaced by the constructor's argument, even when that argument is null.
		/// </summary>
		protected DBConfig m_configuration = new DBConfig();

		/// <summary>
		/// One upgrader serves every phase; its events are wired once in the constructor.
		/// </summary>
		protected DatabaseUpgrader m_Upgrader;

		#endregion
		#region Constructors

		/// <summary>
		/// The parameterless constructor chains here with null, overwriting the default DBConfig
		/// from the field initializer.
		/// </summary>
		public SqlDeployWorkerBase(DBConfig passedConfiguration)
		{
			// Initialise Upgrader
			m_Upgrader = new DatabaseUpgrader();

			// Assign Upgrade Events
			m_Upgrader.SQLFileProcessStatus += new CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.SQLFileProcessStatusEventHandler(OnSQLFileProcessStatus);
			m_Upgrader.SQLFileProcessFinished += new CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.SQLFileProcessFinishedEventHandler(OnSQLFileProcessFinished);
			m_Upgrader.UpgradeDatabaseError += new CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.UpgradeDatabaseErrorEventHandler(OnUpgradeDatabaseError);
			m_Upgrader.ReconcileFinished += new CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.ReconcileFinishedEventHandler(OnReconcileFinished);

			Configuration = passedConfiguration;

		}


		public SqlDeployWorkerBase() : this(null)
		{

		}
		#endregion
		#region Methods


		/// <summary>
		/// Status events raised by the Run methods carry the worker as sender; events forwarded
		/// from the upgrader keep the sender the upgrader passed.
		/// </summary>
		public event CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.UpgradeDatabaseErrorEventHandler UpgradeDatabaseError;
		public event CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.SQLFileProcessFinishedEventHandler SQLFileProcessFinished;
		public event CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.SQLFileProcessStatusEventHandler SQLFileProcessStatus;
		public event CYVETO.Framework.Data.SqlServer.DatabaseUpgrader.ReconcileFinishedEventHandler ReconcileFinished;

		/// <summary>
		/// Each On method raises its event only when a handler is attached, so an unsubscribed
		/// event is a no-op rather than a NullReferenceException.
		/// </summary>
		protected void OnUpgradeDatabaseError(object sender, UpgradeDatabaseErrorArgs e)
		{
			if (UpgradeDatabaseError != null)
				UpgradeDatabaseError(sender, e);
		}

		protected void OnSQLFileProcessFinished(object sender, SQLFileFinishedEventArgs e)
		{
			if (SQLFileProcessFinished != null)
				SQLFileProcessFinished(sender, e);
		}

		protected void OnReconcileFinished(object sender, ReconcileFinishedEventArgs e)
		{
			if (ReconcileFinished != null)
				ReconcileFinished(sender, e);
		}

		protected void OnSQLFileProcessStatus(object sender, SQLFileStatusEventArgs e)
		{
			if ((SQLFileProcessStatus != null))
				SQLFileProcessStatus(sender, e);
		}

		public DBConfig Configuration
		{
			get { return m_configuration; }
			set { m_configuration = value; }
		}

		/// <summary>
		/// Returns SQLPath as given and does not use newDBName, so every phase scans the script
		/// folders in place.
		/// </summary>
		private string UpdateSQLScripts(string SQLPath, string newDBName)
		{
			return SQLPath;
		}

		/// <summary>
		/// Runs all scripts in one folder against an existing database without updating the version
		/// table; sample, post-create, pre-upgrade and post-upgrade phases use it and throw when it
		/// returns false.
		/// </summary>
		private bool ModifyDatabaseWithScripts(string SQLPath, string SQLConnection)
		{
			// The location of the SQL Files was empty
			if (SQLPath.Length == 0)
			{
				return false;
			}

			Settings m_Settings = new Settings();
			m_Settings.IsNewDatabase = false;
			m_Settings.Connection = SQLConnection;
			m_Settings.ShouldUpdateVersionTable = false;
			m_Settings.PlaceHolder = Configuration.DatabaseNamePlaceholder;
			m_Settings.NewDatabaseName = Configuration.ConnectionBuilder.DatabaseName;

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Preparing SQL scripts", 1));

			m_Settings.FolderPath = UpdateSQLScripts(SQLPath, Configuration.ConnectionBuilder.DatabaseName);

			SQLFileFinder m_SQLFileFinder = new SQLFileFinder();
			m_SQLFileFinder.Fill(m_Settings);
			// Every found file is enabled so EnabledFiles returns the whole folder; stepProgress
			// is then 100 divided by the count in integers, so 3 files give 33 each (99 in all)
			// and an empty folder gives 100.
			m_SQLFileFinder.SetEnabledOnAllFiles(true);

			// Determine step progress
			if (m_SQLFileFinder.Count > 0)
				stepProgress = 100 / m_SQLFileFinder.Count;
			else
				stepProgress = 100;

			// Set counters
			totalCount = m_SQLFileFinder.Count;
			progress = 0;
			fileName = null;

			return m_Upgrader.UpgradeDatabase(m_SQLFileFinder.EnabledFiles(), m_Settings, Configuration.ConnectionBuilder.DatabaseName, false);
		}

		private string BuildConnectionString()
		{
			return BuildConnectionString(string.Empty);
		}

		/// <summary>
		/// With no configured connection string, starts from DataSource with catalog master;
		/// otherwise copies the configured string whole. A non-empty initialCatalog then overrides
		/// either, so the parameterless overload keeps the configured catalog (master when only a
		/// DataSource is set), while passing "master" always targets master.
		/// </summary>
		private string BuildConnectionString(string initialCatalog)
		{
			ConnectionStringBuilder connectionBuilder = new ConnectionStringBuilder();

			if (Configuration.ConnectionBuilder.ConnectionString == string.Empty)
			{
				connectionBuilder.DataSource = Configuration.ConnectionBuilder.DataSource;
				connectionBuilder.InitialCatalog = "master";
			}
			else
			{
				connectionBuilder.ConnectionString = Configuration.ConnectionBuilder.ConnectionString;
			}

			if (initialCatalog != string.Empty)
				connectionBuilder.InitialCatalog = initialCatalog;

			// Without pooling, closing a connection ends its server session instead of leaving it
			// open in the pool.
			connectionBuilder.Pooling = false;

            // An invalid result throws ApplicationException carrying the full built string rather
            // than returning it.
            if (!Microsoft.ApplicationBlocks.Data.SqlHelper.ValidateConnectionString(Microsoft.ApplicationBlocks.Data.SqlHelper.DatabaseProvider.SqlClient, connectionBuilder.ToString()))
			{
				throw new System.ApplicationException("Connection String is invalid. Connection String : " + connectionBuilder.ToString());
			}
			
			return connectionBuilder.ToString();
		}

		/// <summary>
		/// Copies SQLPath/ScriptFile to OutputPath/ScriptFile line by line, overwriting any
		/// existing output and replacing each occurrence of the placeholder: with placeholder X and
		/// name Sales, "USE [X]" becomes "USE [Sales]".
		/// </summary>
		private void UpdateDBName(string SQLPath, string ScriptFile, string DBName, string DBNamePlaceholder, string OutputPath)
		{
			string FilePath = Path.Combine(SQLPath, ScriptFile);
			string OutFilePath = Path.Combine(OutputPath, ScriptFile);
			StreamReader tr = new StreamReader(FilePath);
			StreamWriter tw = new StreamWriter(OutFilePath, false);
			string line = null;

			try
			{
				while (tr.Peek() >= 0)
				{
					line = tr.ReadLine();

					// Replace the nameholders out and put new names in 
					line = line.Replace(DBNamePlaceholder, DBName);

					tw.WriteLine(line);
				}
			}
			catch (IOException exIO)
			{
				// A read or write failure is only reported to debug output; the method returns
				// normally and the output file may be incomplete.
				System.Diagnostics.Debug.WriteLine(exIO.Message);
			}
			finally
			{
				tr.Close();
				tw.Close();
			}
		}
		#endregion

		#region Run Methods

		/// <summary>
		/// Each phase runs only while every earlier one has returned true, so one false result
		/// skips all the rest; the sample, post-create, pre-upgrade and post-upgrade phases throw
		/// ApplicationException on failure instead, leaving RunAll without raising its final
		/// status. When IsNew and IsUpgrade are both set, create phases run before upgrade phases
		/// in the same call.
		/// </summary>
		internal protected bool RunAll()
		{
			//Reconcile
			bool blnResult = true;

			// Reconcile needs to be ran first otherwise there will be two databases in the database
			if (blnResult && Configuration.IsReconcile)
			{
				blnResult = RunReconcile();
			}

			// Create
			if (blnResult && Configuration.IsNew)
			{
				blnResult = RunCreate();
			}

			// Create Sample
			if (blnResult && Configuration.IsNew && Configuration.SampleScriptsPath.Length > 0 && Configuration.ShouldCreateSamples)
			{
				blnResult = RunCreateSample();
			}

			// Post Create
			if (blnResult && Configuration.IsNew && Configuration.PostCreateScriptsPath.Length > 0)
			{
				blnResult = RunPostCreate();
			}

			// PreUpgrade
			if (blnResult && Configuration.IsUpgrade && Configuration.PreUpgradeScriptsPath.Length > 0)
			{
				blnResult = RunPreUpgrade();
			}

			// Upgrade
			if (blnResult && Configuration.IsUpgrade)
			{
				blnResult = RunUpgrade();
			}

			// Post Upgrade
			if (blnResult && Configuration.IsUpgrade && Configuration.PostUpgradeScriptsPath.Length > 0)
			{
				blnResult = RunPostUpgrade();
			}

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnResult;
		}

		/// <summary>
		/// Connects to master with IsNewDatabase and ShouldUpdateVersionTable forced to true,
		/// ignoring the configured ShouldUpdateVersionTable.
		/// </summary>
		protected bool RunReconcile()
		{
			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Starting Reconcile", 0));
			string connection = BuildConnectionString("master");

			SQLFileCollection m_SQLFileCollection;

			Settings m_Settings = new Settings();
			m_Settings.Connection = connection;
			m_Settings.IsNewDatabase = true;
			m_Settings.PlaceHolder = Configuration.DatabaseNamePlaceholder;
			m_Settings.NewDatabaseName = Configuration.ConnectionBuilder.DatabaseName;
			m_Settings.ShouldUpdateVersionTable = true;


			// A caller-supplied FileList is used as is, skipping folder scanning; when set,
			// reconcile, create and upgrade all receive that same list.
			if (Configuration.FileList != null)
			{
				m_SQLFileCollection = Configuration.FileList;
			}
			else
			{
				SQLFileFinder m_SQLFileFinder = new SQLFileFinder();

				if (Configuration.CreateScriptsPath.Length > 0)
				{
					OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Preparing SQL files", 0));

					string newSQLPath = UpdateSQLScripts(Configuration.CreateScriptsPath, Configuration.NewDatabaseName);

					m_Settings.FolderPath =  newSQLPath;
					// Both folders feed one finder, create scripts first with the flag true, then
					// upgrade scripts with the flag false.
					m_SQLFileFinder.Fill(m_Settings, true);
				}

				if (Configuration.UpgradeScriptsPath.Length > 0)
				{
					string newSQLPath = UpdateSQLScripts(Configuration.UpgradeScriptsPath, Configuration.NewDatabaseName);

					m_Settings.FolderPath = newSQLPath;
					m_SQLFileFinder.Fill(m_Settings, false);
				}

				// Every scanned file is enabled here, so the whole of both folders is reconciled.
				m_SQLFileFinder.SetEnabledOnAllFiles(true);

				m_SQLFileCollection = m_SQLFileFinder.EnabledFiles();
			}

			// Determine step progress
			if (m_SQLFileCollection.Count > 0)
			{
				totalCount = (m_SQLFileCollection.Count * 2) + 2; // Upgrade x 2 [Reconcile/Upgrade] + Create x 2
				// Integer division spreads 70 percent over the steps: 5 files give totalCount 12
				// and stepProgress 5; past 70 steps, e.g. 40 files (82), it drops to 0.
				stepProgress = 70 / totalCount;
			}
			else
			{
				totalCount = 0;
				stepProgress = 0;
			}

			// Set counters
			progress = 0;
			fileName = null;

			m_Upgrader.ReconcileScripts(m_SQLFileCollection, m_Settings, true);
			// Success is read from the ReconcileSuccess field, not from the ReconcileScripts call.
			return ReconcileSuccess;
		}

		/// <summary>
		/// Connects to master with IsNewDatabase set, passes NewDatabaseName to the upgrader as the
		/// target name, and takes ShouldUpdateVersionTable from Configuration.
		/// </summary>
		protected bool RunCreate()
		{
			string connection = BuildConnectionString("master");

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Starting Create", 0));
			SQLFileCollection m_SQLFileCollection;

			Settings m_Settings = new Settings();
			m_Settings.Connection = connection;
			m_Settings.IsNewDatabase = true;
			m_Settings.PlaceHolder = Configuration.DatabaseNamePlaceholder;
			m_Settings.NewDatabaseName = Configuration.NewDatabaseName;
			m_Settings.ShouldUpdateVersionTable = Configuration.ShouldUpdateVersionTable;

			if (Configuration.FileList != null)
			{
				m_SQLFileCollection = Configuration.FileList;
			}
			else
			{
				SQLFileFinder m_SQLFileFinder = new SQLFileFinder();

				if (Configuration.CreateScriptsPath.Length > 0)
				{
					OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Preparing SQL files", 0));

					string newSQLPath = UpdateSQLScripts(Configuration.CreateScriptsPath, Configuration.ConnectionBuilder.DatabaseName);

					m_Settings.FolderPath = newSQLPath;
					m_SQLFileFinder.Fill(m_Settings, true);

				}

				if (Configuration.UpgradeScriptsPath.Length > 0)
				{
					OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Preparing SQL files", 0));

					string newSQLPath = UpdateSQLScripts(Configuration.UpgradeScriptsPath, Configuration.ConnectionBuilder.DatabaseName);

					m_Settings.FolderPath = newSQLPath;
					m_SQLFileFinder.Fill(m_Settings, false);
				}

				// Unlike RunReconcile, no SetEnabledOnAllFiles(true) call is made, so only files
				// the finder itself leaves enabled are run.
				m_SQLFileCollection = m_SQLFileFinder.EnabledFiles();
			}

			// Determine step progress
			if (m_SQLFileCollection.Count > 0)
				stepProgress = 100 / m_SQLFileCollection.Count;
			else
				stepProgress = 0;

			// Set counters
			totalCount = m_SQLFileCollection.Count;
			// stepProgress is 100 divided by the file count in integers, 4 files giving 25, and 0
			// when there are none, unlike the 100 that ModifyDatabaseWithScripts uses.
			progress = 0;
			fileName = null;

            string newDBName = Configuration.NewDatabaseName;

			// Pass the path of the files and the database name - it will close open connections
			bool blnReturn = m_Upgrader.UpgradeDatabase(m_SQLFileCollection, m_Settings, newDBName, true);

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnReturn;
		}

		/// <summary>
		/// The connection, with its catalog set to ConnectionBuilder.DatabaseName, is built before
		/// the guard, so an invalid connection string throws even when no sample scripts would run.
		/// </summary>
		protected bool RunCreateSample()
		{
			bool blnResult = true;

			// Create Sample
			string createSampleConnection = BuildConnectionString(Configuration.ConnectionBuilder.DatabaseName);

			// Same guard as in RunAll, so a direct call with no sample path or with samples turned
			// off returns true without running anything.
			if (Configuration.SampleScriptsPath.Length > 0 && Configuration.ShouldCreateSamples)
			{
				OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Running Sample data scripts", 0));
				blnResult = ModifyDatabaseWithScripts(Configuration.SampleScriptsPath, createSampleConnection);

				if (!blnResult)
				{
					throw new System.ApplicationException("Sample data scripts failed.");
				}
			}

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnResult;
		}

		/// <summary>
		/// Same shape as RunCreateSample, but the connection keeps the configured catalog (master
		/// when only a DataSource is set) and the guard is IsNew plus a post-create path.
		/// </summary>
		protected bool RunPostCreate()
		{
			bool blnResult = true;

			string postCreateConnection = BuildConnectionString();

			// Post Create
			if (Configuration.IsNew && Configuration.PostCreateScriptsPath.Length > 0)
			{
				OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Running PostCreate scripts", 0));
				blnResult = ModifyDatabaseWithScripts(Configuration.PostCreateScriptsPath, postCreateConnection);
				if (!blnResult)
				{
					throw new System.ApplicationException("PostCreate scripts failed.");
				}
			}

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnResult;
		}

		/// <summary>
		/// Runs pre-upgrade scripts ahead of RunUpgrade on the same connection form as
		/// RunPostCreate, guarded by IsUpgrade and a non-empty path.
		/// </summary>
		protected bool RunPreUpgrade()
		{
			bool blnResult = true;

			// PreUpgrade
			string preUpgradeConnection = BuildConnectionString();

			if (Configuration.IsUpgrade && Configuration.PreUpgradeScriptsPath.Length > 0)
			{
				OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Running PreUpgrade scripts", 0));
				blnResult = ModifyDatabaseWithScripts(Configuration.PreUpgradeScriptsPath, preUpgradeConnection);
				if (!blnResult)
				{
					throw new System.ApplicationException("PreUpgrade scripts failed.");
				}
			}

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnResult;
		}

		/// <summary>
		/// Treats the database as existing and scans only the upgrade folder (flag false); the
		/// target name is ConnectionBuilder.DatabaseName rather than NewDatabaseName.
		/// </summary>
		protected bool RunUpgrade()
		{
			//Upgrade
			string connection = BuildConnectionString();
			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Starting Upgrade", 0));
			SQLFileCollection m_SQLFileCollection;

			Settings m_Settings = new Settings();
			m_Settings.Connection = connection;
			m_Settings.IsNewDatabase = false;
			m_Settings.PlaceHolder = Configuration.DatabaseNamePlaceholder;
			m_Settings.NewDatabaseName = Configuration.ConnectionBuilder.DatabaseName;
			m_Settings.ShouldUpdateVersionTable = Configuration.ShouldUpdateVersionTable;

			if (Configuration.FileList != null)
			{
				m_SQLFileCollection = Configuration.FileList;
			}
			else
			{
				SQLFileFinder m_SQLFileFinder = new SQLFileFinder();

				if (Configuration.UpgradeScriptsPath.Length > 0)
				{
					OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Preparing SQL files", 0));

					string newSQLPath = UpdateSQLScripts(Configuration.UpgradeScriptsPath, Configuration.ConnectionBuilder.DatabaseName);

					m_Settings.FolderPath = newSQLPath;
					m_SQLFileFinder.Fill(m_Settings, false);

				}
				m_SQLFileCollection = m_SQLFileFinder.EnabledFiles();
			}

			// Determine step progress
			if (m_SQLFileCollection.Count > 0)
				stepProgress = 100 / m_SQLFileCollection.Count;
			else
				stepProgress = 0;

			// Set counters
			totalCount = m_SQLFileCollection.Count;
			progress = 0;
			fileName = null;

			string dbName = Configuration.ConnectionBuilder.DatabaseName;

			// Pass the path of the files and the database name - it will close open connections
			bool blnReturn = m_Upgrader.UpgradeDatabase(m_SQLFileCollection, m_Settings, dbName, true);

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnReturn;
		}

		/// <summary>
		/// Last phase of RunAll; failure throws ApplicationException, while IsUpgrade false or an
		/// empty path returns true without running anything.
		/// </summary>
		protected bool RunPostUpgrade()
		{
			bool blnResult = true;

			// Post Upgrade
			string postUpgradeConnection = BuildConnectionString();

			if (Configuration.IsUpgrade && Configuration.PostUpgradeScriptsPath.Length > 0)
			{
				OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Running PostUpgrade scripts", 0));
				blnResult = ModifyDatabaseWithScripts(Configuration.PostUpgradeScriptsPath, postUpgradeConnection);
				if (!blnResult)
				{
					throw new System.ApplicationException("PostUpgrade scripts failed.");
				}
			}

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));
			return blnResult;
		}

		/// <summary>
		/// Runs one script file in SingleFileMode against the configured database, updating the
		/// version table only when UpdateDBVersion is true. The SQLFile constructor throws
		/// FileNotFoundException for a missing path before the upgrader is called, and the progress
		/// counters stay as the previous phase left them.
		/// </summary>
		protected internal bool RunScript(string ScriptFile, bool UpdateDBVersion)
		{
			string connection = BuildConnectionString();

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Starting Script", 0));

			Settings m_Settings = new Settings();
			m_Settings.Connection = connection;
			m_Settings.IsNewDatabase = false;
			m_Settings.PlaceHolder = Configuration.DatabaseNamePlaceholder;
			m_Settings.NewDatabaseName = Configuration.ConnectionBuilder.DatabaseName;
			m_Settings.ShouldUpdateVersionTable = UpdateDBVersion;
			m_Settings.Mode = UserModeEnum.SingleFileMode;
			SQLFileCollection m_SQLFileCollection = new SQLFileCollection();
			SQLFile m_SQLFile = new SQLFile(new FileInfo(ScriptFile));
			m_SQLFileCollection.Add(m_SQLFile);

			string dbName = Configuration.ConnectionBuilder.DatabaseName;

			// Pass the path of the files and the database name - it will close open connections
			bool blnReturn = m_Upgrader.UpgradeDatabase(m_SQLFileCollection, m_Settings, dbName, true);

			OnSQLFileProcessStatus(this, new SQLFileStatusEventArgs("Successful", 100));

			return blnReturn;
		}
		#endregion
	}
}
