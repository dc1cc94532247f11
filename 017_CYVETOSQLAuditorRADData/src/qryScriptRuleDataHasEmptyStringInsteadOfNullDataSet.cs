/*
 * One-table result set qryScriptRuleDataHasEmptyStringInsteadOfNull, with an Int32 ReportItemID
 * plus table, column, Summary and RuleID strings.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleDataHasEmptyStringInsteadOfNullDataSet : RadDataSet
	{
		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataSet() : base(new RadDataTable("qryScriptRuleDataHasEmptyStringInsteadOfNull", "ReportItemID:Int32,TableName:String,ColumnName:String,Summary:String,RuleID:String")) { }
	}
}
