/*
 * One-table result set qrySchemaIndexesUniqueColumns, holding TableColumnDatatype, ColumnName and
 * Datatype strings per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaIndexesUniqueColumnsDataSet : RadDataSet
	{
		public qrySchemaIndexesUniqueColumnsDataSet() : base(new RadDataTable("qrySchemaIndexesUniqueColumns", "TableColumnDatatype:String,ColumnName:String,Datatype:String")) { }
	}
}
