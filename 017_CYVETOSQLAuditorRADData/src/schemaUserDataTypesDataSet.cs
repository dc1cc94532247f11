/*
 * Wraps one RadDataTable, schemaUserDataTypes, described by comma-separated Name:Type pairs;
 * Length, NumericPrecision and NumericScale are Int32, the rest String or Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaUserDataTypesDataSet : RadDataSet
	{
		public schemaUserDataTypesDataSet() : base(new RadDataTable("schemaUserDataTypes", "Owner:String,Name:String,AllowNulls:Boolean,AllowIdentity:Boolean,BaseType:String,Length:Int32,NumericPrecision:Int32,NumericScale:Int32,Rule:String,RuleOwner:String,Default:String,DefaultOwner:String,SQLScript:String")) { }
	}
}
