/*
 * One-table result set gp_tblRule_SelectAll, with rule text fields, an Int16 SortOrder, an Int32
 * CategoryID and three Boolean flags for processing and enablement.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblRule_SelectAllDataSet : RadDataSet
	{
		public gp_tblRule_SelectAllDataSet() : base(new RadDataTable("gp_tblRule_SelectAll", "RuleID:String,SortOrder:Int16,Title:String,Description:String,ReasonURL:String,CategoryID:Int32,WizardDescription:String,ScriptActionDescription:String,HasToBeProcessed:Boolean,IsProcessed:Boolean,IsEnabled:Boolean")) { }
	}
}
