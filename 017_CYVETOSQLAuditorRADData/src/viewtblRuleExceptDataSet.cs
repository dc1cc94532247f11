/*
 * Wraps one RadDataTable, viewtblRuleExcept: String ExceptID and RuleID, Int32 ObjectID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblRuleExceptDataSet : RadDataSet
	{
		public viewtblRuleExceptDataSet() : base(new RadDataTable("viewtblRuleExcept", "ExceptID:String,RuleID:String,ObjectID:Int32")) { }
	}
}
