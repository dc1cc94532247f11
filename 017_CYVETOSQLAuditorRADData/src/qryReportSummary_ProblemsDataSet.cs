/*
 * One-table result set qryReportSummary_Problems, pairing each RuleID string with an Int32
 * Problems count.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryReportSummary_ProblemsDataSet : RadDataSet
	{
		public qryReportSummary_ProblemsDataSet() : base(new RadDataTable("qryReportSummary_Problems", "RuleID:String,Problems:Int32")) { }
	}
}
