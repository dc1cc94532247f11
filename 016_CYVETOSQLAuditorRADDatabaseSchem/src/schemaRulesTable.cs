/*
 * Holds the same five members, in the same order and with the same column attributes, as
 * schemaDefaultsTable, but is bound to viewschemaRules.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewschemaRules")]
	public enum schemaRulesTable
	{
        		[DatabaseColumn("Name", DbType.String, Length = 255)]
		Name,
        		[DatabaseColumn("Owner", DbType.String, Length = 255)]
		Owner,
        		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
        		[DatabaseColumn("Text", DbType.String, Length = 255)]
		Text,
        		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
}
