/*
 * One-table result set qryReportUnregisteredVersion, whose column spec matches
 * qryReportRegisteredVersion exactly, from CategoryID through CountOfProblem.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryReportUnregisteredVersionDataSet : RadDataSet
	{
		public qryReportUnregisteredVersionDataSet() : base(new RadDataTable("qryReportUnregisteredVersion", "CategoryID:Int32,CategoryName:String,Name:String,Summary:String,RuleID:String,Title:String,IsScriptAvailable:String,ConnectionString:String,SortOrder:Int16,ExcludedTablesList:String,CountOfProblem:Int32")) { }
	}
}
