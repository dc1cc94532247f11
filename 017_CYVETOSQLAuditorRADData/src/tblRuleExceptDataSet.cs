/*
 * Wraps one RadDataTable, tblRuleExcept: String ExceptID and RuleID, Int32 ObjectID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblRuleExceptDataSet : RadDataSet
	{
		public tblRuleExceptDataSet() : base(new RadDataTable("tblRuleExcept", "ExceptID:String,RuleID:String,ObjectID:Int32")) { }
	}
}
