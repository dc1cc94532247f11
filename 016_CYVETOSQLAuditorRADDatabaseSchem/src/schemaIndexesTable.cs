/*
 * Describes the viewschemaIndexes view as an enum. Its DatabaseColumn attributes mix identifying
 * strings, Int32 sizes and positions, a run of Boolean flags, a filegroup name and an unbounded
 * SQLScript. Members are numbered from zero in declaration order, so inserting or reordering one
 * changes the underlying value of every member after it.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaIndexes")]
	public enum schemaIndexesTable
	{
        		[DatabaseColumn("ObjectType", DbType.String, Length = 255)]
		ObjectType,
        		[DatabaseColumn("ObjectOwner", DbType.String, Length = 255)]
		ObjectOwner,
        		[DatabaseColumn("ObjectName", DbType.String, Length = 255)]
		ObjectName,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("ColumnName", DbType.String, Length = 255)]
		ColumnName,
        		[DatabaseColumn("Size", DbType.Int32)]
		Size,
        		[DatabaseColumn("FillFactor", DbType.Int32)]
		FillFactor,
        		/// <summary>
        		/// Each Boolean column from IsOnComputed through Order declares Length = 2 and
        		/// AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("IsOnComputed", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsOnComputed,
        		[DatabaseColumn("NoRecompute", DbType.Boolean, Length = 2, AllowDBNull = false)]
		NoRecompute,
        		[DatabaseColumn("Clustered", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Clustered,
        		[DatabaseColumn("PrimaryKey", DbType.Boolean, Length = 2, AllowDBNull = false)]
		PrimaryKey,
        		[DatabaseColumn("UniqueIndex", DbType.Boolean, Length = 2, AllowDBNull = false)]
		UniqueIndex,
        		[DatabaseColumn("UniqueConstraint", DbType.Boolean, Length = 2, AllowDBNull = false)]
		UniqueConstraint,
        		[DatabaseColumn("Pad", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Pad,
        		[DatabaseColumn("Ignoredup", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Ignoredup,
        		/// <summary>
        		/// Order is a Boolean in this view, and ColumnOrder carries the Int32 position. In
        		/// schemaKeysTable, by contrast, a column named Order is an Int32.
        		/// </summary>
        		[DatabaseColumn("Order", DbType.Boolean, Length = 2, AllowDBNull = false)]
		Order,
        		[DatabaseColumn("ColumnOrder", DbType.Int32)]
		ColumnOrder,
        		/// <summary>
        		/// FileGroup is capped at 128, the only string here with neither a 255 limit nor an
        		/// unbounded length.
        		/// </summary>
        		[DatabaseColumn("FileGroup", DbType.String, Length = 128)]
		FileGroup,
        		/// <summary>
        		/// SQLScript declares no Length.
        		/// </summary>
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
