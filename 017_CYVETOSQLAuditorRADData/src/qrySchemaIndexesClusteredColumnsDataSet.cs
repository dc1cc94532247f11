/*
 * One-table result set qrySchemaIndexesClusteredColumns, with object and column name strings and a
 * Boolean Clustered flag.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaIndexesClusteredColumnsDataSet : RadDataSet
	{
		public qrySchemaIndexesClusteredColumnsDataSet() : base(new RadDataTable("qrySchemaIndexesClusteredColumns", "ObjectName:String,ColumnName:String,Clustered:Boolean")) { }
	}
}
