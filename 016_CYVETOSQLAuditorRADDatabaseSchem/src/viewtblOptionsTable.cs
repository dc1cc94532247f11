/*
 * Maps the viewtblOptions table to two string columns, OptionID and OptionValue, and neither sets
 * AllowDBNull.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblOptions")]
    public enum viewtblOptionsTable
    {
        [DatabaseColumn("OptionID", DbType.String)]
        OptionID,
        [DatabaseColumn("OptionValue", DbType.String)]
        OptionValue       
    }
}
