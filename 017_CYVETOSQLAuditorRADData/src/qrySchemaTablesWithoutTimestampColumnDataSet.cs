/*
 * One-table result set qrySchemaTablesWithoutTimestampColumn, holding just a TableName string per
 * row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaTablesWithoutTimestampColumnDataSet : RadDataSet
	{
		public qrySchemaTablesWithoutTimestampColumnDataSet() : base(new RadDataTable("qrySchemaTablesWithoutTimestampColumn", "TableName:String")) { }
	}
}
