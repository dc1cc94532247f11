/*
 * One-table result set qryRulesAll, combining rule text, flags and category with three Int32
 * counters: TotalTimes, SelectedTimes and ImplementedTimes.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryRulesAllDataSet : RadDataSet
	{
		public qryRulesAllDataSet() : base(new RadDataTable("qryRulesAll", "HasToBeProcessed:Boolean,Title:String,CategoryName:String,ReasonURL:String,Description:String,RuleID:String,SortOrder:Int16,IsEnabled:Boolean,WizardDescription:String,ScriptActionDescription:String,CategoryID:Int32,TotalTimes:Int32,SelectedTimes:Int32,ImplementedTimes:Int32")) { }
	}
}
