/*
 * Maps the viewschemaVersion table to two Int32 columns, id and schema_ver, which are lowercase in
 * both the member and the attribute.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaVersion")]
    public enum viewschemaVersionTable
    {
        [DatabaseColumn("id", DbType.Int32)]
        id,
        [DatabaseColumn("schema_ver", DbType.Int32)]
        schema_ver       
    }
}
