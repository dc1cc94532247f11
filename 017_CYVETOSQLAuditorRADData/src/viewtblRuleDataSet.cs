/*
 * Untyped table with the first eleven tblRule columns, ending at IsEnabled; the counters and later
 * columns are not included.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblRuleDataSet : RadDataSet
	{
		public viewtblRuleDataSet() : base(new RadDataTable("viewtblRule", "RuleID:String,SortOrder:Int16,Title:String,Description:String,ReasonURL:String,CategoryID:Int32,WizardDescription:String,ScriptActionDescription:String,HasToBeProcessed:Boolean,IsProcessed:Boolean,IsEnabled:Boolean")) { }
	}
}
