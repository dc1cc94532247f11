/*
 * Describes the viewschemaDependants view. Each enum member's DatabaseColumn attribute names a
 * column and gives its DbType, with strings capped at 255.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaDependants")]
	public enum schemaDependantsTable
	{
        		[DatabaseColumn("DepFor", DbType.String, Length = 255)]
		DepFor,
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("Sequence", DbType.Int32)]
		Sequence,
        		/// <summary>
        		/// ParentDep is the only Boolean here and the only member marked AllowDBNull =
        		/// false.
        		/// </summary>
        		[DatabaseColumn("ParentDep", DbType.Boolean, Length = 2, AllowDBNull = false)]
		ParentDep,
        		[DatabaseColumn("ObjectName", DbType.String, Length = 255)]
		ObjectName,
        		[DatabaseColumn("ObjectOwner", DbType.String, Length = 255)]
		ObjectOwner,
        		/// <summary>
        		/// ObjectType is an Int32 here, but schemaIndexesTable declares a column of the
        		/// same name as a 255-length string.
        		/// </summary>
        		[DatabaseColumn("ObjectType", DbType.Int32)]
		ObjectType
	}
}
