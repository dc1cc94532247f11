/*
 * One-table result set gp_tblRuleSQL_SelectAll, holding a SQLStatement string alongside the
 * RuleSQLID and ServerVersion text columns.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblRuleSQL_SelectAllDataSet : RadDataSet
	{
		public gp_tblRuleSQL_SelectAllDataSet() : base(new RadDataTable("gp_tblRuleSQL_SelectAll", "RuleSQLID:String,ServerVersion:String,SQLStatement:String")) { }
	}
}
