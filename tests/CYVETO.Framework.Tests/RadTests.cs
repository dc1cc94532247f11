using System;
using System.Data.OleDb;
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
        // The table and the saved queries that tblReportDataAdapter calls, in Jet SQL.
        private static readonly string[] ReportFile =
        {
            "CREATE TABLE tblReport (ReportItemID COUNTER CONSTRAINT PK_tblReport PRIMARY KEY, ObjectID INTEGER, Name TEXT(255), CategoryID INTEGER, Summary MEMO, RuleID TEXT(50), ParentName TEXT(255), ObjectName TEXT(255))",
            "CREATE VIEW gp_tblReport_SelectAll AS SELECT * FROM tblReport",
            "CREATE PROCEDURE gp_tblReport_Insert (@ReportItemID INTEGER, @ObjectID INTEGER, @Name TEXT(255), @CategoryID INTEGER, @Summary MEMO, @RuleID TEXT(50), @ParentName TEXT(255), @ObjectName TEXT(255)) AS INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID, ParentName, ObjectName) VALUES (@ObjectID, @Name, @CategoryID, @Summary, @RuleID, @ParentName, @ObjectName)",
            "CREATE PROCEDURE gp_tblReport_Update (@ReportItemIDOriginal INTEGER, @ReportItemID INTEGER, @ObjectID INTEGER, @Name TEXT(255), @CategoryID INTEGER, @Summary MEMO, @RuleID TEXT(50), @ParentName TEXT(255), @ObjectName TEXT(255)) AS UPDATE tblReport SET ObjectID = @ObjectID, Name = @Name, CategoryID = @CategoryID, Summary = @Summary, RuleID = @RuleID, ParentName = @ParentName, ObjectName = @ObjectName WHERE ReportItemID = @ReportItemIDOriginal",
            "CREATE PROCEDURE gp_tblReport_Delete (@ReportItemID INTEGER) AS DELETE FROM tblReport WHERE ReportItemID = @ReportItemID",
            "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID, ParentName, ObjectName) VALUES (7, 'Seed', 1, 'seed row', 'Rule001', 'dbo', 'tblSeed')",
        };

        [Test, Category("NeedsDataFile")]
        public void ReportService_GetAllAndUpdateDataSet_RoundTripRowsThroughSavedQueries()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".mdb");
            File.WriteAllBytes(file, new byte[0]);
            CommonFactory.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file;
            using (OleDbConnection connection = new OleDbConnection(CommonFactory.ConnectionString))
            {
                connection.Open();
                foreach (string statement in ReportFile)
                    new OleDbCommand(statement, connection).ExecuteNonQuery();
            }

            tblReportService service = new tblReportService();
            tblReportDataSet report = new tblReportDataSet();
            Assert.AreEqual(1, service.GetAll(report));
            report.tblReport[0].Name = "Renamed";
            tblReportDataSet.tblReportRow added = report.tblReport.NewtblReportRow();
            added.ObjectID = 1; added.Name = "New"; added.CategoryID = 2; added.Summary = "s";
            added.RuleID = "Rule002"; added.ParentName = "dbo"; added.ObjectName = "tblNew";
            report.tblReport.AddtblReportRow(added);

            Assert.AreEqual(2, service.UpdateDataSet(report));
            // The adapter's RowUpdated handler writes the new row's identity back.
            Assert.AreEqual(2, added.ReportItemID);

            tblReportDataSet reread = new tblReportDataSet();
            Assert.AreEqual(2, service.GetAll(reread));
            Assert.AreEqual("Renamed", reread.tblReport[0].Name);
            Assert.AreEqual("Rule002", reread.tblReport[1].RuleID);
            File.Delete(file);
        }
    }
}
