/*
 * Maps the viewtblReservedWordSource table to an Int32 KeywordSourceID, marked AllowDBNull=false,
 * and a string KeywordSourceDesc.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblReservedWordSource")]
    public enum viewtblReservedWordSourceTable
    {
        [DatabaseColumn("KeywordSourceID", DbType.Int32, AllowDBNull=false)]
        KeywordSourceID,
        [DatabaseColumn("KeywordSourceDesc", DbType.String)]
        KeywordSourceDesc       
    }
}
