/*
 * Maps the viewtblOptionsDataType table to enum members tagged with column name and DbType.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblOptionsDataType")]
    public enum viewtblOptionsDataTypeTable
    {
        /// <summary>
        /// DataTypeID and Changeable are the columns marked AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("DataTypeID", DbType.Int32, AllowDBNull=false)]
        DataTypeID,
        [DatabaseColumn("Name", DbType.String)]
        Name,
        /// <summary>
        /// DataLength is declared as DbType.Int16, not Int32.
        /// </summary>
        [DatabaseColumn("DataLength", DbType.Int16)]
        DataLength,
        [DatabaseColumn("Changeable", DbType.Boolean, AllowDBNull=false)]
        Changeable       
    }
}
