/*
 * Has the same two Int32 columns, id and schema_ver, as the schema version data set.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaVersionTemp_SelectAllDataSet : RadDataSet
	{
		public gp_schemaVersionTemp_SelectAllDataSet() : base(new RadDataTable("gp_schemaVersionTemp_SelectAll", "id:Int32,schema_ver:Int32")) { }
	}
}
