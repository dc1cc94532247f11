/*
 * One-table result set qryReportRegisteredVersion, carrying category, rule, script and problem
 * details per row, including an Int16 SortOrder and an Int32 CountOfProblem.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryReportRegisteredVersionDataSet : RadDataSet
	{
		public qryReportRegisteredVersionDataSet() : base(new RadDataTable("qryReportRegisteredVersion", "CategoryID:Int32,CategoryName:String,Name:String,Summary:String,RuleID:String,Title:String,IsScriptAvailable:String,ConnectionString:String,SortOrder:Int16,ExcludedTablesList:String,CountOfProblem:Int32")) { }
	}
}
