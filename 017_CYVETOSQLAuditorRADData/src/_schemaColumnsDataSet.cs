/*
 * Holds one _schemaColumns table of 28 typed columns; UniquePercentage is the only Int16 column,
 * and no primary key is set.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class _schemaColumnsDataSet : RadDataSet
	{
		/// <summary>
		/// Columns are created in the listed order, and repeating a name in this list makes
		/// Columns.Add throw.
		/// </summary>
		public _schemaColumnsDataSet() : base(new RadDataTable("_schemaColumns", "ObjectOwner:String,ObjectName:String,Name:String,ObjectType:String,Key:Boolean,Datatype:String,Length:Int32,Precision:Int32,Scale:Int32,Allow_Nulls:Boolean,Default_Value:String,Default_Object:Boolean,Default_Owner:String,Rule:String,Rule_Owner:String,Identity:Boolean,Identity_Seed:Int32,Identity_Increment:Int32,Is_RowGUID:Boolean,Formula:String,Collation:String,Description:String,Order:Int32,RecCount:Int32,UniqueCount:Int32,UniquePercentage:Int16,IsClusteredIndexCandidate:Boolean,EmptyNotNULLStringCount:Int32")) { }
	}
}
