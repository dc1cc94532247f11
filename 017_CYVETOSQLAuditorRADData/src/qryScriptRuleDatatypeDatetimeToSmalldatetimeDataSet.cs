/*
 * One-table result set qryScriptRuleDatatypeDatetimeToSmalldatetime, with an Int32 ReportItemID
 * plus TableName, ColumnName and RuleID strings.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleDatatypeDatetimeToSmalldatetimeDataSet : RadDataSet
	{
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataSet() : base(new RadDataTable("qryScriptRuleDatatypeDatetimeToSmalldatetime", "ReportItemID:Int32,TableName:String,ColumnName:String,RuleID:String")) { }
	}
}
