/*
 * Wraps one RadDataTable, viewschemaUserDefinedFunctions, with the same Name:Type column list as
 * schemaUserDefinedFunctionsDataSet; only the table name differs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaUserDefinedFunctionsDataSet : RadDataSet
	{
		public viewschemaUserDefinedFunctionsDataSet() : base(new RadDataTable("viewschemaUserDefinedFunctions", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,IsDeterministic:Boolean,IsSchemaBound:Boolean,Type:String,SQLScript:String")) { }
	}
}
