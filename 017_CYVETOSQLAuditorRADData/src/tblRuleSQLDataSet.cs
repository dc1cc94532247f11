/*
 * Wraps one RadDataTable, tblRuleSQL, of three String columns: RuleSQLID, ServerVersion,
 * SQLStatement.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblRuleSQLDataSet : RadDataSet
	{
		public tblRuleSQLDataSet() : base(new RadDataTable("tblRuleSQL", "RuleSQLID:String,ServerVersion:String,SQLStatement:String")) { }
	}
}
