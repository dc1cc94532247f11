using System;
using System.Data;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using CYVETO.Framework.UsageLogging;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class UsageLoggingTests
    {
        // Sends one usage row through the Logger, in a domain whose settings name the service address.
        public class LogRunner : MarshalByRefObject
        {
            /// <summary>
            /// Blocks until LogCompleted fires or 20 seconds pass; on timeout it returns a message
            /// with LoggingException instead of the result, so a failed assertion shows why.
            /// </summary>
            public string Log()
            {
                DataTable table = new DataTable("SSWSQLDeploy");
                // The null passed for ID in the added row is replaced by this column's
                // auto-increment value.
                table.Columns.Add("ID", typeof(int)).AutoIncrement = true;
                table.Columns.Add("JobType", typeof(string));
                table.Columns.Add("Succeeded", typeof(bool));
                table.Rows.Add(null, "Start", true);

                Logger logger = new Logger(table);
                ManualResetEvent done = new ManualResetEvent(false);
                logger.LogCompleted += (sender, args) => done.Set();
                logger.Log();
                return done.WaitOne(20000) ? logger.Result : "LogCompleted was not raised: " + logger.LoggingException;
            }
        }

        [Test]
        public void Log_SendsRowToServiceNamedInSettings()
        {
            // The web-service stand-in runs in this process on a free port, keeping what it is sent in a temporary file.
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string store = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
            // Main never returns, so it runs on a background thread, which does not keep the test
            // process open.
            Thread server = new Thread(() => WebServices.Program.Main(new[] { port.ToString(), store }));
            server.IsBackground = true;
            server.Start();

            string config = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".config");
            File.WriteAllText(config, "<configuration><appSettings><add key=\"CYVETO.UsageLogging.WebService\" value=\"http://127.0.0.1:" +
                port + "/LogWebService.asmx\" /></appSettings></configuration>");
            AppDomainSetup setup = new AppDomainSetup { ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, ConfigurationFile = config };
            AppDomain domain = AppDomain.CreateDomain("UsageLogging", null, setup);
            try
            {
                LogRunner runner = (LogRunner)domain.CreateInstanceAndUnwrap(typeof(LogRunner).Assembly.FullName, typeof(LogRunner).FullName);
                Assert.AreEqual("Success", runner.Log());
            }
            finally
            {
                // Unloading in finally releases the domain, and the configuration file is deleted,
                // even when the call fails.
                AppDomain.Unload(domain);
                File.Delete(config);
            }

            DataSet kept = new DataSet();
            kept.ReadXml(store);
            DataTable rows = kept.Tables["SSWSQLDeploy"];
            Assert.AreEqual(1, rows.Rows.Count);
            // The test expects the auto-increment ID not to reach the service, so the kept table
            // has no such column.
            Assert.IsFalse(rows.Columns.Contains("ID"));
            Assert.AreEqual("Start", rows.Rows[0]["JobType"]);
            Assert.AreEqual("1", rows.Rows[0]["Succeeded"]);
            File.Delete(store);
        }
    }
}
