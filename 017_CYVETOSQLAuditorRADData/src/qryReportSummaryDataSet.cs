/*
 * One-table result set qryReportSummary, with rule details, an Int32 Status, Problems stored as
 * text and an Int16 SortOrder.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryReportSummaryDataSet : RadDataSet
	{
		public qryReportSummaryDataSet() : base(new RadDataTable("qryReportSummary", "RuleID:String,Status:Int32,Title:String,CategoryName:String,Problems:String,WizardDescription:String,Expr1006:String,Description:String,ReasonURL:String,SortOrder:Int16")) { }
	}
}
