/*
 * Runs SQL script files against SQL Server one statement step at a time, and can record each file
 * it finishes as a row in a _zsDataVersion table. UpgradeDatabase drives a run: it settles the
 * target database name, drops the database named by settings.NewDatabaseName in new-database mode,
 * and creates the version table when it is needed. It then calls UpdateSQLServerDatabase for each
 * file and, after each file that succeeds, zsDataVersionTableUpdate. ReconcileScripts replays the
 * scripts into a "_TEMP" database, scripts out both databases, compares them and drops the
 * temporary one. Callers see progress, finished files, errors and reconcile results through four
 * events; the cancel flag, the last error and the success flag are instance state shared by all
 * these calls.
 */
using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using CYVETO.Framework.Data.SqlServer;
using CYVETO.Framework.Utilities;
using Microsoft.ApplicationBlocks.Data;
using CYVETO.Framework.UsageLogging;

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// This class goes through an execute each of the script files in the given
	/// SQLFileCollection to the SQL Server database specified in Settings 
	/// </summary>
	/// <remarks>
	/// This class is fairly handy to run delta deltas from a middle tier component
	/// </remarks>
	public class DatabaseUpgrader
	{
		// Events
		private UpgradeDatabaseErrorEventHandler upgradeDatabaseErrorHandler;
		/// <summary>
		/// Backing delegates for the four events below. Each is null until a handler is added, so
		/// every On... method checks for null before invoking it.
		/// </summary>
		private ReconcileFinishedEventHandler reconcileFinishedHandler;
		private SQLFileProcessFinishedEventHandler sqlFileProcessFinishedHandler;
		private SQLFileProcessStatusEventHandler sqlFileProcessStatusHandler;

		// Fields
		private bool bolSuccess = false;
		/// <summary>
		/// Only the IsCancelled setter changes this. It is read before each statement in
		/// UpdateSQLServerDatabase and after each file in UpgradeDatabase, and once set it stays
		/// set for later runs on this instance.
		/// </summary>
		private bool mIsCancelled = false;
		/// <summary>
		/// Set only when UpgradeDatabase catches a SqlException. A later successful run leaves it
		/// unchanged.
		/// </summary>
		private UpgradeDatabaseErrorArgs mLastError = null;

		// Methods
		public event UpgradeDatabaseErrorEventHandler UpgradeDatabaseError
		{
			
			// Synchronized locks on the instance for add and remove. Delegate.Combine and
			// Delegate.Remove return a new delegate, so without the lock two concurrent
			// subscriptions could each overwrite the other's result.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.upgradeDatabaseErrorHandler = (UpgradeDatabaseErrorEventHandler) System.Delegate.Combine(this.upgradeDatabaseErrorHandler, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.upgradeDatabaseErrorHandler = (UpgradeDatabaseErrorEventHandler) System.Delegate.Remove(this.upgradeDatabaseErrorHandler, value);
			}
		}

		public event ReconcileFinishedEventHandler ReconcileFinished
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.reconcileFinishedHandler = (ReconcileFinishedEventHandler) System.Delegate.Combine(this.reconcileFinishedHandler, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.reconcileFinishedHandler = (ReconcileFinishedEventHandler) System.Delegate.Remove(this.reconcileFinishedHandler, value);
			}
		}

		public event SQLFileProcessFinishedEventHandler SQLFileProcessFinished
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.sqlFileProcessFinishedHandler = (SQLFileProcessFinishedEventHandler) System.Delegate.Combine(this.sqlFileProcessFinishedHandler, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.sqlFileProcessFinishedHandler = (SQLFileProcessFinishedEventHandler) System.Delegate.Remove(this.sqlFileProcessFinishedHandler, value);
			}
		}

		public event SQLFileProcessStatusEventHandler SQLFileProcessStatus
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.sqlFileProcessStatusHandler = (SQLFileProcessStatusEventHandler) System.Delegate.Combine(this.sqlFileProcessStatusHandler, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.sqlFileProcessStatusHandler = (SQLFileProcessStatusEventHandler) System.Delegate.Remove(this.sqlFileProcessStatusHandler, value);
			}
		}
		/// <summary>
		/// The On... methods are virtual so a subclass can intercept them. Handlers run
		/// synchronously on the thread that is running the upgrade.
		/// </summary>
		protected virtual void OnUpgradeDatabaseError(UpgradeDatabaseErrorArgs e)
		{
			if (this.upgradeDatabaseErrorHandler != null)
			{
				this.upgradeDatabaseErrorHandler(this, e);
			}
		}
		protected virtual void OnSQLFileProcessFinished(SQLFileFinishedEventArgs e)
		{
			// bolSuccess follows the last finished event. UpgradeDatabase sets it to false
			// after a SqlException.
			bolSuccess = e.IsSuccess;
			// The success flag is recorded before handlers run, so a handler that reads state
			// through this instance sees the outcome of this event.
			if (this.sqlFileProcessFinishedHandler != null)
			{
				this.sqlFileProcessFinishedHandler(this, e);
			}
		}
		protected virtual void OnReconcileFinished(ReconcileFinishedEventArgs e)
		{
			if (this.reconcileFinishedHandler != null)
			{
				this.reconcileFinishedHandler(this, e);
			}
		}
		protected virtual void OnSQLFileProcessStatus(SQLFileStatusEventArgs e)
		{
			if (this.sqlFileProcessStatusHandler != null)
			{
				this.sqlFileProcessStatusHandler(this, e);
			}
		}

		/// <summary>
		/// Write-only. Setting it to true from another thread stops the run at the next statement
		/// or file boundary rather than at once.
		/// </summary>
		public bool IsCancelled 
		{
			set { mIsCancelled = value; }
		}

		/// <summary>
		/// Returns the version of the assembly that contains this class, not a version read from
		/// the database.
		/// </summary>
		public Version BusinessVersion 
		{
			get { return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version; } 
		}

		public UpgradeDatabaseErrorArgs LastError 
		{
			get { return mLastError; } 
		}

		/// <summary>
		/// Because of the checksum requirements, the _zsDataVersion is created explicitly instead of doing it in the SQL bootstrapper
		/// </summary>
		/// <param name="settings"></param>
		/// <returns></returns>
		public static void zsDataVersionTableCreate(Settings settings)
		{
			// Write the file out to diskSQLFile 
			string bootstrapFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "_zsDataVersion.sql");

			// The version table script comes from a resource embedded in this assembly. It is
			// copied to the application base directory and then run like any other script file.
			SQLFile zsDataVersionTableSQLFile = new SQLFile();

			// Write the file if it doesn't exist
			if (! System.IO.File.Exists(bootstrapFilePath))
			{
				// An existing _zsDataVersion.sql in the base directory is used as it is and is
				// never rewritten.
				try
				{
					Assembly myAssembly = Assembly.GetExecutingAssembly();
					// The resource name is the assembly's simple name followed by
					// "._zsDataVersion.sql"; an assembly named Foo, for example, gives
					// "Foo._zsDataVersion.sql".
					Stream bootstrapFileStream =
						myAssembly.GetManifestResourceStream(myAssembly.GetName().Name + "._zsDataVersion.sql");

					StreamReader srEmbeededFile = new System.IO.StreamReader(bootstrapFileStream);
					StreamWriter sw = System.IO.File.CreateText(bootstrapFilePath);
					sw.Write(srEmbeededFile.ReadToEnd());
					sw.Flush();
					sw.Close();
					srEmbeededFile.Close();
				}
				catch (FileNotFoundException)
				{	
					
					throw new ApplicationException("There was an error trying to create the file '" + bootstrapFilePath + "'");
				}
			}

			try
			{
				zsDataVersionTableSQLFile.SQLFileInfo = new System.IO.FileInfo(bootstrapFilePath);
			}
			catch (FileNotFoundException)
			{
				throw new ApplicationException("Cannot find the _zsDataVersion.sql file. Please re-install SQLDeploy");
			}

			// The script runs on a new DatabaseUpgrader, so its status events reach none of the
			// caller's handlers and the caller's cancel flag does not apply. A SqlException from
			// the script propagates out of this method.
			ErrorStructure er = new DatabaseUpgrader().UpdateSQLServerDatabase(zsDataVersionTableSQLFile, settings);

			if (er.ErrorMessage != null)
			{
				throw new ApplicationException(er.ErrorMessage);
			}
		}

		/// <summary>
		/// Returns true only when the connection's current database has a table named
		/// _zsDataVersion. The DB_NAME() != 'master' clause makes master always count 0. Any
		/// SqlException, including a failure to open the connection, yields false instead of
		/// propagating.
		/// </summary>
		public static bool zsDataVersionTableExists(Settings settings)
		{		
			bool isBusinessDatabase = true;	
			SqlConnection conn = new SqlConnection(settings.Connection);
			try
			{
				conn.Open();
				string sqlCmd =
					"select count(*) from INFORMATION_SCHEMA.TABLES where TABLE_NAME='_zsDataVersion' and DB_NAME() != 'master' ";
			   
				SqlCommand cmd = new SqlCommand(sqlCmd, conn);
				
				// COUNT(*) comes back boxed and is turned into an int through its string form.
				// Zero means that no matching table exists.
				if (int.Parse(cmd.ExecuteScalar().ToString())==0)
				{
					// Didn't find any records, hence this DB doesn't have a _zsDataVersion table
					isBusinessDatabase = false;
				}
				else
				{
					isBusinessDatabase = true;
				}
			}
			catch(SqlException)
			{
				isBusinessDatabase = false;
			}
			finally
			{
				conn.Close();
				conn.Dispose();
			}
		   
			return isBusinessDatabase;
		}

		/// <summary>
		/// Reads the ScriptFile of the row with the highest ChangeId, which is the most recent
		/// insert if ChangeId grows with each insert. It returns an empty string both for an empty
		/// table and for a SqlException during the query.
		/// </summary>
		public static string zsDataVersionTableLastRunScript(Settings settings)
		{
			if (!zsDataVersionTableExists(settings))
			{
				throw new ApplicationException("SQL Deploy was unable to locate the last run script from the _zsDataVersion table.");
			}

			string ScriptName = String.Empty;
			SqlConnection conn = new SqlConnection(settings.Connection);
			try
			{
				conn.Open();
				SqlDataReader dr;
				SqlCommand cmd = new SqlCommand("SELECT ScriptFile FROM _zsDataVersion ORDER BY ChangeId DESC", conn);
				dr = cmd.ExecuteReader();
				
				if (! dr.Read())
				{
					// Didn't find any records
					ScriptName = String.Empty;
				}
				else
				{
					ScriptName = dr["ScriptFile"].ToString();
					// Strip the path off so we are just left with the scipt name
					int i = ScriptName.LastIndexOf("\\") + 1;
					if (i > 1)
					{
						ScriptName = ScriptName.Substring(i,ScriptName.Length-i);
					}
				}
			}
			catch(SqlException)
			{
				ScriptName = String.Empty;
			}
			finally
			{
				conn.Close();
				conn.Dispose();
			}
		   
			return ScriptName;
		}

		/// <summary>
		/// Shows the location of ExamDiff
		/// </summary>
		/// <returns></returns>
		public static string ExamDiffLocation()
		{
			// Returns an empty string when the file is found in neither searched directory.
			return FindPath("ExamDiff.exe");
		}

		/// <summary>
		/// Builds a temporary copy of the database from the scripts and compares a scripted-out
		/// form of it with the existing database. The result is reported through ReconcileFinished,
		/// or through the error events if a script fails.
		/// </summary>
		public void ReconcileScripts(SQLFileCollection files, Settings settings, bool ShowExamDiff)
		{
			// The diff tool is checked for before any database work, so a missing tool fails fast.
			if ((ShowExamDiff) && (!FileFound("ExamDiff.exe")))
			{
				throw new ApplicationException("ExamDiff.exe was not found, cannot show differences.");
			}
			
			// Set the connection pooling = false
			settings.Connection = SqlHelper.SetValueInQueryString(settings.Connection, "Pooling", "false");
			
			// Esnure that the database we are going to create is the same as the 
			string databaseName = files[0].GetDatabaseName();
			// Settles the existing database and the temporary one. If the first script names
			// "Sales" and the placeholder is something else, "Sales" becomes the placeholder and
			// the temporary database is "Sales_TEMP". If the script uses the placeholder itself,
			// the previous NewDatabaseName is taken as the existing database; "Sales", for
			// example, becomes the placeholder's target and "Sales_TEMP" the temporary database.
			if (databaseName != settings.PlaceHolder)
			{
				settings.PlaceHolder = databaseName;
				settings.NewDatabaseName = databaseName + "_TEMP";
			
			}
			else
			{				
				// Created a db with the temp name, and inject the new database name into the scrip
				settings.PlaceHolder = databaseName;
				
				// Read before the next line appends "_TEMP", so databaseName keeps the name of the
				// real database.
				databaseName = settings.NewDatabaseName;
				settings.NewDatabaseName = settings.NewDatabaseName + "_TEMP";
			}

			// Record the start time
			DateTime start = DateTime.Now;
			
			// Note, currently we require the sa login or integrated security
			if (settings.Connection.ToLower().IndexOf("=sa") > 0 || settings.Connection.ToLower().IndexOf("integrated security") >= 0) 
			{}
			else
			{
				// Reached when the lowercased connection string contains neither "=sa" after its
				// first character nor "integrated security". The check is a substring match, so
				// "User ID=sa;" passes.
				throw new ApplicationException("; GAIS <= do a database compare you must supply a connection string that is using Integrated Security or using the sa username.");
			}

			// note, currently we require that the SQL scripts are self-contained and include a CONNECT and CREATE statement
			if (databaseName == "")
			{
				throw new ApplicationException("In this mode, your first script MUST contain a CREATE DATABASE statement.");
			}

			// We shouldn't be able to mess with a system database
			if (databaseName == "distribution" || databaseName == "model" ||  databaseName == "msdb" || databaseName == "tempdb")
			{
				throw new ApplicationException("You can not modify system database '" + databaseName + "'");
			}
			
			// re-run all the scripts on a new temp-database.
			if (! UpgradeDatabase(files, settings, settings.NewDatabaseName, false))
			{
				// Note, if for some reason we get an error running the script, that is a failed reconcile
				// This has already been taken care of by the UpgradeDatabase error event
				return;
			}


			// Create Scripts from both databases
			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Scripting out the Current Database." + Environment.NewLine + "Please wait...","",null,80));
			// Both databases are scripted with the same connection string and only InitialCatalog
			// changes, so both scripts share one login and server. The progress values 80, 90 and
			// 100 are fixed steps, not measured ones.
			ConnectionStringBuilder connectionBuilder = new ConnectionStringBuilder(settings.Connection);
			connectionBuilder.InitialCatalog = databaseName;
			string ConnectionExistingDB = connectionBuilder.ToString();
			string ExistingDBScript = Microsoft.ApplicationBlocks.Data.SqlScripter.ScriptDatabase(ConnectionExistingDB);

			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Scripting out the Temp Database." + Environment.NewLine + "Please wait...","",null,90));
			connectionBuilder.InitialCatalog = settings.NewDatabaseName;
			string ConnectionTempDB = connectionBuilder.ToString();
			string NewDBScript = Microsoft.ApplicationBlocks.Data.SqlScripter.ScriptDatabase(ConnectionTempDB);
			
		   
			// Now compare the two databases
			ExistingDBScript.Replace(Environment.NewLine,"");
			NewDBScript.Replace(Environment.NewLine,"");

			// When the scripts differ and the diff tool was requested, both scripts are written to
			// fixed files in the base directory, overwriting earlier copies.
			bool Success = ScriptDiff.AreScriptsTheSame(ExistingDBScript, NewDBScript);
			
			// if not, view the difference
			if (Success)
			{
				// No difference
				Success = true;
			}
			else
			{					
				if (ShowExamDiff && !Success)
				{
					
					OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Reconcile failed, please check ExamDiff for differences." + Environment.NewLine + "Close when done...","",null,75));

					string strCurDB = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CurrentDatabase.sql");
					
					StreamWriter file = new StreamWriter(strCurDB);
					file.WriteLine(ExistingDBScript);
					file.Close();

					string strScriptDB = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ScriptDatabase.sql");	
					file = new StreamWriter(strScriptDB);
					file.WriteLine(NewDBScript);
					file.Close();
				}
			}
			// Reached whether or not the scripts matched, so the temporary database is dropped
			// either way. It is not dropped when UpgradeDatabase returned false above.
			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Cleaning up temporary database","",null,100));

			//always drop the temp DB
			DropDatabase(settings);

			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Reconcile Successful","",null,100));
						
			TimeSpan tmDiff = DateTime.Now.Subtract(start);
			
			// The elapsed time covers the whole reconcile, including the replay and the scripting.
			OnReconcileFinished(new ReconcileFinishedEventArgs(Success, new ErrorStructure(),tmDiff, Success));
		}
		
	
		
		/// <summary>
		/// An empty name means the target database comes from the first script file.
		/// </summary>
		public bool UpgradeDatabase(SQLFileCollection files, Settings settings)
		{
			return UpgradeDatabase(files, settings, "");
		}

		public bool UpgradeDatabase(SQLFileCollection files, Settings settings, string enforceDatabaseName)
		{
			// Raises SQLFileProcessFinished on success by default. ReconcileScripts passes false
			// to suppress that event.
			return UpgradeDatabase(files, settings, enforceDatabaseName, true);
		}

		public bool UpgradeDatabase(SQLFileCollection files, Settings settings, string enforceDatabaseName, bool raiseSuccessEvent)
		{
			try
			{
				// An empty collection returns true at once. No event is raised, no connection is
				// made and the success flag is left unchanged.
				if(files.Count == 0 )
				{
					return true;
				}
				
				SQLFileCollection runFiles = new SQLFileCollection();
				SQLFileCollection remainingFiles = new SQLFileCollection(); 

				// Grab the start time so we can report the elapsed time
				DateTime tmStart = DateTime.Now;
				
				// Some basic sanity checking - this double checking logic is kind of ugly
				string strDatabaseName;
				// An enforced name wins. Otherwise the first file's database name is used, mapped
				// to NewDatabaseName when it equals the placeholder. The name is validated only in
				// new-database mode.
				if (enforceDatabaseName.Length > 0)
				{	
					strDatabaseName = enforceDatabaseName;
				}
				else
				{
					strDatabaseName = files[0].GetDatabaseName();
					if (strDatabaseName == settings.PlaceHolder)
					{
						strDatabaseName = settings.NewDatabaseName;
					}
					
				}
				if (settings.IsNewDatabase)
				{

					if (strDatabaseName == "")
					{
						throw new ApplicationException("In this mode, your first script MUST contain a CREATE DATABASE statement.");
					}

					if (strDatabaseName == "master" || strDatabaseName == "distribution"  || strDatabaseName == "model" ||  strDatabaseName == "msdb" || strDatabaseName == "tempdb")
					{
						throw new ApplicationException("You can't modify system database '" + strDatabaseName + "'");
					}	
				}

				
				// If this is a new database, we have some issues with the SQL connection string to get around.
				if (settings.IsNewDatabase && settings.ConnectionString.DatabaseName != "master")
				{
					// a) This must be using the "sa" login on the "master" database
					settings.ConnectionString.DatabaseName = "master";
				}	

				
				// Make sure we can connect to the database that we are migrating
				settings.IsConnectionValid(true);
				// In new-database mode the database named NewDatabaseName is dropped first so that
				// the first script can create it afresh.
				if (settings.IsNewDatabase)
				{
					DropDatabase(settings);
				}
	 

				// For an existing database the version table is created before any script runs. In
				// new-database mode this is deferred until the first file has created the
				// database.
				if ((! settings.IsNewDatabase) && (settings.ShouldUpdateVersionTable) && (! DatabaseUpgrader.zsDataVersionTableExists(settings)))
				{
					try
					{
						DatabaseUpgrader.zsDataVersionTableCreate(settings);
					}
					catch (SqlException)
					{
						throw new ApplicationException("There was an error creating the _zsDataVersion table");
					}
				}

				// remainingFiles starts as a copy of every file, and each success moves a file
				// into runFiles. A failure event can therefore report exactly what ran and what
				// did not.
				foreach (SQLFile file in files)
				{
					// Copy all the files to a reamining collection
					remainingFiles.Add(file);
				}	

				
				foreach (SQLFile file in files)
				{
					Console.WriteLine("Start " + file.SQLFileInfo.FullName + " " + DateTime.Now.ToString());
					ErrorStructure er = UpdateSQLServerDatabase(file, settings);
					Console.WriteLine("AfterStart " + file.SQLFileInfo.FullName + " " + DateTime.Now.ToString());

					// UpdateSQLServerDatabase returns an empty ErrorStructure when cancelled
					// mid-file. This check turns cancellation into an error so the loop stops.
					if (mIsCancelled)
					{
						er = new ErrorStructure();
						er.ErrorMessage = "Process Cancelled by the user";
						er.File = file;
						er.ErrorCmdText = "";
					}

					// The first failure ends the run: no further files are tried and the finished
					// event carries false, which also sets bolSuccess to false.
					if (er.ErrorMessage != null)
					{
						TimeSpan tmDiffOnError = DateTime.Now.Subtract(tmStart);
						OnSQLFileProcessFinished(new SQLFileFinishedEventArgs(false, er, runFiles, remainingFiles,tmDiffOnError));
						return false;
					}
					//refresh collections
					runFiles.Add(file);
					remainingFiles.Remove(file);
					
					string strNote = "";

					// if databsae, it doesn't exist yet
					if (settings.IsNewDatabase && (file.SQLFileInfo.FullName == files[0].SQLFileInfo.FullName))
					{
						// The first file in new-database mode is expected to create the database.
						// The connection is repointed at it so that later files and version rows
						// go there, and this note is stored with that file's row.
						ConnectionStringBuilder connectionBuilder = new ConnectionStringBuilder(settings.Connection);
						connectionBuilder.InitialCatalog = strDatabaseName;
						settings.Connection = connectionBuilder.ToString();
						strNote = "SSWSQLDeploy: Database created in this script, don't delete this record";
					}
					
					// if this is new database let's set flag to say it's created now
					settings.IsNewDatabase = false;

						
					// Compares references, so only the first file triggers this. It covers
					// new-database mode, where the table could not exist before the first script
					// ran.
					if ((file == files[0]) && (settings.ShouldUpdateVersionTable) && (! DatabaseUpgrader.zsDataVersionTableExists(settings)))
					{
						try
						{
							DatabaseUpgrader.zsDataVersionTableCreate(settings);

						}
						catch (SqlException)
						{
							ErrorStructure ErrorOnVersionTable = new ErrorStructure();
							ErrorOnVersionTable.ErrorMessage = "There was an error creating the _zsDataVersion table";
							ErrorOnVersionTable.File = file;
							ErrorOnVersionTable.ErrorCmdText = "";
							TimeSpan tmDiffOnVersionTableError = DateTime.Now.Subtract(tmStart);
							OnSQLFileProcessFinished(new SQLFileFinishedEventArgs(false, ErrorOnVersionTable, runFiles, remainingFiles,tmDiffOnVersionTableError));
							return false;
						}
					}
					if (settings.ShouldUpdateVersionTable)
					{
						// Adds one row per successful file. A failure here is raised as an
						// ApplicationException, which passes the SqlException handler below and
						// reaches the caller.
						DatabaseUpgrader.zsDataVersionTableUpdate(settings, file, strNote);
					}

					Console.WriteLine("Version table updated " + file.SQLFileInfo.FullName + " " + DateTime.Now.ToString());
				}

				// Set even when no success event is raised, so the return value reports success
				// for ReconcileScripts as well.
				bolSuccess = true;
				if (raiseSuccessEvent)
				{
					TimeSpan tmDiff = DateTime.Now.Subtract(tmStart);
					OnSQLFileProcessFinished(new SQLFileFinishedEventArgs(true, new ErrorStructure(),runFiles, remainingFiles,tmDiff));
				}
			}
			catch (SqlException exp)
			{
				// A SqlException from any step, including one rethrown by UpdateSQLServerDatabase,
				// ends up here. Other exceptions propagate to the caller unchanged.
				bolSuccess = false;
				mLastError = new UpgradeDatabaseErrorArgs(exp);
				OnUpgradeDatabaseError(mLastError);
			}
			return bolSuccess;
		}
		
		private static void zsDataVersionTableUpdate(Settings settings, SQLFile file)
		{
			// Writes the row without a Note column value.
			zsDataVersionTableUpdate(settings, file, "");
		}

		private static void zsDataVersionTableUpdate(Settings settings, SQLFile file, string strNote)
		{
			// EmpUpdated is a fixed prefix followed by "/user/machine" for the account and
			// computer running the upgrade.
			string strEmp = "SSWSQLDeploy/" + Environment.UserName.ToString()
				+ "/" + Environment.MachineName.ToString();

			// The directory and the file name go into separate columns, so ScriptFile holds only
			// the name.
			string strScriptPath = file.SQLFileInfo.Directory.FullName;
			string strScriptFile = file.SQLFileInfo.Name;
		
			// Record _zsDataVersion entry
			SqlConnection conn = new SqlConnection(settings.Connection);

            // Build StringBuilder insert statement in _zsDataVersion table
            var sb = new System.Text.StringBuilder();
			try
            {
                sb.Append("INSERT INTO [_zsDataVersion] (");

				sb.Append("ScriptPath, ");
				sb.Append("ScriptFile, ");
				if (strNote.Length>0)
				{
					sb.Append("Note, ");
				}
				sb.Append("EmpUpdated, ");
				sb.Append("SQLDeployVersion ");
				
				sb.Append(") VALUES (");

				sb.Append("@ScriptPath, ");
				sb.Append("@ScriptFile, ");
				
				if (strNote.Length>0)
				{
					sb.Append("@Note, ");
				}

				sb.Append("@EmpUpdated, ");

                var productVersion = AssemblyHelper.GetExecutingAssemblyProductVersion();
                sb.Append("@SQLDeployVersion");
				
				sb.Append(")");
			
				conn.Open();
				
				SqlCommand cmd = new SqlCommand(sb.ToString(), conn);
				cmd.Parameters.AddWithValue("@ScriptPath", strScriptPath);
				cmd.Parameters.AddWithValue("@ScriptFile", strScriptFile);
				if (strNote.Length>0)
				{
					cmd.Parameters.AddWithValue("@Note", strNote);
				}
				cmd.Parameters.AddWithValue("@EmpUpdated", strEmp);
				// An empty product version is stored as "N/A", a null one as an empty string, and
				// any other value as it is.
				cmd.Parameters.AddWithValue("@SQLDeployVersion", productVersion == String.Empty ? "N/A" : (productVersion ?? String.Empty));
				cmd.ExecuteNonQuery();
			}
			catch(SqlException e)
			{
				// Wrapping the error in ApplicationException means UpgradeDatabase's SqlException
				// handler does not catch it.
				throw new ApplicationException(string.Format("Error: UpdatezsDataVersionTable - {0}", e.Message));
			}
			finally
			{
				conn.Close();
				conn.Dispose();
			}	
		}
		
		/// <summary>
		/// Exceptions propagate to the caller. A missing database is not an error because of the IF
		/// EXISTS guard.
		/// </summary>
		private static void DropDatabase(Settings settings)
		{
			SqlConnection conn = new SqlConnection(settings.Connection);
			try
			{
				conn.Open();
				// The connection switches to master because a database cannot be dropped while the
				// connection is using it.
				conn.ChangeDatabase("master");
				string newDatabaseName = settings.NewDatabaseName ?? string.Empty;
	
				// The name is tested through a parameter and inserted as a bracketed identifier
				// with "]" doubled; "a]b", for example, becomes "[a]]b]". A null name becomes
				// empty.
				SqlCommand cmd = new SqlCommand("IF EXISTS (SELECT name FROM sysdatabases WHERE name=@DatabaseName) DROP DATABASE [" + newDatabaseName.Replace("]", "]]") + "]", conn);
				cmd.Parameters.AddWithValue("@DatabaseName", newDatabaseName);
				cmd.ExecuteNonQuery();
			}
			finally
			{
				conn.Close();
				conn.Dispose();
			}
		}
		
		// Class Constructor
		public DatabaseUpgrader()
		{

		}
		
		/// <summary>
		/// Runs each step of one file on a single connection. It returns an empty ErrorStructure on
		/// success or cancellation, and on a failed statement it rethrows the SqlException.
		/// </summary>
		private ErrorStructure UpdateSQLServerDatabase(SQLFile file, Settings settings)
		{
			SqlConnection cn = new SqlConnection(settings.Connection);
			SqlTransaction trans = null;
			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Checking if file can be run as a transaction","",file,0));
			// When the file cannot run in a transaction, each step commits on its own. A failure
			// then leaves the earlier steps of that file applied.
			bool canUseTransaction = file.CanUseTransaction();

			// An empty file raises an ApplicationException, which is not handled by
			// UpgradeDatabase's SqlException handler.
			if (file.SQLFileSteps.Count == 0)
			{
				throw new ApplicationException("This script file is empty");
			}
			
			try
			{			
				try
				{
					cn.Open();
					if (canUseTransaction)
					{
						trans = cn.BeginTransaction();
					}
				}
				catch(SqlException e)
				{
					// A failure to open the connection or to start the transaction is reported as
					// an ApplicationException with the SQL message included.
					throw new ApplicationException("There was an error opening the database connection" + Environment.NewLine + Environment.NewLine + "The Error is: " + e.Message);
				}

				OnSQLFileProcessStatus(new SQLFileStatusEventArgs("Starting","",file,0));
				int i = 0;
				foreach(string strRawCommand in file.SQLFileSteps)
				{
					// Cancellation is checked before each statement. Any open transaction is
					// rolled back, so a cancelled transactional file leaves no changes.
					if (mIsCancelled)
					{
						if (canUseTransaction)
						{
							trans.Rollback();
						}
						
						cn.Close();
						cn.Dispose();
						return new ErrorStructure();
					}
					i ++;
					// Each step has the placeholder replaced before it runs, so the scripts act on
					// NewDatabaseName.
					string strcmdText = ReplacePlaceholder(strRawCommand, settings);
									
					// This is the status string that gets displayed while return progress to the
					// User
					string strSQLText = CYVETO.Framework.Utilities.StringHelper.Left(strcmdText.Trim(new char[]{'\n','\r',' '}),100);
					
					string statusString = "Processing SQL statement: " + i.ToString() + " ...";
					// Percent is the step number over the step count, rounded by Convert.ToInt32
					// to the nearest even value at .5. Step 1 of 8 gives 12.5, reported as 12;
					// step 3 of 8 gives 37.5, reported as 38.
					OnSQLFileProcessStatus(new SQLFileStatusEventArgs(statusString,strSQLText,file,System.Convert.ToInt32((double) i / file.SQLFileSteps.Count * 100 )));
					
					SqlCommand cmd = null;
					if (canUseTransaction)
					{
						cmd = new SqlCommand(strcmdText, cn, trans);
					}
					else
					{
						cmd = new SqlCommand(strcmdText, cn);
					}
					try
					{
						cmd.ExecuteNonQuery();
					}
					catch (SqlException e)
					{
						// SqlException.LineNumber counts lines within the executed step, not
						// within the whole file.
						int intLineNumber = e.LineNumber;
						OnSQLFileProcessStatus(new SQLFileStatusEventArgs(e.Message,strSQLText,file,System.Convert.ToInt32((double) i / file.SQLFileSteps.Count * 100 )));
						Console.WriteLine(file.SQLFileInfo.FullName + "(" + intLineNumber.ToString() + "): Error" + e.Message);
						if (canUseTransaction)
						{
							trans.Rollback();
						}
						// The SqlException is rethrown after rollback. UpgradeDatabase catches it,
						// raises UpgradeDatabaseError and returns false.
						throw;
					}
				}

				// Commit the transaction only if we can use transactions 
				// If we can't use transactions, it means the scrip is flagged as such. 
				if (canUseTransaction)
				{
					// Every step succeeded and no cancellation occurred, so the whole file is
					// committed at once.
					trans.Commit();
				}
				
				
			}
			finally
			{
				// Always do a check and verify for open DB connections
				cn.Close();
				cn.Dispose();
			}

			// Sent only after the connection is closed, as the file's final 100 percent status.
			OnSQLFileProcessStatus(new SQLFileStatusEventArgs("","",file,100));
			return new ErrorStructure();
		}

	
		/// <summary>
		/// A plain, case-sensitive replace of every occurrence. With PlaceHolder "Sales" and
		/// NewDatabaseName "Sales_TEMP", "USE Sales" becomes "USE Sales_TEMP" and "SalesArchive"
		/// becomes "Sales_TEMPArchive". An empty placeholder is skipped because String.Replace
		/// rejects an empty old value.
		/// </summary>
		private string ReplacePlaceholder(string InputScript, Settings settings)
		{
			string strScript = InputScript;
			if (settings.PlaceHolder != string.Empty)				
			{
				// a) Look for the placeholder entry
				strScript = strScript.Replace(settings.PlaceHolder, settings.NewDatabaseName);
								  		 
			}
			return strScript;
		}

		/// <summary>
		/// Looks in the application base directory first and then in the process's current
		/// directory. It returns the first full path that exists, or an empty string.
		/// </summary>
		private static string FindPath(string fileName)
		{
			string FullFileName = "";
			FullFileName = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName);

			if (File.Exists(FullFileName))
			{
				return FullFileName;
			}
			else
			{
				FullFileName = Path.Combine(Environment.CurrentDirectory, fileName);
				if (File.Exists(FullFileName))
				{
					return FullFileName;
				}
			}
			return string.Empty;
		}

		private bool FileFound(string fileName)
		{
			if (FindPath(fileName).Length > 0)
			{
				return true;
			}
			else 
			{
				return false;
			}
		}

		//------------------------------------------------------------------------

		public delegate void ReconcileFinishedEventHandler(object sender, ReconcileFinishedEventArgs e);
		/// <summary>
		/// Every event passes the DatabaseUpgrader instance as the sender.
		/// </summary>
		public delegate void SQLFileProcessFinishedEventHandler(object sender, SQLFileFinishedEventArgs e);
		public delegate void SQLFileProcessStatusEventHandler(object sender, SQLFileStatusEventArgs e);

		public delegate void UpgradeDatabaseErrorEventHandler(object sender, UpgradeDatabaseErrorArgs e);
		
	}
}
