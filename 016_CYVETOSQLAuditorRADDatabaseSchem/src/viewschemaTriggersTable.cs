/*
 * Maps the viewschemaTriggers table to enum members, each tagged with its column name and DbType
 * through DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewschemaTriggers")]
    public enum viewschemaTriggersTable
    {
        /// <summary>
        /// Column names come from the attribute strings, not the member names, so renaming a member
        /// alone leaves the mapped column unchanged.
        /// </summary>
        [DatabaseColumn("TriggerOwner", DbType.String)]
        TriggerOwner,
        [DatabaseColumn("TriggerName", DbType.String)]
        TriggerName,
        [DatabaseColumn("TriggerFor", DbType.String)]
        TriggerFor,
        [DatabaseColumn("TriggerForOwner", DbType.String)]
        TriggerForOwner,
        [DatabaseColumn("TriggerForName", DbType.String)]
        TriggerForName,
        [DatabaseColumn("CreateDate", DbType.DateTime)]
        CreateDate,
        /// <summary>
        /// Insert, Update and Delete are the only Boolean columns here and the only ones marked
        /// AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("Insert", DbType.Boolean, AllowDBNull=false)]
        Insert,
        [DatabaseColumn("Update", DbType.Boolean, AllowDBNull=false)]
        Update,
        [DatabaseColumn("Delete", DbType.Boolean, AllowDBNull=false)]
        Delete,
        [DatabaseColumn("Type", DbType.String)]
        Type,
        [DatabaseColumn("SQLScript", DbType.String)]
        SQLScript       
    }
}
