/*
 * Maps the viewtblOptionStandardDescriptions table to three columns: an Int32 ID marked
 * AllowDBNull=false, then StandardName and Description as strings.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblOptionStandardDescriptions")]
    public enum viewtblOptionStandardDescriptionsTable
    {
        [DatabaseColumn("ID", DbType.Int32, AllowDBNull=false)]
        ID,
        [DatabaseColumn("StandardName", DbType.String)]
        StandardName,
        [DatabaseColumn("Description", DbType.String)]
        Description       
    }
}
