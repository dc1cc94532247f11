/*
 * Holds one seven-column table in which DataSpaceUsed and Rows are Int32 columns alongside ID,
 * with a DateTime CreateDate.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaTables_SelectAllDataSet : RadDataSet
	{
		public gp_schemaTables_SelectAllDataSet() : base(new RadDataTable("gp_schemaTables_SelectAll", "Owner:String,Name:String,ID:Int32,CreateDate:DateTime,DataSpaceUsed:Int32,Rows:Int32,SQLScript:String")) { }
	}
}
