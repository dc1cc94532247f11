/*
 * Describes the viewschemaExtendedProperties view. Three levels are each given as a Type/Name
 * string pair, followed by the property's Name and Value.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaExtendedProperties")]
	public enum schemaExtendedPropertiesTable
	{
        		[DatabaseColumn("Level0Type", DbType.String, Length = 255)]
		Level0Type,
        		[DatabaseColumn("Level0Name", DbType.String, Length = 255)]
		Level0Name,
        		[DatabaseColumn("Level1Type", DbType.String, Length = 255)]
		Level1Type,
        		[DatabaseColumn("Level1Name", DbType.String, Length = 255)]
		Level1Name,
        		[DatabaseColumn("Level2Type", DbType.String, Length = 255)]
		Level2Type,
        		[DatabaseColumn("Level2Name", DbType.String, Length = 255)]
		Level2Name,
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		/// <summary>
        		/// Value is the only member declared without a Length; every other column here is
        		/// capped at 255.
        		/// </summary>
        		[DatabaseColumn("Value", DbType.String)]
		Value
	}
}
