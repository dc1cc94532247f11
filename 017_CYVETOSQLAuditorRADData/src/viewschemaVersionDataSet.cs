/*
 * Same two Int32 columns, id and schema_ver, in a table named viewschemaVersion.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaVersionDataSet : RadDataSet
	{
		public viewschemaVersionDataSet() : base(new RadDataTable("viewschemaVersion", "id:Int32,schema_ver:Int32")) { }
	}
}
