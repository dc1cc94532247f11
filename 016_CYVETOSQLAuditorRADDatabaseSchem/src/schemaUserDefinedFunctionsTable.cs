/*
 * Describes the viewschemaUserDefinedFunctions view. It maps an Int32 ID, name and owner, a
 * creation date, three Boolean flags, a type string and the script text.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaUserDefinedFunctions")]
	public enum schemaUserDefinedFunctionsTable
	{
        		[DatabaseColumn("ID", DbType.Int32)]
		ID,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		/// <summary>
        		/// Encrypted, IsDeterministic and IsSchemaBound each declare Length = 2 and
        		/// AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("Encrypted", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Encrypted,
        		[DatabaseColumn("IsDeterministic", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsDeterministic,
        		[DatabaseColumn("IsSchemaBound", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsSchemaBound,
        		/// <summary>
        		/// Type is a 255-length string.
        		/// </summary>
        		[DatabaseColumn("Type", DbType.String, Length = 255)]
		Type,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
