/*
 * Describes the viewtblOptionNamingConventions view. It maps string columns with widely varying
 * length caps, from 10 up to 255, plus one Int32 ordering column.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewtblOptionNamingConventions")]
	public enum tblOptionNamingConventionsTable
	{
        		/// <summary>
        		/// PrefixID, ObjectType and Description are capped at 10, 16 and 25.
        		/// </summary>
        		[DatabaseColumn("PrefixID", DbType.String, Length = 10)]
		PrefixID,
        		[DatabaseColumn("ObjectType", DbType.String, Length = 16)]
		ObjectType,
        		[DatabaseColumn("Description", DbType.String, Length = 25)]
		Description,
        		[DatabaseColumn("PrefixValue", DbType.String, Length = 255)]
		PrefixValue,
        		[DatabaseColumn("PrefixDefaultValue", DbType.String, Length = 10)]
		PrefixDefaultValue,
        		/// <summary>
        		/// OrderByIndex is the only Int32 column in this enum.
        		/// </summary>
        		[DatabaseColumn("OrderByIndex", DbType.Int32)]
		OrderByIndex,
        		[DatabaseColumn("ExcludedPrefixValue", DbType.String, Length = 255)]
		ExcludedPrefixValue,
        		/// <summary>
        		/// ExcludedPrefixDefaultValue is capped at 50, while PrefixDefaultValue allows only
        		/// 10.
        		/// </summary>
        		[DatabaseColumn("ExcludedPrefixDefaultValue", DbType.String, Length = 50)]
		ExcludedPrefixDefaultValue
	}
}
