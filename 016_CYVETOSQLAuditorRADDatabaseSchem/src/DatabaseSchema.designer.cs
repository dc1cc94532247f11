namespace CYVETO.SQLAuditor.RAD.DatabaseSchema {
	using global::RAD.AppFramework.Reflection;
	using System;
	
	
	[DatabaseTableAttribute("gp_schemaServer_SelectAll")]
	public enum gp_schemaServer_SelectAllTable {
		[DatabaseColumnAttribute("ServerName", System.Data.DbType.String)]
		ServerName = 0,
		[DatabaseColumnAttribute("Edition", System.Data.DbType.String)]
		Edition = 1,
		[DatabaseColumnAttribute("EngineEdition", System.Data.DbType.Int32)]
		EngineEdition = 2,
		[DatabaseColumnAttribute("ProductLevel", System.Data.DbType.String)]
		ProductLevel = 3,
		[DatabaseColumnAttribute("ProductVersion", System.Data.DbType.String)]
		ProductVersion = 4,
		[DatabaseColumnAttribute("MachineName", System.Data.DbType.String)]
		MachineName = 5,
		[DatabaseColumnAttribute("InstanceName", System.Data.DbType.String)]
		InstanceName = 6,
		[DatabaseColumnAttribute("Collation", System.Data.DbType.String)]
		Collation = 7,
		[DatabaseColumnAttribute("IsClustered", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsClustered = 8,
		[DatabaseColumnAttribute("IsFullTextInstalled", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsFullTextInstalled = 9,
		[DatabaseColumnAttribute("IsIntegratedSecurityOnly", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsIntegratedSecurityOnly = 10,
		[DatabaseColumnAttribute("IsSingleUser", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsSingleUser = 11,
		[DatabaseColumnAttribute("IsSyncWithBackup", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsSyncWithBackup = 12,
		[DatabaseColumnAttribute("LicenseType", System.Data.DbType.String)]
		LicenseType = 13,
		[DatabaseColumnAttribute("NumLicenses", System.Data.DbType.Int32)]
		NumLicenses = 14,
		[DatabaseColumnAttribute("ProcessID", System.Data.DbType.Int32)]
		ProcessID = 15,
	}
	
	[DatabaseTableAttribute("gp_schemaStoredProceduresParameters_SelectAll")]
	public enum gp_schemaStoredProceduresParameters_SelectAllTable {
		[DatabaseColumnAttribute("ID", System.Data.DbType.Int32)]
		ID = 0,
		[DatabaseColumnAttribute("Order", System.Data.DbType.Int32)]
		Order = 1,
		[DatabaseColumnAttribute("ParameterName", System.Data.DbType.String)]
		ParameterName = 2,
		[DatabaseColumnAttribute("ParameterType", System.Data.DbType.String)]
		ParameterType = 3,
		[DatabaseColumnAttribute("ParameterLength", System.Data.DbType.Int32)]
		ParameterLength = 4,
		[DatabaseColumnAttribute("OutputParameter", System.Data.DbType.Boolean, AllowDBNull=false)]
		OutputParameter = 5,
	}
	
	[DatabaseTableAttribute("gp_schemaStoredProcedures_SelectAll")]
	public enum gp_schemaStoredProcedures_SelectAllTable {
		[DatabaseColumnAttribute("ID", System.Data.DbType.Int32)]
		ID = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("Owner", System.Data.DbType.String)]
		Owner = 2,
		[DatabaseColumnAttribute("CreateDate", System.Data.DbType.DateTime)]
		CreateDate = 3,
		[DatabaseColumnAttribute("Encrypted", System.Data.DbType.Boolean, AllowDBNull=false)]
		Encrypted = 4,
		[DatabaseColumnAttribute("StartUp", System.Data.DbType.Boolean, AllowDBNull=false)]
		StartUp = 5,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 6,
	}
	
	[DatabaseTableAttribute("gp_schemaTables_SelectAll")]
	public enum gp_schemaTables_SelectAllTable {
		[DatabaseColumnAttribute("Owner", System.Data.DbType.String)]
		Owner = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("ID", System.Data.DbType.Int32)]
		ID = 2,
		[DatabaseColumnAttribute("CreateDate", System.Data.DbType.DateTime)]
		CreateDate = 3,
		[DatabaseColumnAttribute("DataSpaceUsed", System.Data.DbType.Int32)]
		DataSpaceUsed = 4,
		[DatabaseColumnAttribute("Rows", System.Data.DbType.Int32)]
		Rows = 5,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 6,
	}
	
	[DatabaseTableAttribute("gp_schemaTriggers_SelectAll")]
	public enum gp_schemaTriggers_SelectAllTable {
		[DatabaseColumnAttribute("TriggerOwner", System.Data.DbType.String)]
		TriggerOwner = 0,
		[DatabaseColumnAttribute("TriggerName", System.Data.DbType.String)]
		TriggerName = 1,
		[DatabaseColumnAttribute("TriggerFor", System.Data.DbType.String)]
		TriggerFor = 2,
		[DatabaseColumnAttribute("TriggerForOwner", System.Data.DbType.String)]
		TriggerForOwner = 3,
		[DatabaseColumnAttribute("TriggerForName", System.Data.DbType.String)]
		TriggerForName = 4,
		[DatabaseColumnAttribute("CreateDate", System.Data.DbType.DateTime)]
		CreateDate = 5,
		[DatabaseColumnAttribute("Insert", System.Data.DbType.Boolean, AllowDBNull=false)]
		Insert = 6,
		[DatabaseColumnAttribute("Update", System.Data.DbType.Boolean, AllowDBNull=false)]
		Update = 7,
		[DatabaseColumnAttribute("Delete", System.Data.DbType.Boolean, AllowDBNull=false)]
		Delete = 8,
		[DatabaseColumnAttribute("Type", System.Data.DbType.String)]
		Type = 9,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 10,
	}
	
	[DatabaseTableAttribute("gp_schemaUserDataTypes_SelectAll")]
	public enum gp_schemaUserDataTypes_SelectAllTable {
		[DatabaseColumnAttribute("Owner", System.Data.DbType.String)]
		Owner = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("AllowNulls", System.Data.DbType.Boolean, AllowDBNull=false)]
		AllowNulls = 2,
		[DatabaseColumnAttribute("AllowIdentity", System.Data.DbType.Boolean, AllowDBNull=false)]
		AllowIdentity = 3,
		[DatabaseColumnAttribute("BaseType", System.Data.DbType.String)]
		BaseType = 4,
		[DatabaseColumnAttribute("Length", System.Data.DbType.Int32)]
		Length = 5,
		[DatabaseColumnAttribute("NumericPrecision", System.Data.DbType.Int32)]
		NumericPrecision = 6,
		[DatabaseColumnAttribute("NumericScale", System.Data.DbType.Int32)]
		NumericScale = 7,
		[DatabaseColumnAttribute("Rule", System.Data.DbType.String)]
		Rule = 8,
		[DatabaseColumnAttribute("RuleOwner", System.Data.DbType.String)]
		RuleOwner = 9,
		[DatabaseColumnAttribute("Default", System.Data.DbType.String)]
		Default = 10,
		[DatabaseColumnAttribute("DefaultOwner", System.Data.DbType.String)]
		DefaultOwner = 11,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 12,
	}
	
	[DatabaseTableAttribute("gp_schemaUserDefinedFunctions_SelectAll")]
	public enum gp_schemaUserDefinedFunctions_SelectAllTable {
		[DatabaseColumnAttribute("ID", System.Data.DbType.Int32)]
		ID = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("Owner", System.Data.DbType.String)]
		Owner = 2,
		[DatabaseColumnAttribute("CreateDate", System.Data.DbType.DateTime)]
		CreateDate = 3,
		[DatabaseColumnAttribute("Encrypted", System.Data.DbType.Boolean, AllowDBNull=false)]
		Encrypted = 4,
		[DatabaseColumnAttribute("IsDeterministic", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsDeterministic = 5,
		[DatabaseColumnAttribute("IsSchemaBound", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsSchemaBound = 6,
		[DatabaseColumnAttribute("Type", System.Data.DbType.String)]
		Type = 7,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 8,
	}
	
	[DatabaseTableAttribute("gp_schemaVersionTemp_SelectAll")]
	public enum gp_schemaVersionTemp_SelectAllTable {
		[DatabaseColumnAttribute("id", System.Data.DbType.Int32)]
		id = 0,
		[DatabaseColumnAttribute("schema_ver", System.Data.DbType.Int32)]
		schema_ver = 1,
	}
	
	[DatabaseTableAttribute("gp_schemaVersion_SelectAll")]
	public enum gp_schemaVersion_SelectAllTable {
		[DatabaseColumnAttribute("id", System.Data.DbType.Int32)]
		id = 0,
		[DatabaseColumnAttribute("schema_ver", System.Data.DbType.Int32)]
		schema_ver = 1,
	}
	
	[DatabaseTableAttribute("gp_schemaViews_SelectAll")]
	public enum gp_schemaViews_SelectAllTable {
		[DatabaseColumnAttribute("Owner", System.Data.DbType.String)]
		Owner = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("CreateDate", System.Data.DbType.DateTime)]
		CreateDate = 2,
		[DatabaseColumnAttribute("SQLScript", System.Data.DbType.String)]
		SQLScript = 3,
		[DatabaseColumnAttribute("Verified", System.Data.DbType.Boolean, AllowDBNull=false)]
		Verified = 4,
		[DatabaseColumnAttribute("ViewProblem", System.Data.DbType.String)]
		ViewProblem = 5,
	}
	
	[DatabaseTableAttribute("gp_tblMenu_SelectAll")]
	public enum gp_tblMenu_SelectAllTable {
		[DatabaseColumnAttribute("MenuID", System.Data.DbType.Int32)]
		MenuID = 0,
		[DatabaseColumnAttribute("MenuName", System.Data.DbType.String)]
		MenuName = 1,
		[DatabaseColumnAttribute("Category", System.Data.DbType.String)]
		Category = 2,
		[DatabaseColumnAttribute("ParentMenuID", System.Data.DbType.Int32)]
		ParentMenuID = 3,
		[DatabaseColumnAttribute("Level", System.Data.DbType.Int32)]
		Level = 4,
		[DatabaseColumnAttribute("URL", System.Data.DbType.String)]
		URL = 5,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 6,
		[DatabaseColumnAttribute("ImageListIndex", System.Data.DbType.Int32)]
		ImageListIndex = 7,
		[DatabaseColumnAttribute("LastSelected", System.Data.DbType.Boolean, AllowDBNull=false)]
		LastSelected = 8,
	}
	
	[DatabaseTableAttribute("gp_tblOptionNamingConventions_SelectAll")]
	public enum gp_tblOptionNamingConventions_SelectAllTable {
		[DatabaseColumnAttribute("PrefixID", System.Data.DbType.String)]
		PrefixID = 0,
		[DatabaseColumnAttribute("ObjectType", System.Data.DbType.String)]
		ObjectType = 1,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 2,
		[DatabaseColumnAttribute("PrefixValue", System.Data.DbType.String)]
		PrefixValue = 3,
		[DatabaseColumnAttribute("PrefixDefaultValue", System.Data.DbType.String)]
		PrefixDefaultValue = 4,
		[DatabaseColumnAttribute("OrderByIndex", System.Data.DbType.Int32)]
		OrderByIndex = 5,
	}
	
	[DatabaseTableAttribute("gp_tblOptionStandardColumns_SelectAll")]
	public enum gp_tblOptionStandardColumns_SelectAllTable {
		[DatabaseColumnAttribute("ColumnID", System.Data.DbType.Int32, AllowDBNull=false)]
		ColumnID = 0,
		[DatabaseColumnAttribute("ColumnName", System.Data.DbType.String)]
		ColumnName = 1,
		[DatabaseColumnAttribute("Datatype", System.Data.DbType.String)]
		Datatype = 2,
		[DatabaseColumnAttribute("DefaultValue", System.Data.DbType.String)]
		DefaultValue = 3,
		[DatabaseColumnAttribute("AllowNulls", System.Data.DbType.Boolean, AllowDBNull=false)]
		AllowNulls = 4,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 5,
		[DatabaseColumnAttribute("WithCheck", System.Data.DbType.Boolean, AllowDBNull=false)]
		WithCheck = 6,
		[DatabaseColumnAttribute("DataLength", System.Data.DbType.Int32)]
		DataLength = 7,
	}
	
	[DatabaseTableAttribute("gp_tblOptionStandardDescriptions_SelectAll")]
	public enum gp_tblOptionStandardDescriptions_SelectAllTable {
		[DatabaseColumnAttribute("ID", System.Data.DbType.Int32, AllowDBNull=false)]
		ID = 0,
		[DatabaseColumnAttribute("StandardName", System.Data.DbType.String)]
		StandardName = 1,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 2,
	}
	
	[DatabaseTableAttribute("gp_tblOptionsDataType_SelectAll")]
	public enum gp_tblOptionsDataType_SelectAllTable {
		[DatabaseColumnAttribute("DataTypeID", System.Data.DbType.Int32, AllowDBNull=false)]
		DataTypeID = 0,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 1,
		[DatabaseColumnAttribute("DataLength", System.Data.DbType.Int16)]
		DataLength = 2,
		[DatabaseColumnAttribute("Changeable", System.Data.DbType.Boolean, AllowDBNull=false)]
		Changeable = 3,
	}
	
	[DatabaseTableAttribute("gp_tblOptions_SelectAll")]
	public enum gp_tblOptions_SelectAllTable {
		[DatabaseColumnAttribute("OptionID", System.Data.DbType.String)]
		OptionID = 0,
		[DatabaseColumnAttribute("OptionValue", System.Data.DbType.String)]
		OptionValue = 1,
	}
	
	[DatabaseTableAttribute("gp_tblReport_SelectAll")]
	public enum gp_tblReport_SelectAllTable {
		[DatabaseColumnAttribute("ReportItemID", System.Data.DbType.Int32, AllowDBNull=false)]
		ReportItemID = 0,
		[DatabaseColumnAttribute("ObjectID", System.Data.DbType.Int32)]
		ObjectID = 1,
		[DatabaseColumnAttribute("Name", System.Data.DbType.String)]
		Name = 2,
		[DatabaseColumnAttribute("CategoryID", System.Data.DbType.Int32)]
		CategoryID = 3,
		[DatabaseColumnAttribute("Summary", System.Data.DbType.String)]
		Summary = 4,
		[DatabaseColumnAttribute("RuleID", System.Data.DbType.String)]
		RuleID = 5,
		[DatabaseColumnAttribute("ParentName", System.Data.DbType.String)]
		ParentName = 6,
		[DatabaseColumnAttribute("ObjectName", System.Data.DbType.String)]
		ObjectName = 7,
	}
	
	[DatabaseTableAttribute("gp_tblReservedWordSource_SelectAll")]
	public enum gp_tblReservedWordSource_SelectAllTable {
		[DatabaseColumnAttribute("KeywordSourceID", System.Data.DbType.Int32, AllowDBNull=false)]
		KeywordSourceID = 0,
		[DatabaseColumnAttribute("KeywordSourceDesc", System.Data.DbType.String)]
		KeywordSourceDesc = 1,
	}
	
	[DatabaseTableAttribute("gp_tblReservedWords_SelectAll")]
	public enum gp_tblReservedWords_SelectAllTable {
		[DatabaseColumnAttribute("KeywordID", System.Data.DbType.String)]
		KeywordID = 0,
		[DatabaseColumnAttribute("KeywordSourceID", System.Data.DbType.Int32)]
		KeywordSourceID = 1,
	}
	
	[DatabaseTableAttribute("gp_tblRuleCategory_SelectAll")]
	public enum gp_tblRuleCategory_SelectAllTable {
		[DatabaseColumnAttribute("CategoryID", System.Data.DbType.Int32)]
		CategoryID = 0,
		[DatabaseColumnAttribute("CategoryName", System.Data.DbType.String)]
		CategoryName = 1,
	}
	
	[DatabaseTableAttribute("gp_tblRuleExcept_SelectAll")]
	public enum gp_tblRuleExcept_SelectAllTable {
		[DatabaseColumnAttribute("ExceptID", System.Data.DbType.String)]
		ExceptID = 0,
		[DatabaseColumnAttribute("RuleID", System.Data.DbType.String)]
		RuleID = 1,
		[DatabaseColumnAttribute("ObjectID", System.Data.DbType.Int32)]
		ObjectID = 2,
	}
	
	[DatabaseTableAttribute("gp_tblRuleSQL_SelectAll")]
	public enum gp_tblRuleSQL_SelectAllTable {
		[DatabaseColumnAttribute("RuleSQLID", System.Data.DbType.String)]
		RuleSQLID = 0,
		[DatabaseColumnAttribute("ServerVersion", System.Data.DbType.String)]
		ServerVersion = 1,
		[DatabaseColumnAttribute("SQLStatement", System.Data.DbType.String)]
		SQLStatement = 2,
	}
	
	[DatabaseTableAttribute("gp_tblRule_SelectAll")]
	public enum gp_tblRule_SelectAllTable {
		[DatabaseColumnAttribute("RuleID", System.Data.DbType.String)]
		RuleID = 0,
		[DatabaseColumnAttribute("SortOrder", System.Data.DbType.Int16)]
		SortOrder = 1,
		[DatabaseColumnAttribute("Title", System.Data.DbType.String)]
		Title = 2,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 3,
		[DatabaseColumnAttribute("ReasonURL", System.Data.DbType.String)]
		ReasonURL = 4,
		[DatabaseColumnAttribute("CategoryID", System.Data.DbType.Int32)]
		CategoryID = 5,
		[DatabaseColumnAttribute("WizardDescription", System.Data.DbType.String)]
		WizardDescription = 6,
		[DatabaseColumnAttribute("ScriptActionDescription", System.Data.DbType.String)]
		ScriptActionDescription = 7,
		[DatabaseColumnAttribute("HasToBeProcessed", System.Data.DbType.Boolean, AllowDBNull=false)]
		HasToBeProcessed = 8,
		[DatabaseColumnAttribute("IsProcessed", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsProcessed = 9,
		[DatabaseColumnAttribute("IsEnabled", System.Data.DbType.Boolean, AllowDBNull=false)]
		IsEnabled = 10,
	}
	
	[DatabaseTableAttribute("qryIndexFileGroup")]
	public enum qryIndexFileGroupTable {
		[DatabaseColumnAttribute("FileGroup", System.Data.DbType.String)]
		FileGroup = 0,
		[DatabaseColumnAttribute("FileGroupCount", System.Data.DbType.Int32)]
		FileGroupCount = 1,
	}
	
	[DatabaseTableAttribute("qryMenuLevel1")]
	public enum qryMenuLevel1Table {
		[DatabaseColumnAttribute("MenuID", System.Data.DbType.Int32)]
		MenuID = 0,
		[DatabaseColumnAttribute("MenuName", System.Data.DbType.String)]
		MenuName = 1,
		[DatabaseColumnAttribute("Category", System.Data.DbType.String)]
		Category = 2,
		[DatabaseColumnAttribute("ParentMenuID", System.Data.DbType.Int32)]
		ParentMenuID = 3,
		[DatabaseColumnAttribute("Level", System.Data.DbType.Int32)]
		Level = 4,
		[DatabaseColumnAttribute("URL", System.Data.DbType.String)]
		URL = 5,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 6,
		[DatabaseColumnAttribute("ImageListIndex", System.Data.DbType.Int32)]
		ImageListIndex = 7,
		[DatabaseColumnAttribute("LastSelected", System.Data.DbType.Boolean, AllowDBNull=false)]
		LastSelected = 8,
	}
	
	[DatabaseTableAttribute("qryMenuLevel2")]
	public enum qryMenuLevel2Table {
		[DatabaseColumnAttribute("MenuID", System.Data.DbType.Int32)]
		MenuID = 0,
		[DatabaseColumnAttribute("MenuName", System.Data.DbType.String)]
		MenuName = 1,
		[DatabaseColumnAttribute("Category", System.Data.DbType.String)]
		Category = 2,
		[DatabaseColumnAttribute("ParentMenuID", System.Data.DbType.Int32)]
		ParentMenuID = 3,
		[DatabaseColumnAttribute("Level", System.Data.DbType.Int32)]
		Level = 4,
		[DatabaseColumnAttribute("URL", System.Data.DbType.String)]
		URL = 5,
		[DatabaseColumnAttribute("Description", System.Data.DbType.String)]
		Description = 6,
		[DatabaseColumnAttribute("ImageListIndex", System.Data.DbType.Int32)]
		ImageListIndex = 7,
		[DatabaseColumnAttribute("LastSelected", System.Data.DbType.Boolean, AllowDBNull=false)]
		LastSelected = 8,
	}
	
	[DatabaseTableAttribute("qryOptionStandardColumns_Timestamp")]
	public enum qryOptionStandardColumns_TimestampTable {
		[DatabaseColumnAttribute("ColumnName", System.Data.DbType.String)]
		ColumnName = 0,
	}
}
