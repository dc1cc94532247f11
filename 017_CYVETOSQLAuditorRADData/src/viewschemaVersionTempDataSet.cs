/*
 * Same two Int32 columns, id and schema_ver, in a table named viewschemaVersionTemp.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaVersionTempDataSet : RadDataSet
	{
		public viewschemaVersionTempDataSet() : base(new RadDataTable("viewschemaVersionTemp", "id:Int32,schema_ver:Int32")) { }
	}
}
