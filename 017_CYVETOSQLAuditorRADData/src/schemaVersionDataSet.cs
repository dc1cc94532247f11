/*
 * Wraps one RadDataTable, schemaVersion, holding two Int32 columns: id and schema_ver.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaVersionDataSet : RadDataSet
	{
		public schemaVersionDataSet() : base(new RadDataTable("schemaVersion", "id:Int32,schema_ver:Int32")) { }
	}
}
