/*
 * Same two Int32 columns as schemaVersionDataSet, but the table is named schemaVersionTemp.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaVersionTempDataSet : RadDataSet
	{
		public schemaVersionTempDataSet() : base(new RadDataTable("schemaVersionTemp", "id:Int32,schema_ver:Int32")) { }
	}
}
