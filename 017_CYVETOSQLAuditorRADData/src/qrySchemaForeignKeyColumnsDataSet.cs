/*
 * One-table result set qrySchemaForeignKeyColumns, giving each key's column and datatype beside
 * the referenced key, table, column and column datatype.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaForeignKeyColumnsDataSet : RadDataSet
	{
		public qrySchemaForeignKeyColumnsDataSet() : base(new RadDataTable("qrySchemaForeignKeyColumns", "Name:String,KeyColumn:String,Datatype:String,ReferencedKey:String,ReferencedTableName:String,ReferencedColumn:String,TableColumnDatatype:String")) { }
	}
}
