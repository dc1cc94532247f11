/*
 * Holds one seven-column _zsVersion table with two DateTime columns, DateCreated and DateUpdated,
 * and an Int32 RequiredChangeID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class _zsVersionDataSet : RadDataSet
	{
		public _zsVersionDataSet() : base(new RadDataTable("_zsVersion", "DateCreated:DateTime,Version:String,Developer:String,RequiredChangeID:Int32,Note:String,DateUpdated:DateTime,EmpUpdated:String")) { }
	}
}
