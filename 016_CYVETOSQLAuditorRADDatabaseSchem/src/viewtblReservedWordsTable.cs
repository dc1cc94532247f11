/*
 * Maps the viewtblReservedWords table to a string KeywordID and an Int32 KeywordSourceID, which
 * has the same name and type as the column in viewtblReservedWordSourceTable.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblReservedWords")]
    public enum viewtblReservedWordsTable
    {
        [DatabaseColumn("KeywordID", DbType.String)]
        KeywordID,
        [DatabaseColumn("KeywordSourceID", DbType.Int32)]
        KeywordSourceID       
    }
}
