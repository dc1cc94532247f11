/*
 * One-table result set qrySchemaRelationColumnListReferencing with a 34-column spec. Relation and
 * referenced-table fields come first, followed by a full column definition: datatype, length,
 * precision, scale, nullability, default, rule, identity, rowguid, formula, collation and
 * description. The spec string is identical, character for character, to
 * qrySchemaRelationColumnListReferenced.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaRelationColumnListReferencingDataSet : RadDataSet
	{
		public qrySchemaRelationColumnListReferencingDataSet() : base(new RadDataTable("qrySchemaRelationColumnListReferencing", "RelationName:String,ReferencedTableOwner:String,ReferencedTableName:String,ReferencedColumn:String,ReferencedKey:String,Order:Int32,FillFactor:Int32,Checked:Boolean,Clustered:Boolean,ExcludeReplication:Boolean,IsUpdateCascade:Boolean,IsDeleteCascade:Boolean,ObjectOwner:String,ObjectName:String,Name:String,ObjectType:String,Key:Boolean,Datatype:String,Length:Int32,Precision:Int32,Scale:Int32,Allow_Nulls:Boolean,Default_Object:Boolean,Default_Value:String,Default_Owner:String,Rule:String,Rule_Owner:String,Identity:Boolean,Identity_Seed:Int32,Identity_Increment:Int32,Is_RowGUID:Boolean,Formula:String,Collation:String,Description:String")) { }
	}
}
