/*
 * Round-trips one report row through tblReportService against a temporary copy of the data file.
 * It reads the copy empty, inserts a row with UpdateDataSet, and reads it back into a fresh
 * dataset. CommonFactory.ConnectionString is set to the copy before the service is created.
 */
using System;
using System.IO;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using NUnit.Framework;

namespace CYVETO.Framework.Tests
{
    [TestFixture]
    public class RadTests
    {
        // A copy of the program's data file, which the build makes beside the tests from 008's data script.
        [Test]
        public void ReportService_GetAllAndUpdateDataSet_RoundTripRowsThroughSavedQueries()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".mdb");
            // The test works on a copy under a unique name so the file beside the tests stays
            // unchanged for later runs.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorreTorData2002.mdb"), file);
            CommonFactory.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file;

            tblReportService service = new tblReportService();
            tblReportDataSet report = new tblReportDataSet();
            // The data file starts with no report rows, so GetAll is expected to fill none.
            Assert.AreEqual(0, service.GetAll(report));
            tblReportDataSet.tblReportRow added = report.tblReport.NewtblReportRow();
            added.ObjectID = 1; added.Name = "New"; added.CategoryID = 2; added.Summary = "s";
            added.RuleID = "Rule002"; added.ParentName = "dbo"; added.ObjectName = "tblNew";
            report.tblReport.AddtblReportRow(added);

            Assert.AreEqual(1, service.UpdateDataSet(report));
            // The adapter's RowUpdated handler writes the new row's identity back.
            Assert.AreEqual(1, added.ReportItemID);

            tblReportDataSet reread = new tblReportDataSet();
            Assert.AreEqual(1, service.GetAll(reread));
            Assert.AreEqual("Rule002", reread.tblReport[0].RuleID);
            File.Delete(file);
        }
    }
}
