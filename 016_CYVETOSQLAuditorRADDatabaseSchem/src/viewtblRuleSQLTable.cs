/*
 * Maps the viewtblRuleSQL table to three string columns, RuleSQLID, ServerVersion and
 * SQLStatement, none of which sets AllowDBNull.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblRuleSQL")]
    public enum viewtblRuleSQLTable
    {
        [DatabaseColumn("RuleSQLID", DbType.String)]
        RuleSQLID,
        [DatabaseColumn("ServerVersion", DbType.String)]
        ServerVersion,
        [DatabaseColumn("SQLStatement", DbType.String)]
        SQLStatement       
    }
}
