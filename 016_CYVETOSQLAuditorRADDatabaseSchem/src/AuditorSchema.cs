/*
 * Describes the column layout of each database view the auditor reads. Each enum type carries a
 * DatabaseTable attribute naming a view, and each member carries a DatabaseColumn attribute giving
 * a column name, a DbType, and optionally a Length and an AllowDBNull flag. The metadata therefore
 * lives on the enums and can only be read at runtime through reflection. Nothing here runs or
 * holds state. Members take implicit values in declaration order, starting at zero.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
	#region Table class tblOptionsStandardColumnsTable
	/// <summary>
	/// Models the structure of table 'tblOptionsStandardColumns'
	/// </summary>
	[DatabaseTable("viewtblOptionStandardColumns")]
	public enum tblOptionStandardColumnsTable
	{
		/// <summary>
		/// Members of this enum take the values 0 to 7 in order, ColumnID being 0 and DataLength 7.
		/// Inserting or moving a member renumbers every member after it, so any code that stores or
		/// compares these values as integers would then point at another column. The view mapped is
		/// the DatabaseTable string, whose wording differs slightly from the enum name, region
		/// label and summary.
		/// </summary>
		[DatabaseColumn("ColumnID", DbType.Int32, AllowDBNull = false)]
		ColumnID,
		[DatabaseColumn("ColumnName", DbType.String, Length=50)]
		ColumnName,
		[DatabaseColumn("Datatype", DbType.String, Length=50)]
		Datatype,
		[DatabaseColumn("DefaultValue", DbType.String, Length=50)]
		DefaultValue,
		/// <summary>
		/// AllowNulls and WithCheck are, with ColumnID, the only columns here set to AllowDBNull =
		/// false. The other columns leave that property at the attribute's default.
		/// </summary>
		[DatabaseColumn("AllowNulls", DbType.Boolean, Length=2, AllowDBNull = false)]
		AllowNulls,
		[DatabaseColumn("Description", DbType.String, Length=255)]
		Description,
		[DatabaseColumn("WithCheck", DbType.Boolean, Length=2, AllowDBNull = false)]
		WithCheck,
		/// <summary>
		/// DataLength is Int32 here but Int16 in tblOptionsDataTypeTable. A value moved from this
		/// view to that one has to fit the range −32,768 to 32,767: 40,000 fits here but not there.
		/// </summary>
		[DatabaseColumn("DataLength", DbType.Int32)]
		DataLength
	}
	#endregion
	
	#region Table class tblOptionsStandardDescriptionsTable
	/// <summary>
	/// Models the structure of table 'tblOptionsStandardDescriptions'
	/// </summary>
	[DatabaseTable("viewtblOptionStandardDescriptions")]
	public enum tblOptionStandardDescriptionsTable
	{
		/// <summary>
		/// Only StandardName is length-limited. Description has no Length, and the three members
		/// take the values 0 to 2.
		/// </summary>
		[DatabaseColumn("ID", DbType.Int32, AllowDBNull = false)]
		ID,
		[DatabaseColumn("StandardName", DbType.String, Length=50)]
		StandardName,
		[DatabaseColumn("Description", DbType.String)]
		Description
	}
	#endregion
	
	#region Table class tblOptionsDataTypeTable
	/// <summary>
	/// Models the structure of table 'tblOptionsDataType'
	/// </summary>
	[DatabaseTable("viewtblOptionsDataType")]
	public enum tblOptionsDataTypeTable
	{
		[DatabaseColumn("DataTypeID", DbType.Int32, AllowDBNull = false)]
		DataTypeID,
		/// <summary>
		/// Name is capped at Length=32, while Datatype in tblOptionStandardColumnsTable allows 50.
		/// A 40-character type name fits that column's declared length but not this one.
		/// </summary>
		[DatabaseColumn("Name", DbType.String, Length=32)]
		Name,
		[DatabaseColumn("DataLength", DbType.Int16)]
		DataLength,
		[DatabaseColumn("Changeable", DbType.Boolean, Length=2, AllowDBNull = false)]
		Changeable
	}
	#endregion
	
	#region Table class tblOptionsTable
	/// <summary>
	/// Models the structure of table 'tblOptions'
	/// </summary>
	[DatabaseTable("viewtblOptions")]
	public enum tblOptionsTable
	{
		/// <summary>
		/// This enum declares just two columns, a 50-length string OptionID and an OptionValue with
		/// no Length. Neither sets AllowDBNull, so both keep the attribute's default.
		/// </summary>
		[DatabaseColumn("OptionID", DbType.String, Length=50)]
		OptionID,
		[DatabaseColumn("OptionValue", DbType.String)]
		OptionValue
	}
	#endregion
	
	#region Table class tblReportTable
	/// <summary>
	/// Models the structure of table 'tblReport'
	/// </summary>
	[DatabaseTable("viewtblReport")]
	public enum tblReportTable
	{
		/// <summary>
		/// ReportItemID is the only column in this enum declared AllowDBNull = false.
		/// </summary>
		[DatabaseColumn("ReportItemID", DbType.Int32, AllowDBNull = false)]
		ReportItemID,
		[DatabaseColumn("ObjectID", DbType.Int32)]
		ObjectID,
		[DatabaseColumn("Name", DbType.String, Length=255)]
		Name,
		/// <summary>
		/// CategoryID is Int32, the same DbType used for CategoryID in tblRuleTable and
		/// tblRuleCategoryTable. RuleID below is a 50-length string, like RuleID in tblRuleTable
		/// and tblRuleExceptTable. Changing one of these declarations alone leaves the matching
		/// columns with different types or lengths.
		/// </summary>
		[DatabaseColumn("CategoryID", DbType.Int32)]
		CategoryID,
		[DatabaseColumn("Summary", DbType.String)]
		Summary,
		[DatabaseColumn("RuleID", DbType.String, Length=50)]
		RuleID,
		/// <summary>
		/// ParentName and ObjectName share the 255-character limit given to Name.
		/// </summary>
		[DatabaseColumn("ParentName", DbType.String, Length=255)]
		ParentName,
		[DatabaseColumn("ObjectName", DbType.String, Length=255)]
		ObjectName
	}
	#endregion
	
	#region Table class tblReservedWordSourceTable
	/// <summary>
	/// Models the structure of table 'tblReservedWordSource'
	/// </summary>
	[DatabaseTable("viewtblReservedWordSource")]
	public enum tblReservedWordSourceTable
	{
		/// <summary>
		/// KeywordSourceID is Int32 and non-nullable here. KeywordSourceDesc is limited to 50
		/// characters.
		/// </summary>
		[DatabaseColumn("KeywordSourceID", DbType.Int32, AllowDBNull = false)]
		KeywordSourceID,
		[DatabaseColumn("KeywordSourceDesc", DbType.String, Length=50)]
		KeywordSourceDesc
	}
	#endregion
	
	#region Table class tblReservedWordsTable
	/// <summary>
	/// Models the structure of table 'tblReservedWords'
	/// </summary>
	[DatabaseTable("viewtblReservedWords")]
	public enum tblReservedWordsTable
	{
		/// <summary>
		/// KeywordID is a 50-length string rather than a number.
		/// </summary>
		[DatabaseColumn("KeywordID", DbType.String, Length=50)]
		KeywordID,
		/// <summary>
		/// KeywordSourceID uses the same Int32 DbType as KeywordSourceID in
		/// tblReservedWordSourceTable, but here it leaves AllowDBNull at the default.
		/// </summary>
		[DatabaseColumn("KeywordSourceID", DbType.Int32)]
		KeywordSourceID
	}
	#endregion
	
	#region Table class tblRuleCategoryTable
	/// <summary>
	/// Models the structure of table 'tblRuleCategory'
	/// </summary>
	[DatabaseTable("viewtblRuleCategory")]
	public enum tblRuleCategoryTable
	{
		/// <summary>
		/// CategoryID here does not set AllowDBNull = false, unlike ColumnID, ID, DataTypeID,
		/// ReportItemID and KeywordSourceID in the enums above, so it takes the attribute default.
		/// </summary>
		[DatabaseColumn("CategoryID", DbType.Int32)]
		CategoryID,
		[DatabaseColumn("CategoryName", DbType.String, Length=50)]
		CategoryName
	}
	#endregion
	
	#region Table class tblRuleExceptTable
	/// <summary>
	/// Models the structure of table 'tblRuleExcept'
	/// </summary>
	[DatabaseTable("viewtblRuleExcept")]
	public enum tblRuleExceptTable
	{
		/// <summary>
		/// ExceptID and RuleID are both 50-length strings and ObjectID is Int32. These are the same
		/// DbTypes given to RuleID and ObjectID in tblReportTable.
		/// </summary>
		[DatabaseColumn("ExceptID", DbType.String, Length=50)]
		ExceptID,
		[DatabaseColumn("RuleID", DbType.String, Length=50)]
		RuleID,
		[DatabaseColumn("ObjectID", DbType.Int32)]
		ObjectID
	}
	#endregion
	
	#region Table class tblRuleSQLTable
	/// <summary>
	/// Models the structure of table 'tblRuleSQL'
	/// </summary>
	[DatabaseTable("viewtblRuleSQL")]
	public enum tblRuleSQLTable
	{
		/// <summary>
		/// RuleSQLID is capped at 20 characters and ServerVersion at 15, both shorter than the 50
		/// used for RuleID elsewhere. SQLStatement has no Length.
		/// </summary>
		[DatabaseColumn("RuleSQLID", DbType.String, Length=20)]
		RuleSQLID,
		[DatabaseColumn("ServerVersion", DbType.String, Length=15)]
		ServerVersion,
		[DatabaseColumn("SQLStatement", DbType.String)]
		SQLStatement
	}
	#endregion
	
	#region Table class tblRuleTable
	/// <summary>
	/// Models the structure of table 'tblRule'
	/// </summary>
	[DatabaseTable("viewtblRule")]
	public enum tblRuleTable
	{
		/// <summary>
		/// The enum has 18 members, valued from 0 for RuleID through 17 for ImplementedTimes.
		/// Reordering them shifts every later value.
		/// </summary>
		[DatabaseColumn("RuleID", DbType.String, Length=50)]
		RuleID,
		/// <summary>
		/// SortOrder, RuleUnselectedReasonID and RuleIntID are Int16, so their values must lie in
		/// −32,768 to 32,767. The TotalTimes, SelectedTimes and ImplementedTimes columns below are
		/// Int32.
		/// </summary>
		[DatabaseColumn("SortOrder", DbType.Int16)]
		SortOrder,
		[DatabaseColumn("Title", DbType.String, Length=255)]
		Title,
		[DatabaseColumn("Description", DbType.String)]
		Description,
		[DatabaseColumn("ReasonURL", DbType.String)]
		ReasonURL,
		[DatabaseColumn("CategoryID", DbType.Int32)]
		CategoryID,
		[DatabaseColumn("WizardDescription", DbType.String, Length=50)]
		WizardDescription,
		[DatabaseColumn("ScriptActionDescription", DbType.String, Length=255)]
		ScriptActionDescription,
		/// <summary>
		/// HasToBeProcessed, IsProcessed and IsEnabled are the only columns in this enum set to
		/// AllowDBNull = false. Each has Length=2, as every Boolean column in the tbl enums does.
		/// </summary>
		[DatabaseColumn("HasToBeProcessed", DbType.Boolean, Length=2, AllowDBNull = false)]
		HasToBeProcessed,
		[DatabaseColumn("IsProcessed", DbType.Boolean, Length=2, AllowDBNull = false)]
		IsProcessed,
		[DatabaseColumn("IsEnabled", DbType.Boolean, Length=2, AllowDBNull = false)]
		IsEnabled,
		/// <summary>
		/// RecordAffected is declared as a string rather than a number, and has no Length.
		/// </summary>
		[DatabaseColumn("RecordAffected", DbType.String)]
		RecordAffected,
		[DatabaseColumn("ProcessSummary", DbType.String, Length=255)]
		ProcessSummary,
		[DatabaseColumn("RuleUnselectedReasonID", DbType.Int16)]
		RuleUnselectedReasonID,
		[DatabaseColumn("RuleIntID", DbType.Int16)]
		RuleIntID,
		[DatabaseColumn("TotalTimes", DbType.Int32)]
		TotalTimes,
		[DatabaseColumn("SelectedTimes", DbType.Int32)]
		SelectedTimes,
		[DatabaseColumn("ImplementedTimes", DbType.Int32)]
		ImplementedTimes
	}
	#endregion
	
	#region Table class viewschemaColumnsTable
	/// <summary>
	/// Models the structure of table 'viewschemaColumns'
	/// </summary>
	[DatabaseTable("viewschemaColumns")]
	public enum viewschemaColumnsTable
	{
		/// <summary>
		/// None of the viewschema enums gives any column a Length, and every Boolean column in them
		/// sets AllowDBNull = false. This enum has 28 members, valued 0 for ObjectOwner through 27
		/// for EmptyNotNULLStringCount.
		/// </summary>
		[DatabaseColumn("ObjectOwner", DbType.String)]
		ObjectOwner,
		[DatabaseColumn("ObjectName", DbType.String)]
		ObjectName,
		[DatabaseColumn("Name", DbType.String)]
		Name,
		/// <summary>
		/// ObjectType is a string here and in viewschemaIndexesTable but Int32 in
		/// viewschemaDependantsTable. The same column name does not carry one type across these
		/// views.
		/// </summary>
		[DatabaseColumn("ObjectType", DbType.String)]
		ObjectType,
		[DatabaseColumn("Key", DbType.Boolean, AllowDBNull = false)]
		Key,
		[DatabaseColumn("Datatype", DbType.String)]
		Datatype,
		/// <summary>
		/// This member is a data column of the view named Length, declared Int32. It is separate
		/// from the Length property that DatabaseColumn attributes set elsewhere in the file.
		/// </summary>
		[DatabaseColumn("Length", DbType.Int32)]
		Length,
		[DatabaseColumn("Precision", DbType.Int32)]
		Precision,
		[DatabaseColumn("Scale", DbType.Int32)]
		Scale,
		[DatabaseColumn("Allow_Nulls", DbType.Boolean, AllowDBNull = false)]
		Allow_Nulls,
		[DatabaseColumn("Default_Value", DbType.String)]
		Default_Value,
		[DatabaseColumn("Default_Object", DbType.Boolean, AllowDBNull = false)]
		Default_Object,
		[DatabaseColumn("Default_Owner", DbType.String)]
		Default_Owner,
		[DatabaseColumn("Rule", DbType.String)]
		Rule,
		[DatabaseColumn("Rule_Owner", DbType.String)]
		Rule_Owner,
		[DatabaseColumn("Identity", DbType.Boolean, AllowDBNull = false)]
		Identity,
		[DatabaseColumn("Identity_Seed", DbType.Int32)]
		Identity_Seed,
		[DatabaseColumn("Identity_Increment", DbType.Int32)]
		Identity_Increment,
		[DatabaseColumn("Is_RowGUID", DbType.Boolean, AllowDBNull = false)]
		Is_RowGUID,
		[DatabaseColumn("Formula", DbType.String)]
		Formula,
		[DatabaseColumn("Collation", DbType.String)]
		Collation,
		[DatabaseColumn("Description", DbType.String)]
		Description,
		[DatabaseColumn("Order", DbType.Int32)]
		Order,
		[DatabaseColumn("RecCount", DbType.Int32)]
		RecCount,
		[DatabaseColumn("UniqueCount", DbType.Int32)]
		UniqueCount,
		/// <summary>
		/// UniquePercentage is Int16, while RecCount, UniqueCount and EmptyNotNULLStringCount
		/// around it are Int32.
		/// </summary>
		[DatabaseColumn("UniquePercentage", DbType.Int16)]
		UniquePercentage,
		[DatabaseColumn("IsClusteredIndexCandidate", DbType.Boolean, AllowDBNull = false)]
		IsClusteredIndexCandidate,
		[DatabaseColumn("EmptyNotNULLStringCount", DbType.Int32)]
		EmptyNotNULLStringCount
	}
	#endregion
	
	#region Table class viewschemaConstraintsTable
	/// <summary>
	/// Models the structure of table 'viewschemaConstraints'
	/// </summary>
	[DatabaseTable("viewschemaConstraints")]
	public enum viewschemaConstraintsTable
	{
		[DatabaseColumn("TableName", DbType.String)]
		TableName,
		[DatabaseColumn("TableOwner", DbType.String)]
		TableOwner,
		[DatabaseColumn("ConstraintName", DbType.String)]
		ConstraintName,
		[DatabaseColumn("Text", DbType.String)]
		Text,
		/// <summary>
		/// Checked and Exclude are the only Boolean columns in this view, and both set AllowDBNull
		/// = false.
		/// </summary>
		[DatabaseColumn("Checked", DbType.Boolean, AllowDBNull = false)]
		Checked,
		[DatabaseColumn("Exclude", DbType.Boolean, AllowDBNull = false)]
		Exclude
	}
	#endregion
	
	#region Table class viewschemaDatabasesTable
	/// <summary>
	/// Models the structure of table 'viewschemaDatabases'
	/// </summary>
	[DatabaseTable("viewschemaDatabases")]
	public enum viewschemaDatabasesTable
	{
		[DatabaseColumn("DatabaseServer", DbType.String)]
		DatabaseServer,
		[DatabaseColumn("DatabaseName", DbType.String)]
		DatabaseName,
		/// <summary>
		/// DatabaseCurrent is this view's only column set to AllowDBNull = false.
		/// </summary>
		[DatabaseColumn("DatabaseCurrent", DbType.Boolean, AllowDBNull = false)]
		DatabaseCurrent,
		[DatabaseColumn("Version", DbType.String)]
		Version,
		[DatabaseColumn("Collation", DbType.String)]
		Collation,
		[DatabaseColumn("TimesProcessed", DbType.Int32)]
		TimesProcessed,
		[DatabaseColumn("SecondsAverage", DbType.Int32)]
		SecondsAverage,
		/// <summary>
		/// LastProcessedDate is one of three DateTime columns in the file; the others are
		/// CreateDate in viewschemaDefaultsTable and in viewschemaRulesTable.
		/// </summary>
		[DatabaseColumn("LastProcessedDate", DbType.DateTime)]
		LastProcessedDate
	}
	#endregion
	
	#region Table class viewschemaDefaultsTable
	/// <summary>
	/// Models the structure of table 'viewschemaDefaults'
	/// </summary>
	[DatabaseTable("viewschemaDefaults")]
	public enum viewschemaDefaultsTable
	{
		/// <summary>
		/// viewschemaDefaultsTable and viewschemaRulesTable declare the same five columns in the
		/// same order with the same DbTypes, so their members have equal values, from Name at 0 to
		/// SQLScript at 4.
		/// </summary>
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("Owner", DbType.String)]
		Owner,
		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
		[DatabaseColumn("Text", DbType.String)]
		Text,
		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
	#endregion
	
	#region Table class viewschemaDependantsTable
	/// <summary>
	/// Models the structure of table 'viewschemaDependants'
	/// </summary>
	[DatabaseTable("viewschemaDependants")]
	public enum viewschemaDependantsTable
	{
		/// <summary>
		/// ObjectType is declared Int32 in this view, and ParentDep is its only column set to
		/// AllowDBNull = false.
		/// </summary>
		[DatabaseColumn("DepFor", DbType.String)]
		DepFor,
		[DatabaseColumn("Owner", DbType.String)]
		Owner,
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("Sequence", DbType.Int32)]
		Sequence,
		[DatabaseColumn("ParentDep", DbType.Boolean, AllowDBNull = false)]
		ParentDep,
		[DatabaseColumn("ObjectName", DbType.String)]
		ObjectName,
		[DatabaseColumn("ObjectOwner", DbType.String)]
		ObjectOwner,
		[DatabaseColumn("ObjectType", DbType.Int32)]
		ObjectType
	}
	#endregion
	
	#region Table class viewschemaExtendedPropertiesTable
	/// <summary>
	/// Models the structure of table 'viewschemaExtendedProperties'
	/// </summary>
	[DatabaseTable("viewschemaExtendedProperties")]
	public enum viewschemaExtendedPropertiesTable
	{
		/// <summary>
		/// All eight columns are strings with no Length, and none sets AllowDBNull.
		/// </summary>
		[DatabaseColumn("Level0Type", DbType.String)]
		Level0Type,
		[DatabaseColumn("Level0Name", DbType.String)]
		Level0Name,
		[DatabaseColumn("Level1Type", DbType.String)]
		Level1Type,
		[DatabaseColumn("Level1Name", DbType.String)]
		Level1Name,
		[DatabaseColumn("Level2Type", DbType.String)]
		Level2Type,
		[DatabaseColumn("Level2Name", DbType.String)]
		Level2Name,
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("Value", DbType.String)]
		Value
	}
	#endregion
	
	#region Table class viewschemaIndexesTable
	/// <summary>
	/// Models the structure of table 'viewschemaIndexes'
	/// </summary>
	[DatabaseTable("viewschemaIndexes")]
	public enum viewschemaIndexesTable
	{
		[DatabaseColumn("ObjectType", DbType.String)]
		ObjectType,
		[DatabaseColumn("ObjectOwner", DbType.String)]
		ObjectOwner,
		[DatabaseColumn("ObjectName", DbType.String)]
		ObjectName,
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("ColumnName", DbType.String)]
		ColumnName,
		[DatabaseColumn("Size", DbType.Int32)]
		Size,
		[DatabaseColumn("FillFactor", DbType.Int32)]
		FillFactor,
		[DatabaseColumn("IsOnComputed", DbType.Boolean, AllowDBNull = false)]
		IsOnComputed,
		[DatabaseColumn("NoRecompute", DbType.Boolean, AllowDBNull = false)]
		NoRecompute,
		[DatabaseColumn("Clustered", DbType.Boolean, AllowDBNull = false)]
		Clustered,
		[DatabaseColumn("PrimaryKey", DbType.Boolean, AllowDBNull = false)]
		PrimaryKey,
		[DatabaseColumn("UniqueIndex", DbType.Boolean, AllowDBNull = false)]
		UniqueIndex,
		[DatabaseColumn("UniqueConstraint", DbType.Boolean, AllowDBNull = false)]
		UniqueConstraint,
		[DatabaseColumn("Pad", DbType.Boolean, AllowDBNull = false)]
		Pad,
		[DatabaseColumn("Ignoredup", DbType.Boolean, AllowDBNull = false)]
		Ignoredup,
		/// <summary>
		/// Order here is Boolean, while Order in viewschemaKeysTable and viewschemaColumnsTable is
		/// Int32. ColumnOrder is this view's Int32 column.
		/// </summary>
		[DatabaseColumn("Order", DbType.Boolean, AllowDBNull = false)]
		Order,
		[DatabaseColumn("ColumnOrder", DbType.Int32)]
		ColumnOrder,
		[DatabaseColumn("FileGroup", DbType.String)]
		FileGroup,
		/// <summary>
		/// SQLScript is the last member, value 18, after the string FileGroup at 17.
		/// </summary>
		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
	#endregion
	#region Table class viewschemaKeysTable
	/// <summary>
	/// Models the structure of table 'viewschemaKeys'
	/// </summary>
	[DatabaseTable("viewschemaKeys")]
	public enum viewschemaKeysTable
	{
		[DatabaseColumn("ObjectOwner", DbType.String)]
		ObjectOwner,
		[DatabaseColumn("ObjectName", DbType.String)]
		ObjectName,
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("KeyColumn", DbType.String)]
		KeyColumn,
		[DatabaseColumn("ReferencedTableOwner", DbType.String)]
		ReferencedTableOwner,
		[DatabaseColumn("ReferencedTableName", DbType.String)]
		ReferencedTableName,
		[DatabaseColumn("ReferencedColumn", DbType.String)]
		ReferencedColumn,
		[DatabaseColumn("ReferencedKey", DbType.String)]
		ReferencedKey,
		/// <summary>
		/// Order is Int32 in this view, unlike the Boolean Order in viewschemaIndexesTable.
		/// </summary>
		[DatabaseColumn("Order", DbType.Int32)]
		Order,
		[DatabaseColumn("FillFactor", DbType.Int32)]
		FillFactor,
		[DatabaseColumn("Checked", DbType.Boolean, AllowDBNull = false)]
		Checked,
		[DatabaseColumn("Clustered", DbType.Boolean, AllowDBNull = false)]
		Clustered,
		[DatabaseColumn("ExcludeReplication", DbType.Boolean, AllowDBNull = false)]
		ExcludeReplication,
		[DatabaseColumn("IsUpdateCascade", DbType.Boolean, AllowDBNull = false)]
		IsUpdateCascade,
		[DatabaseColumn("IsDeleteCascade", DbType.Boolean, AllowDBNull = false)]
		IsDeleteCascade,
		/// <summary>
		/// ID is the last member, with value 15, rather than the first as in most tbl enums. It
		/// leaves AllowDBNull at the default.
		/// </summary>
		[DatabaseColumn("ID", DbType.Int32)]
		ID
	}
	#endregion
	
	#region Table class viewschemaRulesTable
	/// <summary>
	/// Models the structure of table 'viewschemaRules'
	/// </summary>
	[DatabaseTable("viewschemaRules")]
	public enum viewschemaRulesTable
	{
		[DatabaseColumn("Name", DbType.String)]
		Name,
		[DatabaseColumn("Owner", DbType.String)]
		Owner,
		[DatabaseColumn("CreateDate", DbType.DateTime)]
		CreateDate,
		[DatabaseColumn("Text", DbType.String)]
		Text,
		[DatabaseColumn("SQLScript", DbType.String)]
		SQLScript
	}
	#endregion
	
	#region Table class viewschemaServerTable
	/// <summary>
	/// Models the structure of table 'viewschemaServer'
	/// </summary>
	[DatabaseTable("viewschemaServer")]
	public enum viewschemaServerTable
	{
		[DatabaseColumn("ServerName", DbType.String)]
		ServerName,
		[DatabaseColumn("Edition", DbType.String)]
		Edition,
		/// <summary>
		/// EngineEdition, NumLicenses and ProcessID are the only Int32 columns here.
		/// ProductVersion, ProductLevel, LicenseType and the other non-Boolean columns are declared
		/// as strings, not numbers.
		/// </summary>
		[DatabaseColumn("EngineEdition", DbType.Int32)]
		EngineEdition,
		[DatabaseColumn("ProductLevel", DbType.String)]
		ProductLevel,
		[DatabaseColumn("ProductVersion", DbType.String)]
		ProductVersion,
		[DatabaseColumn("MachineName", DbType.String)]
		MachineName,
		[DatabaseColumn("InstanceName", DbType.String)]
		InstanceName,
		[DatabaseColumn("Collation", DbType.String)]
		Collation,
		/// <summary>
		/// The five Is-prefixed Boolean columns all set AllowDBNull = false, consistent with every
		/// Boolean column in the viewschema enums.
		/// </summary>
		[DatabaseColumn("IsClustered", DbType.Boolean, AllowDBNull = false)]
		IsClustered,
		[DatabaseColumn("IsFullTextInstalled", DbType.Boolean, AllowDBNull = false)]
		IsFullTextInstalled,
		[DatabaseColumn("IsIntegratedSecurityOnly", DbType.Boolean, AllowDBNull = false)]
		IsIntegratedSecurityOnly,
		[DatabaseColumn("IsSingleUser", DbType.Boolean, AllowDBNull = false)]
		IsSingleUser,
		[DatabaseColumn("IsSyncWithBackup", DbType.Boolean, AllowDBNull = false)]
		IsSyncWithBackup,
		[DatabaseColumn("LicenseType", DbType.String)]
		LicenseType,
		[DatabaseColumn("NumLicenses", DbType.Int32)]
		NumLicenses,
		[DatabaseColumn("ProcessID", DbType.Int32)]
		ProcessID
	}
	#endregion
}
