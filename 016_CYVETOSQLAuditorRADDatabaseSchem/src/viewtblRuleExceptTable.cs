/*
 * Maps the viewtblRuleExcept table to string ExceptID and RuleID columns and an Int32 ObjectID,
 * which has the same name and type as in viewtblReportTable.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblRuleExcept")]
    public enum viewtblRuleExceptTable
    {
        [DatabaseColumn("ExceptID", DbType.String)]
        ExceptID,
        [DatabaseColumn("RuleID", DbType.String)]
        RuleID,
        [DatabaseColumn("ObjectID", DbType.Int32)]
        ObjectID       
    }
}
