/*
 * Holds one six-column table: Int32 ID, Order and ParameterLength, a String name and type, and a
 * Boolean OutputParameter flag.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaStoredProceduresParameters_SelectAllDataSet : RadDataSet
	{
		public gp_schemaStoredProceduresParameters_SelectAllDataSet() : base(new RadDataTable("gp_schemaStoredProceduresParameters_SelectAll", "ID:Int32,Order:Int32,ParameterName:String,ParameterType:String,ParameterLength:Int32,OutputParameter:Boolean")) { }
	}
}
