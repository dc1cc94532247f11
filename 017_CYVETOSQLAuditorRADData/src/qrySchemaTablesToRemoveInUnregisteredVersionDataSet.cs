/*
 * One-table result set qrySchemaTablesToRemoveInUnregisteredVersion, pairing an Int32 ID with a
 * Name string per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaTablesToRemoveInUnregisteredVersionDataSet : RadDataSet
	{
		public qrySchemaTablesToRemoveInUnregisteredVersionDataSet() : base(new RadDataTable("qrySchemaTablesToRemoveInUnregisteredVersion", "ID:Int32,Name:String")) { }
	}
}
