/*
 * One-table result set qryScriptRuleDataStartsWithSpace, with TableName, ColumnName, Summary and
 * Datatype strings per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleDataStartsWithSpaceDataSet : RadDataSet
	{
		public qryScriptRuleDataStartsWithSpaceDataSet() : base(new RadDataTable("qryScriptRuleDataStartsWithSpace", "TableName:String,ColumnName:String,Summary:String,Datatype:String")) { }
	}
}
