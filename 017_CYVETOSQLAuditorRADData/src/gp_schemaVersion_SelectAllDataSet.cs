/*
 * Holds one table of two Int32 columns, id and schema_ver, with no primary key.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaVersion_SelectAllDataSet : RadDataSet
	{
		public gp_schemaVersion_SelectAllDataSet() : base(new RadDataTable("gp_schemaVersion_SelectAll", "id:Int32,schema_ver:Int32")) { }
	}
}
