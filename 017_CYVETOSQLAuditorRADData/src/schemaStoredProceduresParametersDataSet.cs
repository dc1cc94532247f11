/*
 * One-table result set schemaStoredProceduresParameters, whose Int32 ID and Order sit beside
 * parameter name, type, length and an OutputParameter flag.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaStoredProceduresParametersDataSet : RadDataSet
	{
		public schemaStoredProceduresParametersDataSet() : base(new RadDataTable("schemaStoredProceduresParameters", "ID:Int32,Order:Int32,ParameterName:String,ParameterType:String,ParameterLength:Int32,OutputParameter:Boolean")) { }
	}
}
