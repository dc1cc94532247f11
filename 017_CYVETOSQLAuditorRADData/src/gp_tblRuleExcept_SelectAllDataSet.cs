/*
 * One-table result set gp_tblRuleExcept_SelectAll, with string ExceptID and RuleID plus an Int32
 * ObjectID per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblRuleExcept_SelectAllDataSet : RadDataSet
	{
		public gp_tblRuleExcept_SelectAllDataSet() : base(new RadDataTable("gp_tblRuleExcept_SelectAll", "ExceptID:String,RuleID:String,ObjectID:Int32")) { }
	}
}
