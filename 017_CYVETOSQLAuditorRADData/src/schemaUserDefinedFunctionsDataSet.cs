/*
 * Wraps one RadDataTable, schemaUserDefinedFunctions, described by comma-separated Name:Type
 * pairs, with an Int32 ID first and SQLScript text last.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaUserDefinedFunctionsDataSet : RadDataSet
	{
		public schemaUserDefinedFunctionsDataSet() : base(new RadDataTable("schemaUserDefinedFunctions", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,IsDeterministic:Boolean,IsSchemaBound:Boolean,Type:String,SQLScript:String")) { }
	}
}
