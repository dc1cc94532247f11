/*
 * Maps the viewschemaVersionTemp table with the same two Int32 columns, id and schema_ver, as
 * viewschemaVersionTable.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaVersionTemp")]
    public enum viewschemaVersionTempTable
    {
        [DatabaseColumn("id", DbType.Int32)]
        id,
        [DatabaseColumn("schema_ver", DbType.Int32)]
        schema_ver       
    }
}
