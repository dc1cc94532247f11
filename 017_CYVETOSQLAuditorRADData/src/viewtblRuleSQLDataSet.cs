/*
 * Wraps one RadDataTable, viewtblRuleSQL, of three String columns: RuleSQLID, ServerVersion and
 * SQLStatement.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblRuleSQLDataSet : RadDataSet
	{
		public viewtblRuleSQLDataSet() : base(new RadDataTable("viewtblRuleSQL", "RuleSQLID:String,ServerVersion:String,SQLStatement:String")) { }
	}
}
