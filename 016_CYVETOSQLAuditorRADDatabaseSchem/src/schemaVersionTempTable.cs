/*
 * Holds the same two Int32 members as schemaVersionTable, with the same lowercase names, but is
 * bound to viewschemaVersionTemp.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaVersionTemp")]
	public enum schemaVersionTempTable
	{
        		[DatabaseColumn("id", DbType.Int32)]
		id,
        		[DatabaseColumn("schema_ver", DbType.Int32)]
		schema_ver
	}
}
