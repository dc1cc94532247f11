/*
 * One-table result set qrySchemaColumnsForeignKeyCandidates, with table, column and datatype
 * strings. The lowercase enabled column is Int16, while Key is Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaColumnsForeignKeyCandidatesDataSet : RadDataSet
	{
		public qrySchemaColumnsForeignKeyCandidatesDataSet() : base(new RadDataTable("qrySchemaColumnsForeignKeyCandidates", "enabled:Int16,ForeignKeyTable:String,ForeignKeyColumn:String,ForeignKeyDatatype:String,ReferencedTableColumnDatatype:String,ObjectOwner:String,TableIndexCount:Int32,Key:Boolean")) { }
	}
}
