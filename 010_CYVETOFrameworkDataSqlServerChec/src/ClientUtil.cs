/*
 * Decides whether a SQL Server database is behind its script folder by comparing the newest .sql
 * file name on disk with the latest ScriptFile recorded in the _zsDataVersion table. IsNewVersion
 * stores the connection string and change path, picks the newest script name, checks that the
 * version table exists, then reads the last recorded script and compares the two names. Both names
 * stay readable through NewDatabaseVersion and CurrentDatabaseVersion after the call.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using System.Collections;

namespace CYVETO.Framework.Data.SqlServer.Check 
{
	#region Class ClientUtil

	/// <summary>
	/// Provides a management facility for ClientUtil database versions.
	/// </summary>
	public class ClientUtil
	{

		#region COM GUIDs

		public const string ClassId	    = "EA998ECE-20EA-4A5F-8079-DD6D7DD3485B";
		public const string InterfaceId	= "776EF8C8-5574-4776-B136-CB78AD70DD93";
		public const string EventsId	= "2D29FEE2-5CCE-4435-B9A6-610885587F70";
		
		#endregion

		#region Private and Protected Member Variables

		private string m_strConnectionString;
		private string m_strSQLScriptsPath;
		/// <summary>
		/// Stays empty until IsNewVersion runs, and is reset to empty when the version table is
		/// missing or has no rows.
		/// </summary>
		private string mstrCurrentDatabaseVersion = "";
		private string mstrNewDatabaseVersion = "";

		#endregion


		#region Constructor

		public ClientUtil()
		{
		}

		#endregion

		#region Public Properties

		public string ConnectionString
		{
			get
			{
				return m_strConnectionString;
			}
			set
			{
				m_strConnectionString = value;
			}
		}
		public string SQLScriptPath
		{
			get
			{
				return m_strSQLScriptsPath;
			}
			set
			{
				m_strSQLScriptsPath = value;
			}
		}

		/// <summary>
		/// The Current Database Version
		/// </summary>
		public string CurrentDatabaseVersion
		{
			get
			{
				return mstrCurrentDatabaseVersion;
			}
		}

		/// <summary>
		/// The New Database Version
		/// </summary>
		public string NewDatabaseVersion
		{
			get
			{
				return mstrNewDatabaseVersion;
			}
		}

		#endregion

		#region Public Methods

		/// <summary>
		/// Checks whether the _zsDataVersion table exists in the database
		/// </summary>
		/// <returns>true or false</returns>
		/// <param name="ConnectionString">ConnectionString</param>
		private bool zsDataVersionTableExists(string ConnectionString)
		{
			bool lbResult = false;

			SqlConnection lConn = new SqlConnection(ConnectionString);

			try 
			{
				lConn.Open();

				// Counts matching table names in every schema, so any nonzero count means the
				// table exists.
				string lstrSQL = "select count(*) from INFORMATION_SCHEMA.TABLES where TABLE_NAME='_zsDataVersion'";

				SqlCommand lCom = new SqlCommand(lstrSQL, lConn);
				if (int.Parse(lCom.ExecuteScalar().ToString()) != 0)
				{
					lbResult = true;
				}
			}
			finally
			{
				lConn.Close();
				lConn.Dispose();
			}

			return lbResult;
		}

		public bool IsNewVersion(string strConnection, string strChangeScriptsPath)
		{
			return IsNewVersion( strConnection,  strChangeScriptsPath, "");
		}

		public bool IsNewVersion(string strConnection, string strChangeScriptsPath, string strCreateScriptsPath)
		{
			SQLScriptPath = strChangeScriptsPath;
			ConnectionString = strConnection;

			// The change path is checked first. The create path is used only when the change path
			// has no .sql files, because the loop breaks at the first folder that has some.
			string[] paths = {
								strChangeScriptsPath,
								strCreateScriptsPath
							 };

			mstrNewDatabaseVersion = "";
			foreach( string path in paths) 
			{
				if (path.Length > 0 && Directory.Exists(path))
				{
					string[] arrChangeSQLFiles = Directory.GetFiles(path, "*.sql");
					if (arrChangeSQLFiles != null && arrChangeSQLFiles.Length > 0)
					{
						Array.Sort(arrChangeSQLFiles, CaseInsensitiveComparer.Default);
						// The version is the last name in case-insensitive string order. For
						// example, "002_b.sql" beats "001_a.sql", but "10.sql" sorts before
						// "9.sql".
						mstrNewDatabaseVersion = Path.GetFileName(arrChangeSQLFiles[arrChangeSQLFiles.Length - 1]);
						break;
					}
				}
			}

			//Check if the _zsDataVersion Table exists
			if (! zsDataVersionTableExists(m_strConnectionString))
			{
				// With no version table, nothing is recorded, so the database counts as needing
				// scripts.
				mstrCurrentDatabaseVersion = string.Empty;
				return true;
			}

			SqlConnection lConn = new SqlConnection(m_strConnectionString);
			// ExecuteScalar returns only the first row, so the highest ChangeId gives the most
			// recent script.
			SqlCommand lCom = new SqlCommand("SELECT ScriptFile FROM _zsDataVersion ORDER BY ChangeId DESC", lConn);

			try 
			{
				lConn.Open();

				object loResultValue = lCom.ExecuteScalar();
				if (loResultValue != null)
				{
					mstrCurrentDatabaseVersion = loResultValue.ToString().Trim();
				}
				else
				{
					mstrCurrentDatabaseVersion = "";
				}

			}
			catch (SqlException)
			{	
				// A failed query reports "not new" instead of throwing.
				return false;
			}
			finally
			{
				lConn.Close();
			}

			// Compare Versions
			if (string.Compare(mstrNewDatabaseVersion, mstrCurrentDatabaseVersion, true) > 0)
			{
				return true;
			}
			
			return false;
		}

		#endregion



	}
	#endregion

}
