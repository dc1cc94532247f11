/*
 * Maps the viewschemaDefaults view onto enum members, each named after its column and typed by a
 * DatabaseColumn attribute.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaDefaults")]
	public enum schemaDefaultsTable
	{
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		[DatabaseColumn("Text", DbType.String, Length = 255)]
		Text,
        		/// <summary>
        		/// SQLScript declares no Length, while Text is capped at 255.
        		/// </summary>
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
