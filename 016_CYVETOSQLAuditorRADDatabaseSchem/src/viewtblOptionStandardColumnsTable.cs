/*
 * Maps the viewtblOptionStandardColumns table to enum members tagged with column name and DbType.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblOptionStandardColumns")]
    public enum viewtblOptionStandardColumnsTable
    {
        /// <summary>
        /// ColumnID is the only non-Boolean column marked AllowDBNull=false; AllowNulls and
        /// WithCheck carry the same setting.
        /// </summary>
        [DatabaseColumn("ColumnID", DbType.Int32, AllowDBNull=false)]
        ColumnID,
        [DatabaseColumn("ColumnName", DbType.String)]
        ColumnName,
        [DatabaseColumn("Datatype", DbType.String)]
        Datatype,
        [DatabaseColumn("DefaultValue", DbType.String)]
        DefaultValue,
        [DatabaseColumn("AllowNulls", DbType.Boolean, AllowDBNull=false)]
        AllowNulls,
        [DatabaseColumn("Description", DbType.String)]
        Description,
        [DatabaseColumn("WithCheck", DbType.Boolean, AllowDBNull=false)]
        WithCheck,
        /// <summary>
        /// DataLength is Int32 here, while the same-named column in viewtblOptionsDataTypeTable is
        /// Int16.
        /// </summary>
        [DatabaseColumn("DataLength", DbType.Int32)]
        DataLength       
    }
}
