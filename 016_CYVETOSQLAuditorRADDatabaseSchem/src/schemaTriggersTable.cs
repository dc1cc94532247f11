/*
 * Describes the viewschemaTriggers view. It maps the trigger's owner and name, the object it is
 * for, its creation date, three Boolean event flags, a type string and the script.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaTriggers")]
	public enum schemaTriggersTable
	{
        		[DatabaseColumn("TriggerOwner", DbType.String, Length = 255)]
		TriggerOwner,
        		[DatabaseColumn("TriggerName", DbType.String, Length = 255)]
		TriggerName,
        		/// <summary>
        		/// TriggerFor is a single 255-length string, and the owner and name of the same
        		/// object are also given separately in the next two columns.
        		/// </summary>
        		[DatabaseColumn("TriggerFor", DbType.String, Length = 255)]
		TriggerFor,
        		[DatabaseColumn("TriggerForOwner", DbType.String, Length = 255)]
		TriggerForOwner,
        		[DatabaseColumn("TriggerForName", DbType.String, Length = 255)]
		TriggerForName,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		/// <summary>
        		/// Insert, Update and Delete are Booleans, each declaring Length = 2 and
        		/// AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("Insert", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Insert,
        		[DatabaseColumn("Update", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Update,
        		[DatabaseColumn("Delete", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Delete,
        		/// <summary>
        		/// Type is a 255-length string, not a number.
        		/// </summary>
        		[DatabaseColumn("Type", DbType.String, Length = 255)]
		Type,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
