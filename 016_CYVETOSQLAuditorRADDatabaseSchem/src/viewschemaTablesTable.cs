/*
 * Maps the viewschemaTables table to enum members tagged with column name and DbType; the members
 * take implicit values in declaration order.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaTables")]
    public enum viewschemaTablesTable
    {
        [DatabaseColumn("Owner", DbType.String)]
        Owner,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        /// <summary>
        /// ID is third, not first, so its implicit value is 2, unlike the enums where ID leads at
        /// 0.
        /// </summary>
        [DatabaseColumn("ID", DbType.Int32)]
        ID,
        [DatabaseColumn("CreateDate", DbType.DateTime)]
        CreateDate,
        [DatabaseColumn("DataSpaceUsed", DbType.Int32)]
        DataSpaceUsed,
        [DatabaseColumn("Rows", DbType.Int32)]
        Rows,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript       
    }
}
