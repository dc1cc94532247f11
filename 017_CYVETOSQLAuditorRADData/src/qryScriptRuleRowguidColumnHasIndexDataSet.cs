/*
 * One-table result set qryScriptRuleRowguidColumnHasIndex, listing TableName and ColumnName string
 * pairs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleRowguidColumnHasIndexDataSet : RadDataSet
	{
		public qryScriptRuleRowguidColumnHasIndexDataSet() : base(new RadDataTable("qryScriptRuleRowguidColumnHasIndex", "TableName:String,ColumnName:String")) { }
	}
}
