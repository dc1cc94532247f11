/*
 * Describes the viewschemaDatabases view as an enum. Each member carries a DatabaseColumn
 * attribute that gives the column name, its DbType and, for strings, a length of 255.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaDatabases")]
	public enum schemaDatabasesTable
	{
        		[DatabaseColumn("DatabaseServer", DbType.String, Length = 255)]
		DatabaseServer,
        		[DatabaseColumn("DatabaseName", DbType.String, Length = 255)]
		DatabaseName,
        		/// <summary>
        		/// DatabaseCurrent is the only Boolean in this enum. It is also the only member
        		/// that declares Length = 2 and AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("DatabaseCurrent", DbType.Boolean, Length = 2, AllowDBNull = false)]
		DatabaseCurrent,
        		[DatabaseColumn("Version", DbType.String, Length = 255)]
		Version,
        		[DatabaseColumn("Collation", DbType.String, Length = 255)]
		Collation,
        		[DatabaseColumn("TimesProcessed", DbType.Int32)]
		TimesProcessed,
        		[DatabaseColumn("SecondsAverage", DbType.Int32)]
		SecondsAverage,
        		[DatabaseColumn("LastProcessedDate", DbType.DateTime)]
		LastProcessedDate
	}
}
