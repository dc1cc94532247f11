/*
 * Describes the viewschemaStoredProceduresParameters view. An Int32 ID and Order come first, then
 * the parameter's name, type and length, then an output flag.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaStoredProceduresParameters")]
	public enum schemaStoredProceduresParametersTable
	{
        		[DatabaseColumn("ID", DbType.Int32)]
		ID,
        		[DatabaseColumn("Order", DbType.Int32)]
		Order,
        		[DatabaseColumn("ParameterName", DbType.String, Length = 255)]
		ParameterName,
        		[DatabaseColumn("ParameterType", DbType.String, Length = 255)]
		ParameterType,
        		[DatabaseColumn("ParameterLength", DbType.Int32)]
		ParameterLength,
        		/// <summary>
        		/// OutputParameter is the only Boolean here and the only member marked AllowDBNull
        		/// = false.
        		/// </summary>
        		[DatabaseColumn("OutputParameter", DbType.Boolean, Length = 2, AllowDBNull = false)]
		OutputParameter
	}
}
