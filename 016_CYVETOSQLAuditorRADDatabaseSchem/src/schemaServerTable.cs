/*
 * Describes the viewschemaServer view. Each member's DatabaseColumn attribute maps the server's
 * name, edition, version, machine, instance and collation strings, a set of Boolean settings, and
 * Int32 licensing and process values. Members are numbered from zero in declaration order, 0
 * through 15.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaServer")]
	public enum schemaServerTable
	{
        		[DatabaseColumn("ServerName", DbType.String, Length = 255)]
		ServerName,
        		/// <summary>
        		/// Edition is capped at 128, while every other string here is capped at 255.
        		/// </summary>
        		[DatabaseColumn("Edition", DbType.String, Length = 128)]
		Edition,
        		/// <summary>
        		/// EngineEdition is held as an Int32, separate from the Edition string.
        		/// </summary>
        		[DatabaseColumn("EngineEdition", DbType.Int32)]
		EngineEdition,
        		[DatabaseColumn("ProductLevel", DbType.String, Length = 255)]
		ProductLevel,
        		[DatabaseColumn("ProductVersion", DbType.String, Length = 255)]
		ProductVersion,
        		[DatabaseColumn("MachineName", DbType.String, Length = 255)]
		MachineName,
        		[DatabaseColumn("InstanceName", DbType.String, Length = 255)]
		InstanceName,
        		[DatabaseColumn("Collation", DbType.String, Length = 255)]
		Collation,
        		/// <summary>
        		/// Each of the five Boolean columns from IsClustered through IsSyncWithBackup
        		/// declares Length = 2 and AllowDBNull = false.
        		/// </summary>
        		[DatabaseColumn("IsClustered", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsClustered,
        		[DatabaseColumn("IsFullTextInstalled", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsFullTextInstalled,
        		[DatabaseColumn("IsIntegratedSecurityOnly", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsIntegratedSecurityOnly,
        		[DatabaseColumn("IsSingleUser", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsSingleUser,
        		[DatabaseColumn("IsSyncWithBackup", DbType.Boolean, Length = 2, AllowDBNull = false)]
		IsSyncWithBackup,
        		[DatabaseColumn("LicenseType", DbType.String, Length = 255)]
		LicenseType,
        		/// <summary>
        		/// NumLicenses is an Int32, while LicenseType is a string.
        		/// </summary>
        		[DatabaseColumn("NumLicenses", DbType.Int32)]
		NumLicenses,
        		/// <summary>
        		/// ProcessID is the last member, so its underlying enum value is 15.
        		/// </summary>
        		[DatabaseColumn("ProcessID", DbType.Int32)]
		ProcessID
	}
}
