/*
 * Holds one six-column QrySchemaColumnPossibleKey table; Key is its only Boolean column, and no
 * primary key is set.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class QrySchemaColumnPossibleKeyDataSet : RadDataSet
	{
		public QrySchemaColumnPossibleKeyDataSet() : base(new RadDataTable("QrySchemaColumnPossibleKey", "ReferencedTableColumnDatatype:String,ColumnName:String,Key:Boolean,ObjectOwner:String,TableName:String,Datatype:String")) { }
	}
}
