/*
 * Maps the viewschemaStoredProcedures table to enum members, each carrying its column name and
 * DbType through the DatabaseColumn attribute.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaStoredProcedures")]
    public enum viewschemaStoredProceduresTable
    {
        [DatabaseColumn("ID", DbType.Int32)]
        ID,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        [DatabaseColumn("Owner", DbType.String)]
        Owner,
        [DatabaseColumn("CreateDate", DbType.DateTime)]
        CreateDate,
        /// <summary>
        /// Encrypted and StartUp are the Boolean columns, and both are marked AllowDBNull=false;
        /// the rest leave that property unset.
        /// </summary>
        [DatabaseColumn("Encrypted", DbType.Boolean, AllowDBNull=false)]
        Encrypted,
        [DatabaseColumn("StartUp", DbType.Boolean, AllowDBNull=false)]
        StartUp,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript       
    }
}
