/*
 * One-table result set qrySchemaVersion_CountOfAddedModifiedObjects, whose only column is the
 * Int32 CountOfAddedModifiedObjects.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaVersion_CountOfAddedModifiedObjectsDataSet : RadDataSet
	{
		public qrySchemaVersion_CountOfAddedModifiedObjectsDataSet() : base(new RadDataTable("qrySchemaVersion_CountOfAddedModifiedObjects", "CountOfAddedModifiedObjects:Int32")) { }
	}
}
