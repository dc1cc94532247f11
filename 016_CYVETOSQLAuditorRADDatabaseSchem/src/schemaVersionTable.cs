/*
 * Maps the viewschemaVersion view to two Int32 columns, id and schema_ver.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaVersion")]
	public enum schemaVersionTable
	{
        		[DatabaseColumn("id", DbType.Int32)]
		id,
        		[DatabaseColumn("schema_ver", DbType.Int32)]
		schema_ver
	}
}
