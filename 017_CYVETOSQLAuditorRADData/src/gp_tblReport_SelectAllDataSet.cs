/*
 * Holds one eight-column table: Int32 ReportItemID, ObjectID and CategoryID, and five String
 * columns, among them RuleID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblReport_SelectAllDataSet : RadDataSet
	{
		public gp_tblReport_SelectAllDataSet() : base(new RadDataTable("gp_tblReport_SelectAll", "ReportItemID:Int32,ObjectID:Int32,Name:String,CategoryID:Int32,Summary:String,RuleID:String,ParentName:String,ObjectName:String")) { }
	}
}
