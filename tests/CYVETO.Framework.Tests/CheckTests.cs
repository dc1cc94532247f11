/*
 * Checks that ClientUtil.IsNewVersion, given a folder holding 0010.sql, 0009.SQL and readme.txt,
 * sets NewDatabaseVersion to "0010.sql" even though the call then throws SqlException because no
 * server answers.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using CYVETO.Framework.Data.SqlServer.Check;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class CheckTests
    {
        // No server listens on port 1 of this machine, so the version check fails the way SqlClient does.
        private const string NoServer = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=u;Password=p;Connect Timeout=2";

        [Test]
        public void IsNewVersion_TakesNewestChangeScriptThenReachesServer()
        {
            string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
            Directory.CreateDirectory(dir);
            File.WriteAllText(Path.Combine(dir, "0010.sql"), "");
            File.WriteAllText(Path.Combine(dir, "0009.SQL"), "");
            File.WriteAllText(Path.Combine(dir, "readme.txt"), "");
            ClientUtil util = new ClientUtil();
            // The throw is expected here; the assertion after it shows that the newest script name
            // is recorded before the server is reached.
            Assert.Throws<SqlException>(() => util.IsNewVersion(NoServer, dir));
            Assert.AreEqual("0010.sql", util.NewDatabaseVersion);
            Directory.Delete(dir, true);
        }
    }
}
