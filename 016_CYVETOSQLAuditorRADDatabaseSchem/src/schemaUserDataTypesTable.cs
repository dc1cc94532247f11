/*
 * Describes the viewschemaUserDataTypes view. It maps owner and name, two Boolean flags, the base
 * type with Int32 length, precision and scale, the bound rule and default with their owners, and
 * the script text.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaUserDataTypes")]
	public enum schemaUserDataTypesTable
	{
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		/// <summary>
        		/// AllowNulls and AllowIdentity each declare Length = 2 and AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("AllowNulls", DbType.Boolean, Length = 2, AllowDBNull = false)]
		AllowNulls,
        		[DatabaseColumn("AllowIdentity", DbType.Boolean, Length = 2, AllowDBNull = false)]
		AllowIdentity,
        		[DatabaseColumn("BaseType", DbType.String, Length = 255)]
		BaseType,
        		/// <summary>
        		/// The member named Length is an Int32 column. It is separate from the Length
        		/// property set on the attributes of the string columns.
        		/// </summary>
        		[DatabaseColumn("Length", DbType.Int32)]
		Length,
        		[DatabaseColumn("NumericPrecision", DbType.Int32)]
		NumericPrecision,
        		[DatabaseColumn("NumericScale", DbType.Int32)]
		NumericScale,
        		/// <summary>
        		/// Rule and Default are each followed by a matching owner column, and all four are
        		/// 255-length strings.
        		/// </summary>
        		[DatabaseColumn("Rule", DbType.String, Length = 255)]
		Rule,
        		[DatabaseColumn("RuleOwner", DbType.String, Length = 255)]
		RuleOwner,
        		[DatabaseColumn("Default", DbType.String, Length = 255)]
		Default,
        		[DatabaseColumn("DefaultOwner", DbType.String, Length = 255)]
		DefaultOwner,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
