/*
 * Maps the viewschemaUserDataTypes table to enum members, each carrying its column name and DbType
 * via DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaUserDataTypes")]
    public enum viewschemaUserDataTypesTable
    {
        [DatabaseColumn("Owner", DbType.String)]
        Owner,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        /// <summary>
        /// The two Boolean columns, AllowNulls and AllowIdentity, are the only ones set to
        /// AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("AllowNulls", DbType.Boolean, AllowDBNull=false)]
        AllowNulls,
        [DatabaseColumn("AllowIdentity", DbType.Boolean, AllowDBNull=false)]
        AllowIdentity,
        [DatabaseColumn("BaseType", DbType.String)]
        BaseType,
        /// <summary>
        /// Length, NumericPrecision and NumericScale are all declared as DbType.Int32.
        /// </summary>
        [DatabaseColumn("Length", DbType.Int32)]
        Length,
        [DatabaseColumn("NumericPrecision", DbType.Int32)]
        NumericPrecision,
        [DatabaseColumn("NumericScale", DbType.Int32)]
        NumericScale,
        /// <summary>
        /// Rule and Default are each followed by a matching owner column, and all four are strings.
        /// </summary>
        [DatabaseColumn("Rule", DbType.String)]
        Rule,
        [DatabaseColumn("RuleOwner", DbType.String)]
        RuleOwner,
        [DatabaseColumn("Default", DbType.String)]
        Default,
        [DatabaseColumn("DefaultOwner", DbType.String)]
        DefaultOwner,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript       
    }
}
