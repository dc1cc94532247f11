/*
 * Maps the viewschemaViews table to enum members tagged with column name and DbType through
 * DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaViews")]
    public enum viewschemaViewsTable
    {
        [DatabaseColumn("Owner", DbType.String)]
        Owner,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        [DatabaseColumn("CreateDate", DbType.DateTime)]
        CreateDate,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript,
        /// <summary>
        /// Verified is the only Boolean column and the only one marked AllowDBNull=false;
        /// ViewProblem after it is a string.
        /// </summary>
        [DatabaseColumn("Verified", DbType.Boolean, AllowDBNull=false)]
        Verified,
        [DatabaseColumn("ViewProblem", DbType.String)]
        ViewProblem       
    }
}
