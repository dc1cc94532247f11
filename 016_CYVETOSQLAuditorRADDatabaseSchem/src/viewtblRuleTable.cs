/*
 * Maps the viewtblRule table to enum members, each tagged with its column name and DbType through
 * DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblRule")]
    public enum viewtblRuleTable
    {
        /// <summary>
        /// Member values follow declaration order, so RuleID is 0 and IsEnabled is 10.
        /// </summary>
        [DatabaseColumn("RuleID", DbType.String)]
        RuleID,
        /// <summary>
        /// SortOrder is declared as DbType.Int16, while CategoryID below is Int32.
        /// </summary>
        [DatabaseColumn("SortOrder", DbType.Int16)]
        SortOrder,
        [DatabaseColumn("Title", DbType.String)]
        Title,
        [DatabaseColumn("Description", DbType.String)]
        Description,
        [DatabaseColumn("ReasonURL", DbType.String)]
        ReasonURL,
        [DatabaseColumn("CategoryID", DbType.Int32)]
        CategoryID,
        [DatabaseColumn("WizardDescription", DbType.String)]
        WizardDescription,
        [DatabaseColumn("ScriptActionDescription", DbType.String)]
        ScriptActionDescription,
        /// <summary>
        /// HasToBeProcessed, IsProcessed and IsEnabled are the Boolean columns and the only ones
        /// marked AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("HasToBeProcessed", DbType.Boolean, AllowDBNull=false)]
        HasToBeProcessed,
        [DatabaseColumn("IsProcessed", DbType.Boolean, AllowDBNull=false)]
        IsProcessed,
        [DatabaseColumn("IsEnabled", DbType.Boolean, AllowDBNull=false)]
        IsEnabled       
    }
}
