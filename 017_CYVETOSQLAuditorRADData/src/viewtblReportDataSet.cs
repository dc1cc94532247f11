/*
 * Same eight columns as tblReportDataSet in a plain RadDataTable, so its rows have no typed
 * properties.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblReportDataSet : RadDataSet
	{
		public viewtblReportDataSet() : base(new RadDataTable("viewtblReport", "ReportItemID:Int32,ObjectID:Int32,Name:String,CategoryID:Int32,Summary:String,RuleID:String,ParentName:String,ObjectName:String")) { }
	}
}
