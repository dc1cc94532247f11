/*
 * Wraps one RadDataTable, viewschemaStoredProceduresParameters; ID, Order and ParameterLength are
 * Int32, OutputParameter is Boolean, the name and type String.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaStoredProceduresParametersDataSet : RadDataSet
	{
		public viewschemaStoredProceduresParametersDataSet() : base(new RadDataTable("viewschemaStoredProceduresParameters", "ID:Int32,Order:Int32,ParameterName:String,ParameterType:String,ParameterLength:Int32,OutputParameter:Boolean")) { }
	}
}
