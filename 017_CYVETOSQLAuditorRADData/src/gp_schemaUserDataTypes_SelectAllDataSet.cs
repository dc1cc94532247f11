/*
 * Holds one 13-column table: String names, BaseType, Rule and Default with their owners plus
 * SQLScript, Int32 length, precision and scale, and Boolean AllowNulls and AllowIdentity.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaUserDataTypes_SelectAllDataSet : RadDataSet
	{
		public gp_schemaUserDataTypes_SelectAllDataSet() : base(new RadDataTable("gp_schemaUserDataTypes_SelectAll", "Owner:String,Name:String,AllowNulls:Boolean,AllowIdentity:Boolean,BaseType:String,Length:Int32,NumericPrecision:Int32,NumericScale:Int32,Rule:String,RuleOwner:String,Default:String,DefaultOwner:String,SQLScript:String")) { }
	}
}
