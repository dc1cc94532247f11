/*
 * Holds the settings for running SQL scripts against a SQL Server database: connection details,
 * timeout, run mode, folder and file paths, and flags. Values come from command-line switches or
 * from an sdproj XML file. LoadFromCommandLineArgs prefers a dropped sdproj path or an /XMLFile
 * switch, and otherwise reads single switches through GetCommandArg. LoadXMLData reads through the
 * typed XMLFileSchema dataset and falls back to LoadNonStandardXMLData, which reads whatever
 * columns exist and defaults the rest. SaveXMLData writes the values back under the current schema
 * version. All connection properties share the one ConnectionStringBuilder, so replacing
 * ConnectionString changes what Connection, DatabaseName and HasPooling report.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Text.RegularExpressions;
using System.IO;
using CYVETO.Framework.Utilities;

namespace CYVETO.Framework.Data.SqlServer
{
	public class Settings
	{
		/// <summary>
		/// SaveXMLData stamps this version, and IsXMLFileValid compares schemas only for files that
		/// declare this same version.
		/// </summary>
		private const string  XMLSchemaVersion = "1.2";

        private bool mShouldConvertFile = false;

		public string XMLFileVersion
		{
			get
			{
				return mXMLFileVersion;
			}
			set
			{
				mXMLFileVersion = value; 
			}
		}

		public FileInfo XMLFileInfo
		{
			get{ return mXMLFileInfo; }
		}

		/// <summary>
		/// Not stored here; it reads and writes the shared builder, so it changes the text that
		/// Connection returns.
		/// </summary>
		public bool HasPooling
		{
			get
			{
				return mConnection.Pooling;
			}
			set
			{
				mConnection.Pooling = value;
			}
		}

		/// <summary>
		/// This is the builder's InitialCatalog, so setting it edits the connection string itself.
		/// </summary>
		public string DatabaseName
		{
			get
			{
				return mConnection.InitialCatalog;
			}
			set
			{
				mConnection.InitialCatalog = value;
			}
		}

		public string OldDatabaseName
		{
			get
			{
				return mOldDatabaseName;
			}
			set
			{
				mOldDatabaseName = value;
			}
		}

		public string NewDatabaseName
		{
			get
			{
				return mNewDatabaseName;
			}
			set
			{
				mNewDatabaseName = value;
			}
		}

		public string PlaceHolder
		{
			get
			{
				return mPlaceHolder;
			}
			set
			{
				mPlaceHolder = value;
			}
		}

		public bool ShouldConvertFile
		{
			get
			{
				return mShouldConvertFile;
			}
			set
			{
				mShouldConvertFile = value;
			}
		}

		public int TimeOut
		{
			get
			{
				return mTimeOut;
			}
			set
			{
				mTimeOut = value;
			}
		}

		public bool IsNewDatabase
		{
			get
			{
				return mIsNewDatabase;
			}
			set
			{
				mIsNewDatabase = value;
			}
		}

		public string SQLFilePath
		{
			get
			{
				return mSQLFilePath;
			}
			set
			{
				mSQLFilePath = value;
			}
		}

		public ConnectionStringBuilder ConnectionString
		{
			get
			{
				return mConnection;
			}
			set
			{
				mConnection = value;
			}
		}

		/// <summary>
		/// The getter renders the shared builder as text, and the setter hands the text to that
		/// builder rather than keeping a separate string.
		/// </summary>
		public string Connection
		{
			get
			{
				return mConnection.ToString();
			}
			set
			{
				mConnection.ConnectionString = value;
			}
		}

		public UserModeEnum Mode
		{
			get
			{
				return mMode;
			}
			set
			{
				mMode = value;
			}
		}

		public string FolderPath
		{
			get
			{
				return mFolderPath;
			}
			set
			{
				mFolderPath = value;
			}
		}

		public bool CanTurnOnMSDE
		{
			get
			{
				return mTurnOnMSDE;
			}
			set
			{
				mTurnOnMSDE = value;
			}
		}

		public string SelectedFile
		{
			get
			{
				return mSelectedFile;
			}
			set
			{
				mSelectedFile = value;
			}
		}

		public bool ShouldUpdateVersionTable
		{
			get
			{
				return mUpdateVersionTable;
			}
			set
			{
				mUpdateVersionTable = value;
			}
		}
                

		#region Public Functions

		/// <summary>
		/// Loads the settings from the command line arguments.  Will search for 
		/// an sdproj file command line with the given name or loads with values specified.
		/// </summary>
		/// <example>
		/// sscdb /xmlfile=Database\ScriptExecuter.sdproj
		/// </example>
		/// <example>
		/// ScriptExecuter /SQLServer=(local) /Database=TEST /LoginID=sa /Password=
		/// </example>
		public void LoadFromCommandLineArgs()
		{
			LoadFromCommandLineArgs(true);
		}

		/// <summary>
		/// Loads the settings from the command line arguments.  Will search for 
		/// an sdproj file command line with the given name or loads with values specified.
		/// </summary>
		/// <example>
		/// sscdb /xmlfile=Database\ScriptExecuter.sdproj
		/// </example>
		/// <example>
		/// ScriptExecuter /SQLServer=(local) /Database=TEST /LoginID=sa /Password=
		/// </example>
		/// <param name="bolGetSdprojFileAlso"></param>
		public void LoadFromCommandLineArgs(bool bolGetSdprojFileAlso)
		{
			string strArg = string.Empty;

			if (bolGetSdprojFileAlso)
			{
				// if a file is given the DragAndDrop is used
				// set this before XMLFile for an sdproj file
				string strCmd = "";
				// Element 0 is the program path, so an upper bound of at least 1 means a first
				// real argument exists.
				if (Environment.GetCommandLineArgs().GetUpperBound(0) >= 1)
				{
					strCmd = Environment.GetCommandLineArgs().GetValue(1).ToString();
				}

				// A bare path to an existing .sdproj file, such as one dropped onto the program,
				// wins over every switch. The extension check ignores case.
				if (File.Exists(strCmd) && strCmd.ToLower().EndsWith(".sdproj"))
				{
					LoadXMLData(strCmd);
					return;
				}

				// Marks the read-only IOException thrown below, so the catch rethrows it unchanged
				// and rewraps only other IOExceptions.
				bool bolReadOnlyException = false;
				strArg = GetCommandArg("XMLFile").Trim(); // name of an sdproj file to load
				if (strArg.Length > 0)
				{
					try
					{
						// might get IOException if file does not exist
						FileInfo file = new FileInfo(strArg);
						// The flags enum renders as names such as "ReadOnly, Archive", so a
						// lowercase substring search finds the read-only flag. On a missing file,
						// Attributes throws FileNotFoundException, which the catch reports as not
						// existing.
						if (file.Attributes.ToString().ToLower().IndexOf("readonly") > -1)
						{
							bolReadOnlyException = true;
							throw new IOException("The settings sdproj file " + strArg + " is read-only, please make it writeable.");
						}
						LoadXMLData(strArg);
					}
					catch (IOException e)
					{
						if (! bolReadOnlyException)
						{
							// Any other IOException, including one raised inside LoadXMLData, is
							// reported as a missing file, with the original kept as the inner
							// exception.
							throw new IOException("The sdproj file '" + strArg + "' does not exist", e);
						}
						else
						{
							throw;
						}						
					}
					// Once /XMLFile is given, all the single switches below are ignored.
					return;
				}
			}

			// An absent switch leaves the current value. A value that does not convert falls back
			// to a default, for example "/TimeOut=abc" gives 5.
			strArg = GetCommandArg("TimeOut");
			if (strArg.Length > 0)
			{
				try
				{
                    TimeOut = Convert.ToInt32(strArg);
				}
				catch (SystemException)
				{
					TimeOut = 5; // defo
				}
			}

			strArg = GetCommandArg("Mode");
			if (strArg.Length > 0)
			{
				try
				{
					// Enum.Parse matches names case-sensitively here, so an unknown or wrongly
					// cased name gives AutomaticMode.
					Mode = (UserModeEnum)Enum.Parse(typeof(UserModeEnum), strArg);
				}
				catch (SystemException)
				{
					Mode = UserModeEnum.AutomaticMode; // defo
				}
			}

			strArg = GetCommandArg("FolderPath").Trim();
			if (strArg.Length > 0)
			{
				FolderPath = strArg;
			}

			strArg = GetCommandArg("NewDatabase");
			if (strArg.Length > 0)
			{
				try
				{
                    IsNewDatabase = Convert.ToBoolean(strArg);
				}
				catch (SystemException)
				{
					IsNewDatabase = false; // defo
				}
			}
           
			strArg = GetCommandArg("ConnectionString").Trim();
			if (strArg.Length > 0)
			{
                Connection = strArg;
				// Takes the catalog from the connection string just supplied, so OldDatabaseName
				// reflects the starting database.
				OldDatabaseName = mConnection.InitialCatalog;
			}

			strArg = GetCommandArg("TurnOnMSDE");
			if (strArg.Length > 0)
			{
				try
				{
                    CanTurnOnMSDE = Convert.ToBoolean(strArg);
				}
				catch (SystemException)
				{
					CanTurnOnMSDE = false; // defo
				}
			}

			strArg = GetCommandArg("SelectedFile").Trim();
			if (strArg.Length > 0)
			{
				SQLFilePath = strArg;
			}

			strArg = GetCommandArg("UpdateVersionTable");
			if (strArg.Length > 0)
			{
				try
				{
                    ShouldUpdateVersionTable = Convert.ToBoolean(strArg);
				}
				catch (SystemException)
				{
					// Unlike the other boolean switches, a bad value here falls back to true,
					// which matches the field's initial value.
					ShouldUpdateVersionTable = true; // defo
				}
			}
		}

		public bool IsConnectionValid()
		{
			return IsConnectionValid (false, 5);
		}

		public bool IsConnectionValid(bool ThrowError)
		{
			return IsConnectionValid (ThrowError, 5);
		}

		/// <summary>
		/// Opens a throwaway connection to test reachability. The "Pooling=false" and "Connect
		/// Timeout" keys are appended, so for SqlConnection they override earlier values in
		/// Connection and force a real connect within timeout seconds, for example 5 from the
		/// shorter overloads. Only SqlException counts as failure; other exceptions propagate.
		/// </summary>
		public bool IsConnectionValid(bool ThrowError, int timeout)
		{
			bool boolReturn = true;

			SqlConnection newConnection = null;
			try
			{
                newConnection = new SqlConnection(Connection + ";Pooling=false" + ";Connect Timeout=" + timeout.ToString());
				newConnection.Open();
			}
			catch (SqlException)
			{
				boolReturn = false;
				if (ThrowError)
				{
					throw;
				}
			}
			finally
			{
				// Runs on success and on failure, so the test connection is never left open.
				if (newConnection != null)
				{
					newConnection.Close();
					newConnection.Dispose();
				}
			}

			return boolReturn;
		}

		/// <summary>
		/// Gets the value portion from a generic SQL sever connection string.  This is case insensative.
        /// </summary>
        /// <param name="item">Item within the connection string for which its value to get.</param>
        /// <returns>value of item</returns>
		[Obsolete("Use ConnectionString property instead")]
		public string GetValueFromConnectionString(string item)
		{
			// The item text goes into the pattern unescaped, and the lazy group stops at the first
			// ';' or the end. For example, "Database" on "Server=x;Database=Test" returns "Test",
			// and an absent key returns an empty string.
			Regex Reg = new Regex(item + "=(.*?)(;|$)", RegexOptions.IgnoreCase);
			Match Value = Reg.Match(Connection);
			if (Value.Success)
			{
				return Value.Groups[1].Value;
			}
			return string.Empty;
		}

		/// <summary>
		/// Checks if a XML Settings File is 
		/// missing some fields
		/// </summary>
		/// <param name="XMLFilename"></param>
		/// <returns>true if file was valid</returns>
		public bool IsXMLFileValid(string XMLFilename)
		{
			// Returns false only when the file declares version 1.2 and its first table has a
			// column that the typed schema's first table lacks. Unreadable files and files with
			// any other version or none count as valid.
			FileInfo myFile = new FileInfo(XMLFilename);
			string strMyFileVersion = "not specified";

			DataSet ds = new DataSet();
			bool boolExceptionOccurred = false;
			try
			{
				ds.ReadXml(myFile.FullName, XmlReadMode.ReadSchema);
			}
			catch (SystemException)
			{
                // A read failure is swallowed and the method returns true.
                boolExceptionOccurred = true;
			}

			if (! boolExceptionOccurred)
			{
                global::XMLFileSchema schema = new global::XMLFileSchema();

                if (ds.Tables[0].Columns.Contains("Version"))
                    strMyFileVersion = ds.Tables[0].Rows[0]["Version"].ToString();
                if (strMyFileVersion == "")
                {
                    strMyFileVersion = "not specified";
                }

				if (strMyFileVersion == XMLSchemaVersion & !CompareSchemas(ds, schema))
				{
                    // Writes the version and both schemas to the console so the mismatched columns
                    // can be compared.
                    System.Console.WriteLine("false" + strMyFileVersion + " " + XMLSchemaVersion);
                    System.Console.WriteLine(ds.GetXmlSchema());
                    System.Console.WriteLine(schema.GetXmlSchema());
					return(false); //'! began with deprecated file
				}
			}

			return(true);
		}

		/// <summary>
		/// Saves the current settings variables to the XML sdproj file.
		/// </summary>
        /// <param name="XMLFilename"></param>
		public void SaveXMLData(string XMLFilename)
		{
			FileInfo myFile = new FileInfo(XMLFilename);

			if (myFile == null)
			{
				return;
			}

			try
			{
                // Builds a fresh dataset with a single row, so the file is overwritten with
                // exactly these values plus the schema version and the current time. PlaceHolder,
                // OldDatabaseName and NewDatabaseName are not written.
                global::XMLFileSchema schema = new global::XMLFileSchema();
                global::XMLFileSchema.XMLFileRow newRow = schema.XMLFile.NewXMLFileRow();
                
                newRow.Version = XMLSchemaVersion;
				newRow.DateUpdated = DateTime.Now;
                newRow.NewDatabase = IsNewDatabase;
                newRow.ConnectionString = Connection;
                newRow.SQLFilePath = SQLFilePath;
                newRow.TimeOut = TimeOut;
                newRow.TurnOnMSDE = CanTurnOnMSDE;
                newRow.Mode = Mode.ToString();
                newRow.FolderPath = FolderPath;
                newRow.SelectedFile = SelectedFile;
                newRow.UpdateVersionTable = ShouldUpdateVersionTable;

                schema.XMLFile.AddXMLFileRow(newRow);

				schema.WriteXml(myFile.FullName, XmlWriteMode.WriteSchema);
			}
			catch (FileNotFoundException e)
			{
				// Only FileNotFoundException is rewrapped with the path; other write errors
				// propagate unchanged.
				throw new FileNotFoundException ("Unable to update " + myFile.FullName + " because: " + e.Message);
			}
		}

		/// <summary>
		/// Loads the saved settings from a XML sdproj file.
		/// </summary>
		/// <param name="XMLFilename"></param>
		public void LoadXMLData(string XMLFilename)
		{
			FileInfo myFile = new FileInfo(XMLFilename);
			if (!myFile.Exists)
			{
				throw new IOException("File not found");
			}

			try
			{
				global::XMLFileSchema schema = new global::XMLFileSchema();
				// Reading with the embedded schema fills the typed XMLFile table only when the
				// file's structure matches it.
				schema.ReadXml(myFile.FullName, XmlReadMode.ReadSchema);

				// No rows in the typed table means the file has another layout, so it is read
				// column by column instead.
				if (schema.XMLFile.Rows.Count == 0)
				{
					LoadNonStandardXMLData(XMLFilename);
					return;
				}

				// XMLFileInfo changes only after the file has read successfully.
				mXMLFileInfo = new FileInfo(XMLFilename);
                global::XMLFileSchema.XMLFileRow xmlSettings = schema.XMLFile[0];

                XMLFileVersion = xmlSettings.Version;
                IsNewDatabase = xmlSettings.NewDatabase;
                // Set before OldDatabaseName so that the catalog comes from the newly loaded
                // connection string.
                Connection = xmlSettings.ConnectionString;
                OldDatabaseName = ConnectionString.InitialCatalog;
                SQLFilePath = xmlSettings.SQLFilePath;
                TimeOut = xmlSettings.TimeOut;
                CanTurnOnMSDE = xmlSettings.TurnOnMSDE;
                // An unknown mode name throws ArgumentException, which the FileLoadException catch
                // does not handle.
                Mode = (UserModeEnum)Enum.Parse(typeof(UserModeEnum), xmlSettings.Mode);
                FolderPath = xmlSettings.FolderPath;
                SelectedFile = xmlSettings.SelectedFile;
                ShouldUpdateVersionTable = xmlSettings.UpdateVersionTable;
			}
			catch (FileLoadException e)
			{
                throw new FileLoadException("Unable to read " + myFile.FullName + " because: " + e.Message);
			}
		}

		/// <summary>
		/// Used to open a XML sdproj file that only has one entry which has fields
		/// which could be a subset of the current fields.
		/// </summary>
		/// <param name="XMLFilename"></param>
		public void LoadNonStandardXMLData(string XMLFilename)
		{
			FileInfo myFile = new FileInfo(XMLFilename);
			if (!myFile.Exists)
			{
				throw new IOException("File not found");
			}

			try
			{
                DataSet ds = new DataSet();
				// Read without a schema, so the columns are inferred from the file and every value
				// arrives as text to be converted below. Only the first row of the first table is
				// used.
				ds.ReadXml(myFile.FullName);
				if (ds.Tables.Count == 0)
				{
					throw new ApplicationException("The settings sdproj file is invalid, please create a new sdproj file using the Application.");
				}

				if (ds.Tables[0].Rows.Count == 0)
				{
					throw new ApplicationException("No records found. Please create a new sdproj file using the Application.");
				}

				mXMLFileInfo = new FileInfo(XMLFilename);
				DataRow xmlSettings = ds.Tables[0].Rows[0];

				if (xmlSettings.Table.Columns.Contains("NewDatabase"))
				{
                    IsNewDatabase = Convert.ToBoolean(xmlSettings["NewDatabase"].ToString());
                }
                else
				{
					IsNewDatabase = false;
				}
                
                if (xmlSettings.Table.Columns.Contains("Version"))
				{
                    XMLFileVersion = xmlSettings["Version"].ToString();
                }
                else
				{
                    XMLFileVersion = string.Empty;
				}

                if (xmlSettings.Table.Columns.Contains("ConnectionString"))
				{
                    Connection = xmlSettings["ConnectionString"].ToString();
                }
                else
				{
                    Connection = string.Empty;
				}

                if (xmlSettings.Table.Columns.Contains("SQLFilePath"))
				{
                    SQLFilePath = xmlSettings["SQLFilePath"].ToString();
                }
                else
				{
                    SQLFilePath = string.Empty;
				}

                if (xmlSettings.Table.Columns.Contains("TimeOut"))
				{
                    // Converting to a 16-bit integer means "30" gives 30, while a value above
                    // 32767 throws OverflowException.
                    TimeOut = Convert.ToInt16(xmlSettings["TimeOut"].ToString());
                }
                else
				{
                    TimeOut = 5;
				}

                if (xmlSettings.Table.Columns.Contains("TurnOnMSDE"))
				{
                    CanTurnOnMSDE = Convert.ToBoolean(xmlSettings["TurnOnMSDE"].ToString());
                }
                else
				{
                    CanTurnOnMSDE = false;
				}
               
				// changed settings file that used UserMode & ReconcileScriptsMode
                if (xmlSettings.Table.Columns.Contains("Mode"))
				{
                    Mode = (UserModeEnum)Enum.Parse(typeof(UserModeEnum), xmlSettings["Mode"].ToString());
                }
                else
				{
                    Mode = UserModeEnum.AutomaticMode;
				}

				// The legacy columns override the Mode column. UserMode is checked last, so a file
				// with both legacy columns ends in AutomaticMode.
				if (xmlSettings.Table.Columns.Contains("ReconcileScriptsMode"))
				{
					Mode = UserModeEnum.ReconcileMode;
				}

				if (xmlSettings.Table.Columns.Contains("UserMode"))
				{
					Mode = UserModeEnum.AutomaticMode;
				}

                // changed settings file that used sqlscript 
                if (xmlSettings.Table.Columns.Contains("FolderPath"))
				{
                    FolderPath = xmlSettings["FolderPath"].ToString();
                }
                else
				{
                    FolderPath = string.Empty;
                }

                if (xmlSettings.Table.Columns.Contains("SelectedFile"))
				{
                    SelectedFile = xmlSettings["SelectedFile"].ToString();
                }
                else
				{
                    SelectedFile = string.Empty;
                }

                if (xmlSettings.Table.Columns.Contains("UpdateVersionTable"))
				{
                    ShouldUpdateVersionTable = Convert.ToBoolean(xmlSettings["UpdateVersionTable"].ToString());
                }
                else
				{
                    // When this column is absent the value becomes false, although a new Settings
                    // starts with true.
                    ShouldUpdateVersionTable = false;
				}
			}
			catch (FileLoadException e)
			{
                throw new FileLoadException("Unable to read " + myFile.FullName + " because: " + e.Message);
			}
		}

		/// <summary>
        /// Finds the command arg blah /args=blah, if not specified, don't return anything
		/// </summary>
		/// <param name="strArg"></param>
		/// <returns></returns>
		private string GetCommandArg(string strArg)
		{
			string strTemp = "";
			// Matching is case-insensitive because both the switch name and the rebuilt command
			// line are lowercased before searching.
			strArg = strArg.ToLower();
			string strCommandLine = "";			
			foreach (string strCommandArg in Environment.GetCommandLineArgs())
			{
				strCommandLine = strCommandLine + strCommandArg + " ";
			}

			// A match must start with a space before the slash, so it never falls at index 0. The
			// name matches as a prefix, and the first occurrence wins.
			int intFoundCmd = strCommandLine.ToLower().IndexOf(" /" + strArg);
			if (intFoundCmd > 0)
			{
				string strTest = strCommandLine.Substring(strCommandLine.ToLower().IndexOf(@" /" + strArg));
				int lenArg = strArg.Length;
				// strRet[1] holds the text after the matched slash up to the next slash, so a
				// value that contains '/' is cut short.
				string[] strRet = strTest.Split('/');
				strTemp = CYVETO.Framework.Utilities.StringHelper.Right(strRet[1], lenArg - 1);
				return strTemp.Trim();
			}
			else
			{
				return string.Empty;
			}
		}

		/// <summary>
		/// Compares scheas of a dataset with the configured schema.
		/// Added a hack to ignore Column order, doesn't compare datatype.
		/// </summary>
		/// <param name="ds1"></param>
		/// <param name="ds2"></param>
		/// <returns>True is schemas are same</returns>
		private bool CompareSchemas(DataSet ds1, DataSet ds2)
		{
			// One-way check of the first tables only: each column of ds1 must exist by name in
			// ds2. Order and data types are ignored, and extra columns in ds2 are allowed.
			foreach (DataColumn column in ds1.Tables[0].Columns)
			{
				if (! ds2.Tables[0].Columns.Contains(column.ColumnName))
				{
					return false;
				}
			}

			return true;
		}

		#endregion

		#region Fields

        /// <summary>
        /// Stays null until LoadXMLData or LoadNonStandardXMLData reads a file successfully.
        /// </summary>
        private FileInfo mXMLFileInfo = null;
		private string mXMLFileVersion = string.Empty;
		private int mTimeOut = 5;
		private bool mIsNewDatabase = false;
		private string mSQLFilePath = string.Empty;		
		/// <summary>
		/// The single builder behind ConnectionString, Connection, DatabaseName and HasPooling.
		/// </summary>
		private ConnectionStringBuilder mConnection = new ConnectionStringBuilder();
		private string mPlaceHolder = string.Empty;
		private string mNewDatabaseName = string.Empty;
		private string mOldDatabaseName = string.Empty;
		private UserModeEnum mMode = UserModeEnum.AutomaticMode;
		private string mFolderPath = string.Empty;
		private bool mTurnOnMSDE = false;
		private string mSelectedFile = string.Empty;
		private bool mUpdateVersionTable = true;

		#endregion	
	}
}
