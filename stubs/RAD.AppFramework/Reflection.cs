// Stand-in for RAD.AppFramework.Reflection: the attributes that name a table and its columns on 016's enums.
using System;
using System.Data;

namespace RAD.AppFramework.Reflection
{
	[AttributeUsage(AttributeTargets.Enum)]
	public class DatabaseTableAttribute : Attribute
	{
		public DatabaseTableAttribute(string tableName) { }
	}

	[AttributeUsage(AttributeTargets.Field)]
	public class DatabaseColumnAttribute : Attribute
	{
		public DatabaseColumnAttribute(string columnName, DbType type) { }
		public int Length { get; set; }
		public bool AllowDBNull { get; set; }
	}
}
