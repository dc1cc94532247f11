/*
 * One-table result set qrySchemaVersion_CountOfDeletedObjects, whose only column is the Int32
 * CountOfDeletedObjects.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaVersion_CountOfDeletedObjectsDataSet : RadDataSet
	{
		public qrySchemaVersion_CountOfDeletedObjectsDataSet() : base(new RadDataTable("qrySchemaVersion_CountOfDeletedObjects", "CountOfDeletedObjects:Int32")) { }
	}
}
