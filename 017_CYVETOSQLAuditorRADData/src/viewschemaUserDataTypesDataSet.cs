/*
 * Wraps one RadDataTable, viewschemaUserDataTypes, with the same Name:Type column list as
 * schemaUserDataTypesDataSet; only the table name differs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaUserDataTypesDataSet : RadDataSet
	{
		public viewschemaUserDataTypesDataSet() : base(new RadDataTable("viewschemaUserDataTypes", "Owner:String,Name:String,AllowNulls:Boolean,AllowIdentity:Boolean,BaseType:String,Length:Int32,NumericPrecision:Int32,NumericScale:Int32,Rule:String,RuleOwner:String,Default:String,DefaultOwner:String,SQLScript:String")) { }
	}
}
