/*
 * Maps the viewschemaStoredProceduresParameters table to enum members, each tagged with its column
 * name and DbType, so callers can name a column by member instead of by string.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaStoredProceduresParameters")]
    public enum viewschemaStoredProceduresParametersTable
    {
        [DatabaseColumn("ID", DbType.Int32)]
        ID,
        [DatabaseColumn("Order", DbType.Int32)]
        Order,
        [DatabaseColumn("ParameterName", DbType.String)]
        ParameterName,
        [DatabaseColumn("ParameterType", DbType.String)]
        ParameterType,
        [DatabaseColumn("ParameterLength", DbType.Int32)]
        ParameterLength,
        /// <summary>
        /// This is the only column here with AllowDBNull set to false.
        /// </summary>
        [DatabaseColumn("OutputParameter", DbType.Boolean, AllowDBNull=false)]
        OutputParameter       
    }
}
