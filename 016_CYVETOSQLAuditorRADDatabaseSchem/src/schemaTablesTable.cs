/*
 * Describes the viewschemaTables view. It maps owner and name strings, an Int32 ID, a creation
 * date, Int32 size and row counts, and the script text.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaTables")]
	public enum schemaTablesTable
	{
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("ID", DbType.Int32)]
		ID,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		/// <summary>
        		/// DataSpaceUsed and Rows are both declared as Int32.
        		/// </summary>
        		[DatabaseColumn("DataSpaceUsed", DbType.Int32)]
		DataSpaceUsed,
        		[DatabaseColumn("Rows", DbType.Int32)]
		Rows,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
