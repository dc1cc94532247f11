/*
 * Maps the viewschemaUserDefinedFunctions table to enum members tagged with column name and DbType
 * through DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaUserDefinedFunctions")]
    public enum viewschemaUserDefinedFunctionsTable
    {
        /// <summary>
        /// Member values follow declaration order, so ID is 0 and SQLScript is 8.
        /// </summary>
        [DatabaseColumn("ID", DbType.Int32)]
        ID,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        [DatabaseColumn("Owner", DbType.String)]
        Owner,
        [DatabaseColumn("CreateDate", DbType.DateTime)]
        CreateDate,
        /// <summary>
        /// Encrypted, IsDeterministic and IsSchemaBound are the Boolean columns, each marked
        /// AllowDBNull=false; no other column sets that property.
        /// </summary>
        [DatabaseColumn("Encrypted", DbType.Boolean, AllowDBNull=false)]
        Encrypted,
        [DatabaseColumn("IsDeterministic", DbType.Boolean, AllowDBNull=false)]
        IsDeterministic,
        [DatabaseColumn("IsSchemaBound", DbType.Boolean, AllowDBNull=false)]
        IsSchemaBound,
        [DatabaseColumn("Type", DbType.String)]
        Type,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript       
    }
}
