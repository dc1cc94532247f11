/*
 * One-table result set qryScriptRuleTableMissingStandardColumns, holding full column definitions.
 * Unlike the relation column lists, Key, Default_Object, Identity and Is_RowGUID are Int32 here
 * rather than Boolean, and Order comes last.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleTableMissingStandardColumnsDataSet : RadDataSet
	{
		public qryScriptRuleTableMissingStandardColumnsDataSet() : base(new RadDataTable("qryScriptRuleTableMissingStandardColumns", "ObjectOwner:String,ObjectName:String,ObjectType:String,Name:String,Key:Int32,Datatype:String,Length:Int32,Precision:Int32,Scale:Int32,Allow_Nulls:Boolean,Default_Value:String,Default_Object:Int32,Default_Owner:String,Rule:String,Rule_Owner:String,Identity:Int32,Identity_Seed:Int32,Identity_Increment:Int32,Is_RowGUID:Int32,Formula:String,Collation:String,Description:String,Order:Int32")) { }
	}
}
