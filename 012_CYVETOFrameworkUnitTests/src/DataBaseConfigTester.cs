/*
 * Runs a create-reconcile-drop check against SQL Server. After the user confirms, a deploy form in
 * test mode creates the database, the same DBConfig is then flagged for reconcile and passed to
 * SqlDeployHelperWin, and finally DropTestDB removes the database from master. The outcome comes
 * back as a status string, with SUCCESS_INFO meaning success.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

using System.Xml.Serialization;
using CYVETO.Framework.WindowsUI;
using CYVETO.Framework.Data.SqlServer;
using CYVETO.Framework.Data.SqlServer.WindowsUI;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for DatabaseConfigTester.
	/// </summary>
	public class DataBaseConfigTester
	{

		#region Members

		private DatabaseDeployForm _deployForm;

		public const string SUCCESS_INFO = "Test succeeded";
    
		#endregion
		#region Methods

		public DataBaseConfigTester()
		{
		}

		/// <summary>
		/// This method performs unit test for reconcilation
		/// </summary>
		/// <param name="Config">The reference to config</param>
		/// <returns>String Stating test information. Either success or failed </returns>
		public string DeployReconcileTester( DBConfig Config )
		{
            // Answering No returns before any database is created, so there is nothing to drop.
            if (MessageBox.Show("This test will create a new database and then drop it,"
                + " do you want to continue?", "Continue", MessageBoxButtons.YesNo) == DialogResult.No)
                return "Canceled by user";


			// Prerequisitation
			_deployForm = new DatabaseDeployForm( Config );
			_deployForm.IsATest = true;
			// Only an OK result counts as a created database; on any other result the method
			// returns without dropping anything.
			bool deploySuccess = _deployForm.ShowDialog() == DialogResult.OK;
			if (!deploySuccess)
				return "Failed to create test database";

			// Do the reconcilation
			Config.IsReconcile = true;
			// The helper runs with the Config that now has IsReconcile set. The test database is
			// dropped after Run whether reconciliation succeeded or not.
			SqlDeployHelperWin deployHelper = new SqlDeployHelperWin(Config);
			bool reconcileSuccess = deployHelper.Run();

			//Drop the artifact
			this.DropTestDB(Config);
            
			// Return the result
			if (reconcileSuccess)
				return SUCCESS_INFO;
			else
				return "Reconciliation failed";
		}


		/// <summary>
		/// Connects to master, kills every session attached to the test database, then drops it.
		/// SqlExceptions come back wrapped in an ApplicationException, and the connection is closed
		/// and disposed in every case.
		/// </summary>
		public void DropTestDB(DBConfig Config)
		{
			string connectionString = Config.ConnectionBuilder.ConnectionString;
			// Swaps the database name for master in the connection string so that this connection
			// is not itself using the database being dropped.
			connectionString = connectionString.Replace( Config.NewDatabaseName, "master" );
			SqlConnection dbConn = new SqlConnection(connectionString);
			SqlCommand cmd = new SqlCommand();
			cmd.Connection = dbConn;
            
			try
			{
				dbConn.Open();
				DataSet ds = new DataSet();
				SqlDataAdapter da = new SqlDataAdapter("SELECT spid FROM master..sysprocesses WHERE dbid = DB_ID(@dbName)",dbConn);
				da.SelectCommand.Parameters.AddWithValue("@dbName", Config.NewDatabaseName);
				da.Fill(ds);
				foreach(DataRow datarow in ds.Tables[0].Rows)
				{
					// Each spid found for the database is killed first, because DROP DATABASE
					// fails while other sessions are connected to it.
					cmd.CommandText = "Kill " + datarow[0].ToString();
					cmd.ExecuteNonQuery();
				}
				// Brackets the name and doubles any closing bracket, so a name a]b becomes [a]]b].
				cmd.CommandText = "DROP DATABASE [" + Config.NewDatabaseName.Replace("]", "]]") + "]";
				cmd.ExecuteNonQuery();
			}
			catch (SqlException ex)
			{
				throw( new System.ApplicationException("Error: Cannot drop new database - " + ex.Message));
			}
			finally
			{
				dbConn.Close();
				dbConn.Dispose();
			}
		}
		#endregion
	}
}
