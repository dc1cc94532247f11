#pragma warning disable 0108

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
	using System;
	using System.Data;
	using global::RAD.AppFramework.Reflection;

	/// <summary>
	/// This is the widest result in the file. Relation fields (referenced table, key, fill factor,
	/// cascade flags) are followed by the per-column description also found in schemaColumnsTable.
	/// Only the Boolean columns set AllowDBNull = false; strings and integers leave that setting at
	/// the attribute's default.
	/// </summary>
	[DatabaseTableAttribute("qrySchemaRelationColumnListReferencing")]
	public enum qrySchemaRelationColumnListReferencingTable
	{
		/// <summary>
		/// RelationName has no counterpart in qrySchemaRelationListTable, which labels a relation
		/// by Name instead.
		/// </summary>
		[DatabaseColumnAttribute("RelationName", DbType.String)] RelationName,
		[DatabaseColumnAttribute("ReferencedTableOwner", DbType.String)] ReferencedTableOwner,
		[DatabaseColumnAttribute("ReferencedTableName", DbType.String)] ReferencedTableName,
		[DatabaseColumnAttribute("ReferencedColumn", DbType.String)] ReferencedColumn,
		[DatabaseColumnAttribute("ReferencedKey", DbType.String)] ReferencedKey,
		/// <summary>
		/// Order sits among the relation fields here, so its ordinal is 5. In schemaColumnsTable
		/// and qryScriptRuleTableMissingStandardColumnsTable it follows Description, at ordinal 22.
		/// Columns with the same name therefore do not share ordinals across these enums.
		/// </summary>
		[DatabaseColumnAttribute("Order", DbType.Int32)] Order,
		[DatabaseColumnAttribute("FillFactor", DbType.Int32)] FillFactor,
		[DatabaseColumnAttribute("Checked", DbType.Boolean, AllowDBNull = false)] Checked,
		[DatabaseColumnAttribute("Clustered", DbType.Boolean, AllowDBNull = false)] Clustered,
		[DatabaseColumnAttribute("ExcludeReplication", DbType.Boolean, AllowDBNull = false)] ExcludeReplication,
		[DatabaseColumnAttribute("IsUpdateCascade", DbType.Boolean, AllowDBNull = false)] IsUpdateCascade,
		[DatabaseColumnAttribute("IsDeleteCascade", DbType.Boolean, AllowDBNull = false)] IsDeleteCascade,
		[DatabaseColumnAttribute("ObjectOwner", DbType.String)] ObjectOwner,
		[DatabaseColumnAttribute("ObjectName", DbType.String)] ObjectName,
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("ObjectType", DbType.String)] ObjectType,
		[DatabaseColumnAttribute("Key", DbType.Boolean, AllowDBNull = false)] Key,
		[DatabaseColumnAttribute("Datatype", DbType.String)] Datatype,
		[DatabaseColumnAttribute("Length", DbType.Int32)] Length,
		[DatabaseColumnAttribute("Precision", DbType.Int32)] Precision,
		[DatabaseColumnAttribute("Scale", DbType.Int32)] Scale,
		[DatabaseColumnAttribute("Allow_Nulls", DbType.Boolean, AllowDBNull = false)] Allow_Nulls,
		[DatabaseColumnAttribute("Default_Object", DbType.Boolean, AllowDBNull = false)] Default_Object,
		[DatabaseColumnAttribute("Default_Value", DbType.String)] Default_Value,
		[DatabaseColumnAttribute("Default_Owner", DbType.String)] Default_Owner,
		[DatabaseColumnAttribute("Rule", DbType.String)] Rule,
		[DatabaseColumnAttribute("Rule_Owner", DbType.String)] Rule_Owner,
		[DatabaseColumnAttribute("Identity", DbType.Boolean, AllowDBNull = false)] Identity,
		[DatabaseColumnAttribute("Identity_Seed", DbType.Int32)] Identity_Seed,
		[DatabaseColumnAttribute("Identity_Increment", DbType.Int32)] Identity_Increment,
		[DatabaseColumnAttribute("Is_RowGUID", DbType.Boolean, AllowDBNull = false)] Is_RowGUID,
		[DatabaseColumnAttribute("Formula", DbType.String)] Formula,
		[DatabaseColumnAttribute("Collation", DbType.String)] Collation,
		[DatabaseColumnAttribute("Description", DbType.String)] Description
	}
	/// <summary>
	/// This lists relations without column detail. ID is the only integer column that identifies a
	/// row, and unlike the Boolean flags it sets no AllowDBNull value.
	/// </summary>
	[DatabaseTableAttribute("qrySchemaRelationList")]
	public enum qrySchemaRelationListTable
	{
		[DatabaseColumnAttribute("ObjectOwner", DbType.String)] ObjectOwner,
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("ObjectName", DbType.String)] ObjectName,
		[DatabaseColumnAttribute("ReferencedKey", DbType.String)] ReferencedKey,
		[DatabaseColumnAttribute("ReferencedTableOwner", DbType.String)] ReferencedTableOwner,
		[DatabaseColumnAttribute("ReferencedTableName", DbType.String)] ReferencedTableName,
		[DatabaseColumnAttribute("FillFactor", DbType.Int32)] FillFactor,
		[DatabaseColumnAttribute("Checked", DbType.Boolean, AllowDBNull = false)] Checked,
		[DatabaseColumnAttribute("Clustered", DbType.Boolean, AllowDBNull = false)] Clustered,
		[DatabaseColumnAttribute("ExcludeReplication", DbType.Boolean, AllowDBNull = false)] ExcludeReplication,
		[DatabaseColumnAttribute("IsUpdateCascade", DbType.Boolean, AllowDBNull = false)] IsUpdateCascade,
		[DatabaseColumnAttribute("IsDeleteCascade", DbType.Boolean, AllowDBNull = false)] IsDeleteCascade,
		[DatabaseColumnAttribute("ID", DbType.Int32)] ID
	}
	/// <summary>
	/// HasClusteredIndex and HasPrimaryKey are declared as DbType.String rather than Boolean, so
	/// these flags come back as text, unlike every other flag in this file.
	/// </summary>
	[DatabaseTableAttribute("qrySchemaTables")]
	public enum qrySchemaTablesTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("RecCount", DbType.Int32)] RecCount,
		[DatabaseColumnAttribute("HasClusteredIndex", DbType.String)] HasClusteredIndex,
		[DatabaseColumnAttribute("HasPrimaryKey", DbType.String)] HasPrimaryKey
	}
	/// <summary>
	/// This is a two-column result of an Int32 ID and a string Name.
	/// </summary>
	[DatabaseTableAttribute("qrySchemaTablesToRemoveInUnregisteredVersion")]
	public enum qrySchemaTablesToRemoveInUnregisteredVersionTable
	{
		[DatabaseColumnAttribute("ID", DbType.Int32)] ID,
		[DatabaseColumnAttribute("Name", DbType.String)] Name
	}
	[DatabaseTableAttribute("qrySchemaTablesWithoutTimestampColumn")]
	public enum qrySchemaTablesWithoutTimestampColumnTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName
	}
	/// <summary>
	/// This enum and the next two each describe a query that returns a single Int32 column, so each
	/// has one member with ordinal 0.
	/// </summary>
	[DatabaseTableAttribute("qrySchemaVersion_CountOfAddedModifiedObjects")]
	public enum qrySchemaVersion_CountOfAddedModifiedObjectsTable
	{
		[DatabaseColumnAttribute("CountOfAddedModifiedObjects", DbType.Int32)] CountOfAddedModifiedObjects
	}
	[DatabaseTableAttribute("qrySchemaVersion_CountOfDeletedObjects")]
	public enum qrySchemaVersion_CountOfDeletedObjectsTable
	{
		[DatabaseColumnAttribute("CountOfDeletedObjects", DbType.Int32)] CountOfDeletedObjects
	}
	[DatabaseTableAttribute("qrySchemaVersion_DifferenceInCountOfObjects")]
	public enum qrySchemaVersion_DifferenceInCountOfObjectsTable
	{
		[DatabaseColumnAttribute("DifferenceInCountOfObjects", DbType.Int32)] DifferenceInCountOfObjects
	}
	/// <summary>
	/// ReportItemID is Int32 with AllowDBNull = false, while RuleID is a string.
	/// qryScriptRuleDatatypeDatetimeToSmalldatetimeTable uses the same pair of columns.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleDataHasEmptyStringInsteadOfNull")]
	public enum qryScriptRuleDataHasEmptyStringInsteadOfNullTable
	{
		[DatabaseColumnAttribute("ReportItemID", DbType.Int32, AllowDBNull = false)] ReportItemID,
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("ColumnName", DbType.String)] ColumnName,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary,
		[DatabaseColumnAttribute("RuleID", DbType.String)] RuleID
	}
	/// <summary>
	/// This has the same TableName, ColumnName and Summary columns as the empty-string rule, but no
	/// ReportItemID or RuleID. The space rule below adds Datatype as a fourth column.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleDataStartsWithEmptyLine")]
	public enum qryScriptRuleDataStartsWithEmptyLineTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("ColumnName", DbType.String)] ColumnName,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryScriptRuleDataStartsWithSpace")]
	public enum qryScriptRuleDataStartsWithSpaceTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("ColumnName", DbType.String)] ColumnName,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary,
		[DatabaseColumnAttribute("Datatype", DbType.String)] Datatype
	}
	/// <summary>
	/// This carries the ReportItemID and RuleID pair from the empty-string rule but drops Summary,
	/// leaving four columns.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleDatatypeDatetimeToSmalldatetime")]
	public enum qryScriptRuleDatatypeDatetimeToSmalldatetimeTable
	{
		[DatabaseColumnAttribute("ReportItemID", DbType.Int32, AllowDBNull = false)] ReportItemID,
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("ColumnName", DbType.String)] ColumnName,
		[DatabaseColumnAttribute("RuleID", DbType.String)] RuleID
	}
	/// <summary>
	/// All four columns are strings, pairing a server name and collation with a database name and
	/// collation.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleDbCollationVsServerCollation")]
	public enum qryScriptRuleDbCollationVsServerCollationTable
	{
		[DatabaseColumnAttribute("ServerName", DbType.String)] ServerName,
		[DatabaseColumnAttribute("ServerCollation", DbType.String)] ServerCollation,
		[DatabaseColumnAttribute("DatabaseName", DbType.String)] DatabaseName,
		[DatabaseColumnAttribute("DatabaseCollation", DbType.String)] DatabaseCollation
	}
	/// <summary>
	/// ParentName is the fourth column here. The reserved-word rule below keeps only ObjectType and
	/// Name.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleObjectNameHasSpace")]
	public enum qryScriptRuleObjectNameHasSpaceTable
	{
		[DatabaseColumnAttribute("ObjectType", DbType.String)] ObjectType,
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary,
		[DatabaseColumnAttribute("ParentName", DbType.String)] ParentName
	}
	[DatabaseTableAttribute("qryScriptRuleObjectNameIsReservedWord")]
	public enum qryScriptRuleObjectNameIsReservedWordTable
	{
		[DatabaseColumnAttribute("ObjectType", DbType.String)] ObjectType,
		[DatabaseColumnAttribute("Name", DbType.String)] Name
	}
	/// <summary>
	/// Two string columns name a table and one of its columns, with no summary or rule id.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleRowguidColumnHasIndex")]
	public enum qryScriptRuleRowguidColumnHasIndexTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String)] TableName,
		[DatabaseColumnAttribute("ColumnName", DbType.String)] ColumnName
	}
	/// <summary>
	/// The layout follows schemaColumnsTable up to Order with two differences. ObjectType comes
	/// before Name. Key, Default_Object, Identity and Is_RowGUID are Int32 instead of Boolean, and
	/// only Allow_Nulls stays Boolean with AllowDBNull = false.
	/// </summary>
	[DatabaseTableAttribute("qryScriptRuleTableMissingStandardColumns")]
	public enum qryScriptRuleTableMissingStandardColumnsTable
	{
		[DatabaseColumnAttribute("ObjectOwner", DbType.String)] ObjectOwner,
		[DatabaseColumnAttribute("ObjectName", DbType.String)] ObjectName,
		[DatabaseColumnAttribute("ObjectType", DbType.String)] ObjectType,
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		/// <summary>
		/// Key is an integer here but a Boolean in schemaColumnsTable, so code that reads the same
		/// column name from both enums must handle both types.
		/// </summary>
		[DatabaseColumnAttribute("Key", DbType.Int32)] Key,
		[DatabaseColumnAttribute("Datatype", DbType.String)] Datatype,
		[DatabaseColumnAttribute("Length", DbType.Int32)] Length,
		[DatabaseColumnAttribute("Precision", DbType.Int32)] Precision,
		[DatabaseColumnAttribute("Scale", DbType.Int32)] Scale,
		[DatabaseColumnAttribute("Allow_Nulls", DbType.Boolean, AllowDBNull = false)] Allow_Nulls,
		[DatabaseColumnAttribute("Default_Value", DbType.String)] Default_Value,
		[DatabaseColumnAttribute("Default_Object", DbType.Int32)] Default_Object,
		[DatabaseColumnAttribute("Default_Owner", DbType.String)] Default_Owner,
		[DatabaseColumnAttribute("Rule", DbType.String)] Rule,
		[DatabaseColumnAttribute("Rule_Owner", DbType.String)] Rule_Owner,
		[DatabaseColumnAttribute("Identity", DbType.Int32)] Identity,
		[DatabaseColumnAttribute("Identity_Seed", DbType.Int32)] Identity_Seed,
		[DatabaseColumnAttribute("Identity_Increment", DbType.Int32)] Identity_Increment,
		[DatabaseColumnAttribute("Is_RowGUID", DbType.Int32)] Is_RowGUID,
		[DatabaseColumnAttribute("Formula", DbType.String)] Formula,
		[DatabaseColumnAttribute("Collation", DbType.String)] Collation,
		[DatabaseColumnAttribute("Description", DbType.String)] Description,
		[DatabaseColumnAttribute("Order", DbType.Int32)] Order
	}
	/// <summary>
	/// Each qryValidate enum from here down has two columns, a name column and a Summary string.
	/// All use Name for the first column except the constraint and trigger queries, which use
	/// ConstraintName and TriggerName.
	/// </summary>
	[DatabaseTableAttribute("qryValidateColumnName")]
	public enum qryValidateColumnNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateConstraintName")]
	public enum qryValidateConstraintNameTable
	{
		/// <summary>
		/// The first column here is ConstraintName, not Name, so code that picks the name column by
		/// member name across the validate enums needs a separate case for this query.
		/// </summary>
		[DatabaseColumnAttribute("ConstraintName", DbType.String)] ConstraintName,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateDefaultName")]
	public enum qryValidateDefaultNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateForeignKeyName")]
	public enum qryValidateForeignKeyNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateIndexName")]
	public enum qryValidateIndexNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateRuleName")]
	public enum qryValidateRuleNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateStoredProcedureName")]
	public enum qryValidateStoredProcedureNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateTableName")]
	public enum qryValidateTableNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateTriggerName")]
	public enum qryValidateTriggerNameTable
	{
		/// <summary>
		/// This is the second exception to the Name convention: the name column is TriggerName.
		/// </summary>
		[DatabaseColumnAttribute("TriggerName", DbType.String)] TriggerName,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateUserDataTypeName")]
	public enum qryValidateUserDataTypeNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateUserDefinedFunctionName")]
	public enum qryValidateUserDefinedFunctionNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	[DatabaseTableAttribute("qryValidateViewName")]
	public enum qryValidateViewNameTable
	{
		[DatabaseColumnAttribute("Name", DbType.String)] Name,
		[DatabaseColumnAttribute("Summary", DbType.String)] Summary
	}
	/// <summary>
	/// The attribute gives the view name viewschemaColumns, which differs from the enum name. The
	/// view name therefore comes only from the attribute.
	/// </summary>
	[DatabaseTableAttribute("viewschemaColumns")]
	public enum schemaColumnsTable
	{
		/// <summary>
		/// Unlike the query enums, this view's string columns carry Length = 255, and its Boolean
		/// columns carry Length = 2 and AllowDBNull = false.
		/// </summary>
		[DatabaseColumnAttribute("ObjectOwner", DbType.String, Length = 255)] ObjectOwner,
		[DatabaseColumnAttribute("ObjectName", DbType.String, Length = 255)] ObjectName,
		[DatabaseColumnAttribute("Name", DbType.String, Length = 255)] Name,
		[DatabaseColumnAttribute("ObjectType", DbType.String, Length = 255)] ObjectType,
		[DatabaseColumnAttribute("Key", DbType.Boolean, Length = 2, AllowDBNull = false)] Key,
		[DatabaseColumnAttribute("Datatype", DbType.String, Length = 255)] Datatype,
		[DatabaseColumnAttribute("Length", DbType.Int32)] Length,
		[DatabaseColumnAttribute("Precision", DbType.Int32)] Precision,
		[DatabaseColumnAttribute("Scale", DbType.Int32)] Scale,
		[DatabaseColumnAttribute("Allow_Nulls", DbType.Boolean, Length = 2, AllowDBNull = false)] Allow_Nulls,
		[DatabaseColumnAttribute("Default_Value", DbType.String, Length = 255)] Default_Value,
		[DatabaseColumnAttribute("Default_Object", DbType.Boolean, Length = 2, AllowDBNull = false)] Default_Object,
		[DatabaseColumnAttribute("Default_Owner", DbType.String, Length = 255)] Default_Owner,
		[DatabaseColumnAttribute("Rule", DbType.String, Length = 255)] Rule,
		[DatabaseColumnAttribute("Rule_Owner", DbType.String, Length = 255)] Rule_Owner,
		[DatabaseColumnAttribute("Identity", DbType.Boolean, Length = 2, AllowDBNull = false)] Identity,
		[DatabaseColumnAttribute("Identity_Seed", DbType.Int32)] Identity_Seed,
		[DatabaseColumnAttribute("Identity_Increment", DbType.Int32)] Identity_Increment,
		[DatabaseColumnAttribute("Is_RowGUID", DbType.Boolean, Length = 2, AllowDBNull = false)] Is_RowGUID,
		[DatabaseColumnAttribute("Formula", DbType.String, Length = 255)] Formula,
		[DatabaseColumnAttribute("Collation", DbType.String, Length = 255)] Collation,
		[DatabaseColumnAttribute("Description", DbType.String, Length = 255)] Description,
		[DatabaseColumnAttribute("Order", DbType.Int32)] Order,
		/// <summary>
		/// RecCount through EmptyNotNULLStringCount extend the column description with counts and
		/// derived figures, and exist only in this enum.
		/// </summary>
		[DatabaseColumnAttribute("RecCount", DbType.Int32)] RecCount,
		[DatabaseColumnAttribute("UniqueCount", DbType.Int32)] UniqueCount,
		/// <summary>
		/// UniquePercentage is the only Int16 column in the file. Every other numeric column is
		/// Int32.
		/// </summary>
		[DatabaseColumnAttribute("UniquePercentage", DbType.Int16)] UniquePercentage,
		/// <summary>
		/// IsClusteredIndexCandidate follows the same Boolean settings as the other flags in this
		/// view.
		/// </summary>
		[DatabaseColumnAttribute("IsClusteredIndexCandidate", DbType.Boolean, Length = 2, AllowDBNull = false)] IsClusteredIndexCandidate,
		[DatabaseColumnAttribute("EmptyNotNULLStringCount", DbType.Int32)] EmptyNotNULLStringCount
	}
	/// <summary>
	/// Each constraint row carries the owning table's name and owner and the constraint name, each
	/// limited to Length = 255.
	/// </summary>
	[DatabaseTableAttribute("viewschemaConstraints")]
	public enum schemaConstraintsTable
	{
		[DatabaseColumnAttribute("TableName", DbType.String, Length = 255)] TableName,
		[DatabaseColumnAttribute("TableOwner", DbType.String, Length = 255)] TableOwner,
		[DatabaseColumnAttribute("ConstraintName", DbType.String, Length = 255)] ConstraintName,
		/// <summary>
		/// Text is the only string column in either view declared without a Length.
		/// </summary>
		[DatabaseColumnAttribute("Text", DbType.String)] Text,
		[DatabaseColumnAttribute("Checked", DbType.Boolean, Length = 2, AllowDBNull = false)] Checked,
		/// <summary>
		/// Checked and Exclude use the view's Boolean settings of Length = 2 and AllowDBNull =
		/// false.
		/// </summary>
		[DatabaseColumnAttribute("Exclude", DbType.Boolean, Length = 2, AllowDBNull = false)] Exclude
	}
}
