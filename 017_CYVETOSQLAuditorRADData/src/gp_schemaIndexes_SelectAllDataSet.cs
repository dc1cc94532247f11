/*
 * Holds one 19-column table of seven String, three Int32 and nine Boolean columns; Order is one of
 * the Boolean flags, while ColumnOrder is Int32.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaIndexes_SelectAllDataSet : RadDataSet
	{
		public gp_schemaIndexes_SelectAllDataSet() : base(new RadDataTable("gp_schemaIndexes_SelectAll", "ObjectType:String,ObjectOwner:String,ObjectName:String,Name:String,ColumnName:String,Size:Int32,FillFactor:Int32,IsOnComputed:Boolean,NoRecompute:Boolean,Clustered:Boolean,PrimaryKey:Boolean,UniqueIndex:Boolean,UniqueConstraint:Boolean,Pad:Boolean,Ignoredup:Boolean,Order:Boolean,ColumnOrder:Int32,FileGroup:String,SQLScript:String")) { }
	}
}
