/*
 * Maps the viewtblOptionNamingConventions table to enum members tagged with column name and
 * DbType; PrefixID is a string column, not an integer.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblOptionNamingConventions")]
    public enum viewtblOptionNamingConventionsTable
    {
        [DatabaseColumn("PrefixID", DbType.String)]
        PrefixID,
        [DatabaseColumn("ObjectType", DbType.String)]
        ObjectType,
        [DatabaseColumn("Description", DbType.String)]
        Description,
        [DatabaseColumn("PrefixValue", DbType.String)]
        PrefixValue,
        [DatabaseColumn("PrefixDefaultValue", DbType.String)]
        PrefixDefaultValue,
        /// <summary>
        /// OrderByIndex is the only Int32 column, and no column here sets AllowDBNull.
        /// </summary>
        [DatabaseColumn("OrderByIndex", DbType.Int32)]
        OrderByIndex       
    }
}
