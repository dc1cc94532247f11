/*
 * One-table result set qryIndexFileGroup, giving each FileGroup name with an Int32 FileGroupCount.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryIndexFileGroupDataSet : RadDataSet
	{
		public qryIndexFileGroupDataSet() : base(new RadDataTable("qryIndexFileGroup", "FileGroup:String,FileGroupCount:Int32")) { }
	}
}
