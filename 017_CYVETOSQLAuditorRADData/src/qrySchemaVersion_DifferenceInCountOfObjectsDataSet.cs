/*
 * One-table result set qrySchemaVersion_DifferenceInCountOfObjects, whose only column is the Int32
 * DifferenceInCountOfObjects.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaVersion_DifferenceInCountOfObjectsDataSet : RadDataSet
	{
		public qrySchemaVersion_DifferenceInCountOfObjectsDataSet() : base(new RadDataTable("qrySchemaVersion_DifferenceInCountOfObjects", "DifferenceInCountOfObjects:Int32")) { }
	}
}
