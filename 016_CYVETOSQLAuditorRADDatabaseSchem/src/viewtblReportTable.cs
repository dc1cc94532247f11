/*
 * Maps the viewtblReport table to enum members, each tagged with its column name and DbType
 * through DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblReport")]
    public enum viewtblReportTable
    {
        /// <summary>
        /// ReportItemID is the only column marked AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("ReportItemID", DbType.Int32, AllowDBNull=false)]
        ReportItemID,
        [DatabaseColumn("ObjectID", DbType.Int32)]
        ObjectID,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        [DatabaseColumn("CategoryID", DbType.Int32)]
        CategoryID,
        [DatabaseColumn("Summary", DbType.String)]
        Summary,
        /// <summary>
        /// RuleID is a string column, like the RuleID columns in viewtblRuleTable and
        /// viewtblRuleExceptTable.
        /// </summary>
        [DatabaseColumn("RuleID", DbType.String)]
        RuleID,
        [DatabaseColumn("ParentName", DbType.String)]
        ParentName,
        [DatabaseColumn("ObjectName", DbType.String)]
        ObjectName       
    }
}
