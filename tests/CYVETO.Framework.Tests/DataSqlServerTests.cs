/*
 * Tests the SQL Server data layer without a server. SQLFileFinder reads change scripts from a
 * temporary folder, and DatabaseSetupControl reports a server that cannot be reached. SetUp makes
 * a fresh folder under the temp path for each test, and TearDown deletes it with everything in it.
 * The connection string points at a port where nothing listens, so any connection attempt fails
 * quickly.
 */
using System;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using CYVETO.Framework.Data.SqlServer;
using CYVETO.Framework.Data.SqlServer.WindowsUI;
using CYVETO.Framework.WindowsUI;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class DataSqlServerTests
    {
        // No server listens on port 1 of this machine, so SqlClient fails at once.
        private const string NoServer = "Data Source=127.0.0.1,1;Initial Catalog=Sales;User ID=sa;Password=p;Connect Timeout=1";

        private string m_dir;

        [SetUp]
        public void CreateFolder()
        {
            m_dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
            Directory.CreateDirectory(m_dir);
        }

        [TearDown]
        public void DeleteFolder()
        {
            Directory.Delete(m_dir, true);
        }

        [Test]
        public void SQLFileFinder_FindsScriptsInNameOrderAndSplitsThemAtGo()
        {
            // The test expects these splits: "CREATE TABLE A"; then the comment block, whose inner
            // GO is ignored, together with "CREATE TABLE B"; then the trailing INSERT, which has
            // no GO after it. That gives 3 statements.
            File.WriteAllText(Path.Combine(m_dir, "0002_Tables.sql"),
                "CREATE TABLE A (Id int)\r\nGO\r\n/* a comment\r\nGO\r\n*/\r\nCREATE TABLE B (Id int)\r\nGO\r\nINSERT B VALUES (1)");
            // This file is written second but named 0001, so name order puts it in found[0]; its
            // single GO yields 1 statement.
            File.WriteAllText(Path.Combine(m_dir, "0001_Create.sql"), "CREATE DATABASE [DatabaseNamePlaceHolder]\r\nGO\r\n");
            // This is not a .sql file, so the expected count of 2 leaves it out.
            File.WriteAllText(Path.Combine(m_dir, "notes.txt"), "GO");
            Settings settings = new Settings();
            settings.Connection = NoServer;
            settings.FolderPath = m_dir;

            SQLFileFinder finder = new SQLFileFinder();
            finder.FillAdvanced(settings);

            Assert.AreEqual(2, finder.Count);
            SQLFileFound[] found = new SQLFileFound[2];
            ((System.Collections.ICollection)finder).CopyTo(found, 0);
            SQLFileFound create = found[0];
            SQLFileFound tables = found[1];
            Assert.AreEqual("0001_Create.sql", create.FileName);
            Assert.AreEqual(1, create.GoStatements);
            Assert.IsFalse(create.UseTransaction, "CREATE DATABASE cannot run in a transaction");
            // The database name is expected with its square brackets kept.
            Assert.AreEqual("[DatabaseNamePlaceHolder]", create.File.GetDatabaseName());
            Assert.AreEqual(3, tables.GoStatements, "a GO inside a comment block does not split");
            Assert.IsTrue(tables.UseTransaction);
            Assert.AreEqual(2, finder.EnabledFiles().Count);
        }

        [Test]
        public void DatabaseSetupControl_HostedInAForm_ShowsThatTheServerIsNotThere()
        {
            DBConfig config = new DBConfig();
            config.ProductName = "Example";
            config.UpgradeScriptsPath = m_dir;
            config.ConnectionBuilder.ConnectionString = NoServer;
            using (Form form = new Form())
            {
                DatabaseSetupControl control = new DatabaseSetupControl();
                control.Configuration = config;
                form.Controls.Add(control);
                form.Show();
                StatusControl status = (StatusControl)control.Controls.Find("ctlDatabaseStatus", true)[0];
                // Polls for up to 20 seconds while the status still reads "Loading...", handling
                // Windows messages with DoEvents so the form keeps running while the test waits.
                // After the deadline, the assertion checks whatever text is shown.
                DateTime until = DateTime.Now.AddSeconds(20);
                while (status.StatusMessage == "Loading..." && DateTime.Now < until)
                {
                    Application.DoEvents();
                    Thread.Sleep(20);
                }
                Assert.AreEqual("The Example  database is not configured or SQL Server is not available", status.StatusMessage);
            }
        }
    }
}
