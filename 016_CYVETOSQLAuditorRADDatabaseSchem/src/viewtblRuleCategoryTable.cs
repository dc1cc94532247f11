/*
 * Maps the viewtblRuleCategory table to an Int32 CategoryID and a string CategoryName, and neither
 * sets AllowDBNull.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblRuleCategory")]
    public enum viewtblRuleCategoryTable
    {
        [DatabaseColumn("CategoryID", DbType.Int32)]
        CategoryID,
        [DatabaseColumn("CategoryName", DbType.String)]
        CategoryName       
    }
}
