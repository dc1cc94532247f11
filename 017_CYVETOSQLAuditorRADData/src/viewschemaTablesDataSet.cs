/*
 * Wraps one RadDataTable, viewschemaTables; ID, DataSpaceUsed and Rows are Int32, and CreateDate
 * is DateTime.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaTablesDataSet : RadDataSet
	{
		public viewschemaTablesDataSet() : base(new RadDataTable("viewschemaTables", "Owner:String,Name:String,ID:Int32,CreateDate:DateTime,DataSpaceUsed:Int32,Rows:Int32,SQLScript:String")) { }
	}
}
