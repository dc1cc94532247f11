/*
 * Runs an interactive reporting-services round trip. After the user confirms, a database deploy
 * dialog is shown, and the resulting connection string and database name become the report data
 * source in rsConfig. Reports are then published through a publish form in unit-test mode and
 * removed again by a ReportRemover. Setting the data source before publishing is required by this
 * order of calls.
 */
using System.Web;
using System.Configuration;
using System.Web.Services;
using System.Windows.Forms;
using System.Security.Policy;
using System.Web.Services.Protocols;
using System.Security.Cryptography.X509Certificates;

using NUnit.Framework;
using System.Data.SqlClient;

using CYVETO.Framework.WindowsUI;
using CYVETO.Framework.Data.SqlServer;
using CYVETO.Framework.ReportingServices.WindowsUI;
using CYVETO.Framework.Data.SqlServer.WindowsUI;


namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for ReportingServiceConfigTester.
	/// </summary>
	public class ReportingServiceConfigTester
	{
		#region Members

		#endregion

        #region Methods

        public ReportingServiceConfigTester()
		{
		}

        public void StartTest(DBConfig dbConfig, RSConfig rsConfig)
        {
            if (MessageBox.Show("This test will create a new report and then drop it, do you want to continue?", "Continue", MessageBoxButtons.YesNo) == DialogResult.No)
                return;

            // The data source must be copied into rsConfig before the publish step reads it.
            GetDataSourceFromDBDeployForm(dbConfig, rsConfig);
            ConfigAndDropAReport(rsConfig);
        }

        private void GetDataSourceFromDBDeployForm(DBConfig dbConfig, RSConfig rsConfig)
        {
            DatabaseDeployForm deployForm = new DatabaseDeployForm(dbConfig);
            // The dialog's result is not inspected; the values are copied from dbConfig once the
            // dialog closes.
            deployForm.ShowDialog();

            rsConfig.DataSourceConnectionString = dbConfig.ConnectionBuilder.ConnectionString;
            rsConfig.DataSourceName = dbConfig.ConnectionBuilder.DatabaseName;
        }

        private void ConfigAndDropAReport(RSConfig rsConfig)
        {
            PublishReportsForm publishForm = new PublishReportsForm(new ReportSetupControl(), rsConfig);
            publishForm.IsAUnitTest = true;
            DialogResult result = publishForm.ShowDialog();
            // Assert.AreEqual throws when the result is not OK, so removal runs only after a
            // publish that ended with OK.
            Assert.AreEqual(result, DialogResult.OK, "Failed to create new publication");

            // Now we have to drop and delete report
            RemoveReports(rsConfig);
            
            
        }

        private void RemoveReports(RSConfig Configuration)
        {
            ReportRemover worker = new ReportRemover(Configuration);

            // The progress form is set to show exceptions and pause, not to rethrow them, and to
            // close by itself. It is then handed the remover together with the configuration's
            // ReportPublication.
            ProgressForm progressForm = new ProgressForm( "Report Publication" );
            progressForm.CancelEnabled = true;
            progressForm.ShowExceptionsAndPause = true;
            progressForm.ThrowExceptions = false;
            progressForm.AutoClose = true;
            progressForm.TopLevel = true;
            progressForm.ShowDialog( worker, Configuration.ReportPublication, "" );
        }
		#endregion


	}

}
