/*
 * One-table result set qrySchemaTables, where HasClusteredIndex and HasPrimaryKey are strings, not
 * Booleans, beside an Int32 RecCount.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaTablesDataSet : RadDataSet
	{
		public qrySchemaTablesDataSet() : base(new RadDataTable("qrySchemaTables", "TableName:String,RecCount:Int32,HasClusteredIndex:String,HasPrimaryKey:String")) { }
	}
}
