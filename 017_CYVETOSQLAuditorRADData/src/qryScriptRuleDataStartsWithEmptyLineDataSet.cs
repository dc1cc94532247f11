/*
 * One-table result set qryScriptRuleDataStartsWithEmptyLine, holding TableName, ColumnName and
 * Summary strings per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleDataStartsWithEmptyLineDataSet : RadDataSet
	{
		public qryScriptRuleDataStartsWithEmptyLineDataSet() : base(new RadDataTable("qryScriptRuleDataStartsWithEmptyLine", "TableName:String,ColumnName:String,Summary:String")) { }
	}
}
