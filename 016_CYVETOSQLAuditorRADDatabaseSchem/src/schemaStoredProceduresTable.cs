/*
 * Describes the viewschemaStoredProcedures view. It maps an Int32 ID, 255-length Name and Owner
 * strings, a creation date, two flags and the script text.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaStoredProcedures")]
	public enum schemaStoredProceduresTable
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
        		/// Encrypted and StartUp are the only Booleans, and each declares Length = 2 and
        		/// AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("Encrypted", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Encrypted,
        		[DatabaseColumn("StartUp", DbType.Boolean, Length = 2, AllowDBNull = false)]
		StartUp,
        		/// <summary>
        		/// SQLScript declares no Length.
        		/// </summary>
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
