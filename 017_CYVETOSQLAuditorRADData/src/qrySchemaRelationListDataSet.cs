/*
 * One-table result set qrySchemaRelationList, with the relation's owner, name and table, the
 * referenced key and table, FillFactor, five Boolean relation flags and an Int32 ID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaRelationListDataSet : RadDataSet
	{
		public qrySchemaRelationListDataSet() : base(new RadDataTable("qrySchemaRelationList", "ObjectOwner:String,Name:String,ObjectName:String,ReferencedKey:String,ReferencedTableOwner:String,ReferencedTableName:String,FillFactor:Int32,Checked:Boolean,Clustered:Boolean,ExcludeReplication:Boolean,IsUpdateCascade:Boolean,IsDeleteCascade:Boolean,ID:Int32")) { }
	}
}
