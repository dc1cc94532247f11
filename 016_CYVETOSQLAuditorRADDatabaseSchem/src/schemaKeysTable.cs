/*
 * Describes the viewschemaKeys view. Each member names the owning object and key, then the key
 * column and the table, column and key it references, then Int32 ordering and fill values, Boolean
 * flags and an ID. Strings are capped at 255.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaKeys")]
	public enum schemaKeysTable
	{
        		[DatabaseColumn("ObjectOwner", DbType.String, Length = 255)]
		ObjectOwner,
        		[DatabaseColumn("ObjectName", DbType.String, Length = 255)]
		ObjectName,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		/// <summary>
        		/// KeyColumn pairs with ReferencedColumn, and the owner and name of the referenced
        		/// table follow it.
        		/// </summary>
        		[DatabaseColumn("KeyColumn", DbType.String, Length = 255)]
		KeyColumn,
        		[DatabaseColumn("ReferencedTableOwner", DbType.String, Length = 255)]
		ReferencedTableOwner,
        		[DatabaseColumn("ReferencedTableName", DbType.String, Length = 255)]
		ReferencedTableName,
        		[DatabaseColumn("ReferencedColumn", DbType.String, Length = 255)]
		ReferencedColumn,
        		[DatabaseColumn("ReferencedKey", DbType.String, Length = 255)]
		ReferencedKey,
        		/// <summary>
        		/// Order is an Int32 here, unlike the Boolean Order column in schemaIndexesTable.
        		/// </summary>
        		[DatabaseColumn("Order", DbType.Int32)]
		Order,
        		[DatabaseColumn("FillFactor", DbType.Int32)]
		FillFactor,
        		/// <summary>
        		/// Each of the five Boolean columns from Checked through IsDeleteCascade declares
        		/// Length = 2 and AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("Checked", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Checked,
        		[DatabaseColumn("Clustered", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Clustered,
        		[DatabaseColumn("ExcludeReplication", DbType.Boolean, Length = 2, AllowDBNull = false)]
		ExcludeReplication,
        		[DatabaseColumn("IsUpdateCascade", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsUpdateCascade,
        		[DatabaseColumn("IsDeleteCascade", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsDeleteCascade,
        		/// <summary>
        		/// ID is the sixteenth member, so its underlying enum value is 15.
        		/// </summary>
        		[DatabaseColumn("ID", DbType.Int32)]
		ID
	}
}
