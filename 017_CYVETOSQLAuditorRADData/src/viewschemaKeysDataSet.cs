/*
 * Wraps one RadDataTable, viewschemaKeys, pairing each KeyColumn with ReferencedTableOwner,
 * ReferencedTableName and ReferencedColumn; Order, FillFactor and ID are Int32, the cascade and
 * other flags Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaKeysDataSet : RadDataSet
	{
		public viewschemaKeysDataSet() : base(new RadDataTable("viewschemaKeys", "ObjectOwner:String,ObjectName:String,Name:String,KeyColumn:String,ReferencedTableOwner:String,ReferencedTableName:String,ReferencedColumn:String,ReferencedKey:String,Order:Int32,FillFactor:Int32,Checked:Boolean,Clustered:Boolean,ExcludeReplication:Boolean,IsUpdateCascade:Boolean,IsDeleteCascade:Boolean,ID:Int32")) { }
	}
}
