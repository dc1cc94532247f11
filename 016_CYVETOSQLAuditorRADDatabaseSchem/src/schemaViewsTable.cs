/*
 * Describes the viewschemaViews view. It maps owner, name, creation date and script text, followed
 * by a verification flag and a problem description.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaViews")]
	public enum schemaViewsTable
	{
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript,
        		/// <summary>
        		/// Verified comes after SQLScript and declares Length = 2 and AllowDBNull = false.
        		/// ViewProblem after it is a 255-length string.
        		/// </summary>
        		[DatabaseColumn("Verified", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Verified,
        		[DatabaseColumn("ViewProblem", DbType.String, Length = 255)]
		ViewProblem
	}
}
