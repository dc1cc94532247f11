-- NorreTorData2002.mdb: rules, options, menus, report rows, the schema read from SQL Server
-- (here the sample database that "No database" mode audits) and the saved queries the code runs.
CREATE TABLE [tblRule] (
  [RuleID] TEXT(50),
  [SortOrder] SHORT,
  [Title] TEXT(255),
  [Description] MEMO,
  [ReasonURL] TEXT(255),
  [CategoryID] LONG,
  [WizardDescription] TEXT(50),
  [ScriptActionDescription] TEXT(255),
  [HasToBeProcessed] BIT,
  [IsProcessed] BIT,
  [IsEnabled] BIT,
  [RecordAffected] TEXT(50),
  [ProcessSummary] MEMO,
  [RuleUnselectedReasonID] SHORT,
  [RuleIntID] SHORT,
  [TotalTimes] LONG,
  [SelectedTimes] LONG,
  [ImplementedTimes] LONG,
  [AgreeTimes] LONG,
  [DisagreeTimes] LONG,
  [TooHardToImplementTimes] LONG,
  [IgnoreTimes] LONG,
  [DontUnderstandTimes] LONG,
  [HTMLMessageWhyScriptCantAlwaysRun] MEMO,
  [ShouldRefreshSchemaBeforeGenerateScript] BIT,
  [TimeTaken] LONG,
  CONSTRAINT [PK_tblRule] PRIMARY KEY ([RuleID]));
CREATE TABLE [tblRuleCategory] (
  [CategoryID] LONG,
  [CategoryName] TEXT(50),
  CONSTRAINT [PK_tblRuleCategory] PRIMARY KEY ([CategoryID]));
CREATE TABLE [tblRuleSQL] (
  [RuleSQLID] TEXT(20),
  [ServerVersion] TEXT(15),
  [SQLStatement] MEMO,
  CONSTRAINT [PK_tblRuleSQL] PRIMARY KEY ([RuleSQLID], [ServerVersion]));
CREATE TABLE [tblReport] (
  [ReportItemID] COUNTER,
  [ObjectID] LONG,
  [Name] TEXT(255) DEFAULT '',
  [CategoryID] LONG,
  [Summary] MEMO,
  [RuleID] TEXT(50),
  [ParentName] TEXT(255) DEFAULT '',
  [ObjectName] TEXT(255),
  CONSTRAINT [PK_tblReport] PRIMARY KEY ([ReportItemID]));
CREATE INDEX [IX_tblReport_RuleID] ON [tblReport] ([RuleID]);
CREATE TABLE [tblOptions] (
  [OptionID] TEXT(50),
  [OptionValue] TEXT(255),
  CONSTRAINT [PK_tblOptions] PRIMARY KEY ([OptionID]));
CREATE TABLE [tblOptionNamingConventions] (
  [PrefixID] TEXT(10),
  [ObjectType] TEXT(16),
  [Description] TEXT(25),
  [PrefixValue] TEXT(255),
  [PrefixDefaultValue] TEXT(10),
  [OrderByIndex] LONG,
  [ExcludedPrefixValue] TEXT(255),
  [ExcludedPrefixDefaultValue] TEXT(50),
  CONSTRAINT [PK_tblOptionNamingConventions] PRIMARY KEY ([PrefixID]));
CREATE TABLE [tblOptionStandardColumns] (
  [ColumnID] COUNTER,
  [ColumnName] TEXT(50),
  [Datatype] TEXT(50),
  [DefaultValue] TEXT(50),
  [AllowNulls] BIT,
  [Description] TEXT(255),
  [WithCheck] BIT,
  [DataLength] LONG,
  CONSTRAINT [PK_tblOptionStandardColumns] PRIMARY KEY ([ColumnID]));
CREATE TABLE [tblReservedWords] (
  [KeywordID] TEXT(50),
  [KeywordSourceID] LONG,
  [IsExcluded] BIT,
  CONSTRAINT [PK_tblReservedWords] PRIMARY KEY ([KeywordID]));
CREATE TABLE [tblMenu] (
  [MenuID] LONG,
  [MenuName] TEXT(255),
  [Category] TEXT(50),
  [ParentMenuID] LONG,
  [Level] LONG,
  [URL] TEXT(255),
  [Description] MEMO,
  [ImageListIndex] LONG,
  [LastSelected] BIT,
  CONSTRAINT [PK_tblMenu] PRIMARY KEY ([MenuID]));
CREATE TABLE [tblVoteHistory] (
  [RuleID] LONG,
  [ContactID] LONG);
CREATE TABLE [RuleVoteCachedData] (
  [RuleVoteCachedDataID] COUNTER,
  [CYVETOContactID] LONG,
  [RuleIntID] SHORT,
  [RuleOpinionID] LONG,
  CONSTRAINT [PK_RuleVoteCachedData] PRIMARY KEY ([RuleVoteCachedDataID]));
CREATE TABLE [RuleUsageQueue] (
  [RuleUsageQueueID] COUNTER,
  [RuleIntID] SHORT,
  [SQLServerName] TEXT(64),
  [DatabaseName] TEXT(64),
  [RuleOpinionID] LONG,
  [IsSelected] BIT,
  [IsImplemented] BIT,
  [CYVETOContactID] LONG,
  [CYVETOLoginString] TEXT(255),
  CONSTRAINT [PK_RuleUsageQueue] PRIMARY KEY ([RuleUsageQueueID]));
CREATE TABLE [_zsVersion] (
  [DateCreated] DATETIME,
  [Version] TEXT(20),
  [Developer] TEXT(50),
  [RequiredChangeID] LONG,
  [Note] MEMO,
  [DateUpdated] DATETIME,
  [EmpUpdated] TEXT(150),
  CONSTRAINT [PK__zsVersion] PRIMARY KEY ([DateCreated]));
CREATE TABLE [schemaServer] (
  [ServerName] TEXT(255),
  [Edition] TEXT(128),
  [EngineEdition] LONG,
  [ProductLevel] TEXT(255),
  [ProductVersion] TEXT(255),
  [MachineName] TEXT(255),
  [InstanceName] TEXT(255),
  [Collation] TEXT(255),
  [IsClustered] BIT,
  [IsFullTextInstalled] BIT,
  [IsIntegratedSecurityOnly] BIT,
  [IsSingleUser] BIT,
  [IsSyncWithBackup] BIT,
  [LicenseType] TEXT(255),
  [NumLicenses] LONG,
  [ProcessID] LONG);
CREATE TABLE [schemaDatabases] (
  [DatabaseServer] TEXT(255),
  [DatabaseName] TEXT(255),
  [DatabaseCurrent] BIT,
  [Version] TEXT(255),
  [Collation] TEXT(255),
  [TimesProcessed] LONG,
  [SecondsAverage] LONG,
  [LastProcessedDate] DATETIME,
  CONSTRAINT [PK_schemaDatabases] PRIMARY KEY ([DatabaseServer], [DatabaseName]));
CREATE TABLE [schemaTables] (
  [Owner] TEXT(255),
  [Name] TEXT(255),
  [ID] LONG,
  [CreateDate] DATETIME,
  [DataSpaceUsed] LONG,
  [Rows] LONG,
  [SQLScript] MEMO,
  CONSTRAINT [PK_schemaTables] PRIMARY KEY ([Owner], [Name]));
CREATE TABLE [schemaColumns] (
  [ObjectOwner] TEXT(255),
  [ObjectName] TEXT(255),
  [Name] TEXT(255),
  [ObjectType] TEXT(255),
  [Key] BIT,
  [Datatype] TEXT(255),
  [Length] LONG,
  [Precision] LONG,
  [Scale] LONG,
  [Allow_Nulls] BIT,
  [Default_Value] TEXT(255),
  [Default_Object] BIT,
  [Default_Owner] TEXT(255),
  [Rule] TEXT(255),
  [Rule_Owner] TEXT(255),
  [Identity] BIT,
  [Identity_Seed] LONG,
  [Identity_Increment] LONG,
  [Is_RowGUID] BIT,
  [Formula] TEXT(255),
  [Collation] TEXT(255),
  [Description] TEXT(255),
  [Order] LONG,
  [RecCount] LONG,
  [UniqueCount] LONG,
  [UniquePercentage] SHORT,
  [IsClusteredIndexCandidate] BIT,
  [EmptyNotNULLStringCount] LONG,
  CONSTRAINT [PK_schemaColumns] PRIMARY KEY ([ObjectOwner], [ObjectName], [Name]));
CREATE TABLE [schemaConstraints] (
  [TableName] TEXT(255),
  [TableOwner] TEXT(255),
  [ConstraintName] TEXT(255),
  [Text] MEMO,
  [Checked] BIT,
  [Exclude] BIT,
  CONSTRAINT [PK_schemaConstraints] PRIMARY KEY ([TableName], [TableOwner], [ConstraintName]));
CREATE TABLE [schemaDefaults] (
  [Name] TEXT(255),
  [Owner] TEXT(255),
  [CreateDate] DATETIME,
  [Text] TEXT(255),
  [SQLScript] MEMO,
  CONSTRAINT [PK_schemaDefaults] PRIMARY KEY ([Name], [Owner]));
CREATE TABLE [schemaDependants] (
  [DepFor] TEXT(255),
  [Owner] TEXT(255),
  [Name] TEXT(255),
  [Sequence] LONG,
  [ParentDep] BIT,
  [ObjectName] TEXT(255),
  [ObjectOwner] TEXT(255),
  [ObjectType] LONG);
CREATE TABLE [schemaExtendedProperties] (
  [Level0Type] TEXT(255),
  [Level0Name] TEXT(255),
  [Level1Type] TEXT(255),
  [Level1Name] TEXT(255),
  [Level2Type] TEXT(255),
  [Level2Name] TEXT(255),
  [Name] TEXT(255),
  [Value] MEMO);
CREATE TABLE [schemaIndexes] (
  [ObjectType] TEXT(255),
  [ObjectOwner] TEXT(255),
  [ObjectName] TEXT(255),
  [Name] TEXT(255),
  [ColumnName] TEXT(255),
  [Size] LONG,
  [FillFactor] LONG,
  [IsOnComputed] BIT,
  [NoRecompute] BIT,
  [Clustered] BIT,
  [PrimaryKey] BIT,
  [UniqueIndex] BIT,
  [UniqueConstraint] BIT,
  [Pad] BIT,
  [Ignoredup] BIT,
  [Order] BIT,
  [ColumnOrder] LONG,
  [FileGroup] TEXT(128),
  [SQLScript] MEMO,
  CONSTRAINT [PK_schemaIndexes] PRIMARY KEY ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName]));
CREATE TABLE [schemaKeys] (
  [ObjectOwner] TEXT(255),
  [ObjectName] TEXT(255),
  [Name] TEXT(255),
  [KeyColumn] TEXT(255),
  [ReferencedTableOwner] TEXT(255),
  [ReferencedTableName] TEXT(255),
  [ReferencedColumn] TEXT(255),
  [ReferencedKey] TEXT(255),
  [Order] LONG,
  [FillFactor] LONG,
  [Checked] BIT,
  [Clustered] BIT,
  [ExcludeReplication] BIT,
  [IsUpdateCascade] BIT,
  [IsDeleteCascade] BIT,
  [ID] LONG,
  CONSTRAINT [PK_schemaKeys] PRIMARY KEY ([ObjectOwner], [ObjectName], [Name], [KeyColumn], [ReferencedTableOwner], [ReferencedTableName], [ReferencedColumn], [Order]));
CREATE TABLE [schemaRules] (
  [Name] TEXT(255),
  [Owner] TEXT(255),
  [CreateDate] DATETIME,
  [Text] TEXT(255),
  [SQLScript] MEMO);
CREATE TABLE [schemaStoredProcedures] (
  [ID] LONG,
  [Name] TEXT(255),
  [Owner] TEXT(255),
  [CreateDate] DATETIME,
  [Encrypted] BIT,
  [StartUp] BIT,
  [SQLScript] MEMO);
CREATE TABLE [schemaStoredProceduresParameters] (
  [ID] LONG,
  [Order] LONG,
  [ParameterName] TEXT(255),
  [ParameterType] TEXT(255),
  [ParameterLength] LONG,
  [OutputParameter] BIT);
CREATE TABLE [schemaTriggers] (
  [TriggerOwner] TEXT(255),
  [TriggerName] TEXT(255),
  [TriggerFor] TEXT(255),
  [TriggerForOwner] TEXT(255),
  [TriggerForName] TEXT(255),
  [CreateDate] DATETIME,
  [Insert] BIT,
  [Update] BIT,
  [Delete] BIT,
  [Type] TEXT(255),
  [SQLScript] MEMO);
CREATE TABLE [schemaUserDataTypes] (
  [Owner] TEXT(255),
  [Name] TEXT(255),
  [AllowNulls] BIT,
  [AllowIdentity] BIT,
  [BaseType] TEXT(255),
  [Length] LONG,
  [NumericPrecision] LONG,
  [NumericScale] LONG,
  [Rule] TEXT(255),
  [RuleOwner] TEXT(255),
  [Default] TEXT(255),
  [DefaultOwner] TEXT(255),
  [SQLScript] MEMO);
CREATE TABLE [schemaUserDefinedFunctions] (
  [ID] LONG,
  [Name] TEXT(255),
  [Owner] TEXT(255),
  [CreateDate] DATETIME,
  [Encrypted] BIT,
  [IsDeterministic] BIT,
  [IsSchemaBound] BIT,
  [Type] TEXT(255),
  [SQLScript] MEMO);
CREATE TABLE [schemaViews] (
  [Owner] TEXT(255),
  [Name] TEXT(255),
  [CreateDate] DATETIME,
  [SQLScript] MEMO,
  [Verified] BIT,
  [ViewProblem] TEXT(255));
CREATE TABLE [schemaVersion] (
  [id] LONG,
  [schema_ver] LONG);
CREATE TABLE [schemaVersionTemp] (
  [id] LONG,
  [schema_ver] LONG);
-- Rule categories, as SQLAuditorRuleCollection.LoadRules groups the rules.
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (1, 'Convention');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (2, 'Naming and Design');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (3, 'Datatypes and Nullability');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (4, 'Indexes, Keys and Constraints');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (5, 'Storage');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (6, 'Data Integrity');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (7, 'Stored Procedures');
INSERT INTO [tblRuleCategory] ([CategoryID], [CategoryName]) VALUES (8, 'Misc');
-- One row for each rule SQLAuditorRuleCollection.LoadRules maps; RuleIntID and SortOrder are the rule numbers the Options form's Tags use, and of each group of its choices only the recommended rule is enabled.
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDatatypeDatetimeToSmalldatetime', 1, 'Datetime columns whose data fits smalldatetime use smalldatetime', 'Datetime columns with no value before 1 Jan 1900 or after 6 Jun 2079 and none with seconds or milliseconds, so smalldatetime could hold them; empty columns are listed too.', Null, 3, 'SQL', 'Changes the columns to smalldatetime', True, False, True, '0', '', -1, 1, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectNameHasSpace', 2, 'Object names contain no spaces', 'Tables, columns, views, stored procedures, functions, triggers and indexes whose names contain a space.', Null, 2, 'SQL', 'Renames the objects without their spaces', True, False, True, '0', '', -1, 2, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableMissingStandardColumns', 3, 'Every table has the standard columns (configure in Tools>Options)', 'Tables that lack a standard column of the options or hold it with another datatype.', Null, 4, 'SQL', 'Adds the standard columns', True, False, True, '0', '', -1, 3, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableMissingTimestamp', 4, 'Every table has a timestamp column', 'Tables with no column of the timestamp datatype.', Null, 4, 'Wizard', 'Adds a timestamp column', True, False, True, '0', '', -1, 4, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectNameUnsynchronizedWithScript', 5, 'Object names match the names in their scripts', 'Stored procedures, views and triggers whose name differs from the name in their CREATE script, as after a rename.', Null, 7, 'SQL', 'Recreates the objects', True, False, True, '0', '', -1, 5, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleBitColumnAllowsNull', 6, 'Bit columns do not allow nulls', 'Bit columns that allow NULL values.', Null, 3, 'SQL', 'Makes the columns NOT NULL', True, False, True, '0', '', -1, 6, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectIsOwnedByDbo', 7, 'Objects are owned by dbo', 'Stored procedures, views and triggers not owned by dbo.', Null, 7, 'Information', Null, True, False, True, '0', '', -1, 7, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRowWontFitOnPage', 8, 'Rows fit on a data page', 'Tables whose largest possible row is longer than the 8060 bytes of a page.', Null, 4, 'Information', Null, True, False, True, '0', '', -1, 8, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDatatypeNcharToChar', 9, 'Nchar and char columns use the type chosen (configure in Tools>Options)', 'Columns of the type to change from on the Data Types for Text page: nchar, to become char, or char, to become nchar, for Unicode text.', Null, 3, 'SQL', 'Changes the datatypes', True, False, True, '0', '', -1, 9, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDatatypeNvarcharToVarchar', 10, 'Nvarchar and varchar columns use the type chosen (configure in Tools>Options)', 'Columns of the type to change from on the Data Types for Text page: nvarchar, to become varchar, or varchar, to become nvarchar, for Unicode text.', Null, 3, 'SQL', 'Shortens the columns', True, False, True, '0', '', -1, 10, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDatatypeNtextToText', 11, 'Ntext and text columns use the type chosen (configure in Tools>Options)', 'Columns of the type to change from on the Data Types for Text page: ntext, to become text, or text, to become ntext, for Unicode text.', Null, 3, 'SQL', 'Changes the datatypes', True, False, True, '0', '', -1, 11, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableMissingClusteredIndex', 12, 'Every table has a clustered index', 'Tables with no clustered index, which are stored as heaps.', Null, 4, 'Wizard', 'Adds a clustered index', True, False, True, '0', '', -1, 12, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDatatypeBitToSmallInt', 13, 'Numeric columns use the smallest type chosen (configure in Tools>Options)', 'Bit columns, to become smallint, and as chosen in the options smallint, int and bigint columns whose data fits the next smaller type.', Null, 3, 'SQL', 'Changes the datatypes', True, False, True, '0', '', -1, 13, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableMissingLastModified', 14, 'Every table has a LastModified column', 'Tables without the last-modified column (DateUpdated unless another name is given), which an update trigger keeps current.', Null, 4, 'Wizard', 'Adds the column and its trigger', True, False, True, '0', '', -1, 14, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleCharNoNullAllowEmptyString', 15, 'Character columns have no CHECK constraint against empty strings (configure in Tools>Options)', 'Character columns, other than key, unique and relationship columns, whose CHECK constraint refuses empty strings: with this choice columns are NOT NULL and hold empty strings.', Null, 3, 'SQL', 'Makes the columns NOT NULL with empty strings for nulls', True, False, True, '0', '', -1, 15, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleCharAllowNullNoEmptyString', 16, 'Character columns have a CHECK constraint against empty strings (configure in Tools>Options)', 'Character columns, other than key, unique and relationship columns, without a constraint that refuses empty strings: with this choice columns hold nulls, not empty strings.', Null, 3, 'SQL', 'Allows nulls in place of empty strings and adds the CHECK constraints', True, False, False, '0', '', -1, 16, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleCharNoEmptyStringCheckConstraint', 17, 'Nullable character columns have a CHECK constraint against empty strings (configure in Tools>Options)', 'Nullable character columns, other than key, unique and relationship columns, without a constraint that refuses empty strings.', Null, 3, 'SQL', 'Sets empty strings to nulls and adds the CHECK constraints', True, False, False, '0', '', -1, 17, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataReferentialIntegrityCheck', 18, 'Data has no orphan foreign key values', 'Foreign key column values that are missing from the referenced column.', Null, 6, 'Information', Null, True, False, True, '0', '', -1, 18, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleColumnConsistentPrimaryKey', 19, 'Every table has a key column named after it (configure in Tools>Options)', 'Tables without a column named the table name plus the chosen suffix (ID by default), or, when the options ask for a key, where that column is not a key column.', Null, 2, 'SQL', 'Renames the columns', True, False, True, '0', '', -1, 19, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleColumnPrimaryKeyAsRowGuid', 20, 'Primary keys use the datatype chosen (configure in Tools>Options)', 'Tables with no key column of the type chosen in the options: int or bigint, or a row GUID column.', Null, 4, 'SQL', 'Changes the key datatype', True, False, True, '0', '', -1, 20, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableMissingPrimaryKey', 21, 'Every table has a primary key', 'Tables with no primary key.', Null, 4, 'Wizard', 'Adds a primary key', True, False, True, '0', '', -1, 21, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRowguidColumnHasIndex', 22, 'Uniqueidentifier columns are not indexed', 'Indexes on uniqueidentifier columns, which fragment as rows are added.', Null, 3, 'SQL', 'Drops the indexes', True, False, True, '0', '', -1, 22, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDateDataViolatesUserSettings', 23, 'Date data lies in the range chosen (configure in Tools>Options)', 'Datetime and smalldatetime columns holding values outside the date range of the options.', Null, 6, 'SQL', 'Corrects the dates', True, False, True, '0', '', -1, 23, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleTableLongName', 24, 'Table names are not longer than 24 characters', 'Tables whose names are longer than 24 characters.', Null, 4, 'SQL', 'Lists the tables', True, False, True, '0', '', -1, 24, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataStartsWithEmptyLine', 25, 'Data does not start with an empty line', 'Character and text columns with values that start with a carriage return and a line feed.', Null, 6, 'SQL', 'Removes the empty first line', True, False, True, '0', '', -1, 25, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleCheckInvalidCharactersInData', 26, 'Data has no invalid characters (configure in Tools>Options)', 'Character and text columns holding characters, or words, that the options list as invalid.', Null, 8, 'Information', Null, True, False, True, '0', '', -1, 26, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationMissingOnUpdateCascade', 27, 'Relationships use ON UPDATE CASCADE (configure in Tools>Options)', 'Relationships without ON UPDATE CASCADE, which saves application or stored procedure code.', Null, 6, 'SQL', 'Adds ON UPDATE CASCADE', True, False, True, '0', '', -1, 27, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationUsingOnUpdateCascade', 28, 'Relationships do not use ON UPDATE CASCADE (configure in Tools>Options)', 'Relationships with ON UPDATE CASCADE.', Null, 6, 'SQL', 'Removes ON UPDATE CASCADE', True, False, False, '0', '', -1, 28, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationUsingOnDeleteCascade', 29, 'Relationships do not use ON DELETE CASCADE (configure in Tools>Options)', 'Relationships with ON DELETE CASCADE, which deletes the child rows together with their parent row.', Null, 6, 'SQL', 'Removes ON DELETE CASCADE', True, False, True, '0', '', -1, 29, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationMissingOnDeleteCascade', 30, 'Relationships use ON DELETE CASCADE (configure in Tools>Options)', 'Relationships without ON DELETE CASCADE.', Null, 6, 'SQL', 'Adds ON DELETE CASCADE', True, False, False, '0', '', -1, 30, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationMissingNotForReplication', 31, 'Relationships use NOT FOR REPLICATION (configure in Tools>Options)', 'Relationships without NOT FOR REPLICATION, which lets replicated rows arrive in any order.', Null, 6, 'SQL', 'Adds NOT FOR REPLICATION', True, False, True, '0', '', -1, 31, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleRelationUsingNotForReplication', 32, 'Relationships do not use NOT FOR REPLICATION (configure in Tools>Options)', 'Relationships marked NOT FOR REPLICATION.', Null, 6, 'SQL', 'Removes NOT FOR REPLICATION', True, False, False, '0', '', -1, 32, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleProcMissingStandardDescription', 33, 'Stored procedures have the standard description (configure in Tools>Options)', 'Stored procedures, other than those with an excluded prefix, whose script does not match the standard description of the options.', Null, 7, 'Information', Null, True, False, True, '0', '', -1, 33, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleProcStartsWithSystemPrefix', 34, 'Stored procedures do not start with a system prefix (configure in Tools>Options)', 'User stored procedures whose names start with a system prefix of the options, such as sp_, which SQL Server looks up in master first.', Null, 7, 'Information', Null, True, False, True, '0', '', -1, 34, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataImageReplaceWithURL', 35, 'Columns do not use the image datatype', 'Image columns: keep the files outside the database and store their URL instead.', Null, 8, 'Information', Null, True, False, True, '0', '', -1, 35, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectNameIsReservedWord', 36, 'Object names are not reserved words (configure in Tools>Options)', 'Tables, columns, views, stored procedures, functions, triggers and indexes named with a reserved word, or only with a reserved keyword, as the options choose.', Null, 2, 'Information', 'Lists the objects to rename', True, False, True, '0', '', -1, 36, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataStartsWithSpace', 37, 'Data does not start with a space', 'Character and text columns with values that start with a space.', Null, 6, 'SQL', 'Removes the leading space', True, False, True, '0', '', -1, 37, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataPickupEmptyStringInRequiredCharField', 38, 'Required character columns hold no empty strings', 'NOT NULL char, varchar and nvarchar columns that hold empty strings.', Null, 8, 'SQL', 'Selects the rows to correct', True, False, True, '0', '', -1, 38, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectPrefixViolatesConvention', 39, 'Object names start with the prefixes chosen (configure in Tools>Options)', 'Tables, views, stored procedures, triggers and indexes whose names do not start with a prefix of the naming conventions, columns named like their table when the options say so, and foreign keys whose column name differs from the referenced column.', Null, 1, 'Information', Null, True, False, True, '0', '', -1, 39, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleFillFactorNotStandard', 40, 'Indexes use a fill factor of 90', 'Indexes whose fill factor is not 90.', Null, 5, 'SQL', 'Rebuilds the indexes', True, False, True, '0', '', -1, 40, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleObjectNameInvalidCharacters', 41, 'Object names have no invalid characters (configure in Tools>Options)', 'Tables, columns, views, triggers and stored procedures whose names hold characters the options make invalid: anything but letters and digits, or the characters listed.', Null, 2, 'SQL', 'Renames the objects', True, False, True, '0', '', -1, 41, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDbCollationVsServerCollation', 42, 'Databases use the server collation (configure in Tools>Options)', 'Databases whose collation differs from the collation of the server: the current database, or every database as the options choose.', Null, 8, 'SQL', 'Changes the database collation', True, False, True, '0', '', -1, 42, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDbCollationVsUserDefinedCollation', 43, 'Databases use the collation chosen (configure in Tools>Options)', 'Databases, and as the options choose their columns, whose collation differs from the collation of the options.', Null, 8, 'SQL', 'Changes the database collation', True, False, True, '0', '', -1, 43, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
INSERT INTO [tblRule] ([RuleID], [SortOrder], [Title], [Description], [ReasonURL], [CategoryID], [WizardDescription], [ScriptActionDescription], [HasToBeProcessed], [IsProcessed], [IsEnabled], [RecordAffected], [ProcessSummary], [RuleUnselectedReasonID], [RuleIntID], [TotalTimes], [SelectedTimes], [ImplementedTimes], [AgreeTimes], [DisagreeTimes], [TooHardToImplementTimes], [IgnoreTimes], [DontUnderstandTimes], [HTMLMessageWhyScriptCantAlwaysRun], [ShouldRefreshSchemaBeforeGenerateScript], [TimeTaken]) VALUES ('RuleDataTypeIntegerPrimaryKeyToIdentity', 44, 'Integer primary keys are identity columns', 'Int and bigint key columns that are not identity columns.', Null, 5, 'Information', Null, True, False, True, '0', '', -1, 44, 0, 0, 0, 0, 0, 0, 0, 0, '', False, 0);
-- The option clsLocalDataHandling reads from tblOptions.
INSERT INTO [tblOptions] ([OptionID], [OptionValue]) VALUES ('sendinfotossw', '1');
-- Naming conventions (NamingConventions: Table, View, StoredProcedure, Trigger rows and the six key and index rows).
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('TBL', 'Table', 'Table', 'tbl', 'tbl', 1, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('VW', 'View', 'View', 'vw', 'vw', 2, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('SP', 'StoredProcedure', 'Stored Procedure', 'usp', 'usp', 3, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('TRG', 'Trigger', 'Trigger', 'trg', 'trg', 4, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('PKC', 'PrimaryKey', 'Clustered Primary Key', 'pk_', 'pk_', 5, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('PKNC', 'PrimaryKey', 'Nonclustered Primary Key', 'pk_', 'pk_', 6, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('IXCU', 'Index', 'Clustered Unique Index', 'ux_', 'ux_', 7, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('IXC', 'Index', 'Clustered Index', 'ix_', 'ix_', 8, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('IXNCU', 'Index', 'Nonclustered Unique Index', 'ux_', 'ux_', 9, '', '');
INSERT INTO [tblOptionNamingConventions] ([PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue]) VALUES ('IXNC', 'Index', 'Nonclustered Index', 'ix_', 'ix_', 10, '', '');
-- Standard columns: the factory set of NewOptionsForm.ResetStandardColumn.
INSERT INTO [tblOptionStandardColumns] ([ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength]) VALUES ('DateCreated', 'datetime', '(getdate())', True, '', False, 8);
INSERT INTO [tblOptionStandardColumns] ([ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength]) VALUES ('DateUpdated', 'datetime', '(getdate())', True, '', False, 8);
INSERT INTO [tblOptionStandardColumns] ([ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength]) VALUES ('EmpUpdated', 'varchar', '(suser_sname())', True, '', False, 150);
INSERT INTO [tblOptionStandardColumns] ([ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength]) VALUES ('CYVETOTimestamp', 'timestamp', '', True, '', False, 8);
-- Menus: level 1 roots and level 2 jobs of Page04JobSelection; Category H rows are the links of the Rules menu.
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (1, 'SQL Auditor', 'W', 0, 1, '', 'The jobs that run against the selected database.', 0, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (2, 'Rules (web links)', 'H', 0, 1, '', 'Web pages about the rules.', 1, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (11, 'Database Optimization', 'W', 1, 2, '', 'Runs the selected rules over the schema and shows what each found.', 9, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (12, 'Relationships', 'W', 1, 2, '', 'Sets cascading and replication options of the relationships.', 2, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (13, 'Primary Key', 'W', 1, 2, '', 'Adds primary keys to the tables that lack one.', 3, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (14, 'Clustered Index', 'W', 1, 2, '', 'Adds clustered indexes to the tables that lack one.', 4, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (15, 'Timestamp', 'W', 1, 2, '', 'Adds a timestamp column to the tables that lack one.', 5, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (16, 'LastModified Column', 'W', 1, 2, '', 'Adds a last-modified column and its trigger.', 6, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (17, 'Validate Foreign Key Columns', 'W', 1, 2, '', 'Checks that foreign key columns match the referenced columns.', 7, False);
INSERT INTO [tblMenu] ([MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected]) VALUES (21, 'SQL Auditor Rules', 'H', 2, 2, 'http://www.sqlauditor.example/SQLAuditor', 'The rules SQL Auditor checks.', 1, False);
-- Transact-SQL reserved keywords (source 1) and future keywords (source 2).
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ADD', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ALL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ALTER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AND', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ANY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ASC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AUTHORIZATION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BACKUP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BEGIN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BETWEEN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BREAK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BROWSE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BULK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CASCADE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CASE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CHECK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CHECKPOINT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CLOSE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CLUSTERED', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COALESCE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COLLATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COLUMN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COMMIT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COMPUTE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONSTRAINT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONTAINS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONTAINSTABLE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONTINUE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONVERT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CREATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CROSS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_DATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_TIME', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_TIMESTAMP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_USER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURSOR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DATABASE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DBCC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEALLOCATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DECLARE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEFAULT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DELETE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DENY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DESC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DISK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DISTINCT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DISTRIBUTED', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DOUBLE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DROP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DUMMY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DUMP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ELSE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('END', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ERRLVL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ESCAPE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXCEPT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXEC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXECUTE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXISTS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXIT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FETCH', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FILE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FILLFACTOR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FOR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FOREIGN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FREETEXT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FREETEXTTABLE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FROM', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FULL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FUNCTION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GOTO', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GRANT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GROUP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('HAVING', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('HOLDLOCK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IDENTITY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IDENTITY_INSERT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IDENTITYCOL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IF', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INDEX', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INNER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INSERT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INTERSECT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INTO', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('JOIN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('KEY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('KILL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LEFT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LIKE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LINENO', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LOAD', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NATIONAL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NOCHECK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NONCLUSTERED', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NOT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NULL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NULLIF', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OF', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OFF', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OFFSETS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ON', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPEN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPENDATASOURCE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPENQUERY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPENROWSET', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPENXML', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPTION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ORDER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OUTER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OVER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PERCENT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PLAN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRECISION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRIMARY', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRINT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PROC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PROCEDURE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PUBLIC', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RAISERROR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('READ', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('READTEXT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RECONFIGURE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REFERENCES', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REPLICATION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RESTORE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RESTRICT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RETURN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REVOKE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RIGHT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROLLBACK', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROWCOUNT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROWGUIDCOL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RULE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SAVE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SCHEMA', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SELECT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SESSION_USER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SET', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SETUSER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SHUTDOWN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SOME', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('STATISTICS', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SYSTEM_USER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TABLE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TEXTSIZE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('THEN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TO', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TOP', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRAN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRANSACTION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRIGGER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRUNCATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TSEQUAL', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UNION', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UNIQUE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UPDATE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UPDATETEXT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('USE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('USER', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('VALUES', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('VARYING', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('VIEW', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WAITFOR', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WHEN', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WHERE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WHILE', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WITH', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WRITETEXT', 1, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ABSOLUTE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ACTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ADMIN', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AFTER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AGGREGATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ALIAS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ALLOCATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ARE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ARRAY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ASSERTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('AT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BEFORE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BINARY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BIT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BLOB', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BOOLEAN', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BOTH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('BREADTH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CALL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CASCADED', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CAST', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CATALOG', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CHAR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CHARACTER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CLASS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CLOB', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COLLATION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('COMPLETION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONNECT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONNECTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONSTRAINTS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CONSTRUCTOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CORRESPONDING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CUBE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_PATH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CURRENT_ROLE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('CYCLE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DATA', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DAY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DECIMAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEFERRABLE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEFERRED', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEPTH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DEREF', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DESCRIBE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DESCRIPTOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DESTROY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DESTRUCTOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DETERMINISTIC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DIAGNOSTICS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DICTIONARY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DISCONNECT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DOMAIN', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('DYNAMIC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EACH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('END-EXEC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EQUALS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EVERY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXCEPTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('EXTERNAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FALSE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FIRST', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FLOAT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FOUND', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('FREE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GENERAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GET', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GLOBAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GO', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('GROUPING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('HOST', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('HOUR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IGNORE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('IMMEDIATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INDICATOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INITIALIZE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INITIALLY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INOUT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INPUT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INTEGER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('INTERVAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ISOLATION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ITERATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LANGUAGE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LARGE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LAST', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LATERAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LEADING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LESS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LEVEL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LIMIT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LOCAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LOCALTIME', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LOCALTIMESTAMP', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('LOCATOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MAP', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MATCH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MINUTE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MODIFIES', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MODIFY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MODULE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('MONTH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NAMES', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NATURAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NCHAR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NCLOB', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NEW', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NEXT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NO', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NONE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('NUMERIC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OBJECT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OLD', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ONLY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OPERATION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ORDINALITY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OUT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('OUTPUT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PAD', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PARAMETER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PARAMETERS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PARTIAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PATH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('POSTFIX', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PREFIX', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PREORDER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PREPARE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRESERVE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRIOR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('PRIVILEGES', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('READS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REAL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RECURSIVE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REF', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('REFERENCING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RELATIVE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RESULT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('RETURNS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROLE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROLLUP', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROUTINE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROW', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ROWS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SAVEPOINT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SCOPE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SCROLL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SEARCH', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SECOND', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SECTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SEQUENCE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SESSION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SETS', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SIZE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SMALLINT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SPACE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SPECIFIC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SPECIFICTYPE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SQL', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SQLEXCEPTION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SQLSTATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('SQLWARNING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('START', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('STATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('STATEMENT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('STATIC', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('STRUCTURE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TEMPORARY', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TERMINATE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('THAN', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TIME', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TIMESTAMP', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TIMEZONE_HOUR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TIMEZONE_MINUTE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRAILING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRANSLATION', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TREAT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('TRUE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UNDER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UNKNOWN', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('UNNEST', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('USAGE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('USING', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('VALUE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('VARIABLE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WHENEVER', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WITHOUT', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WORK', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('WRITE', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('YEAR', 2, False);
INSERT INTO [tblReservedWords] ([KeywordID], [KeywordSourceID], [IsExcluded]) VALUES ('ZONE', 2, False);
-- Schema refresh statements run on SQL Server by clsLocalDataHandling.PopulateSchemaTable; the result
-- columns are the columns of the schema table each fills.
INSERT INTO [tblRuleSQL] ([RuleSQLID], [ServerVersion], [SQLStatement]) VALUES ('PopulateVersion', 'All', 'SELECT id, schema_ver FROM sysobjects WHERE xtype IN (''U'',''V'',''P'',''FN'',''IF'',''TF'',''TR'') AND OBJECTPROPERTY(id, ''IsMSShipped'') = 0');
INSERT INTO [tblRuleSQL] ([RuleSQLID], [ServerVersion], [SQLStatement]) VALUES ('PopulateServers', 'All', 'SELECT CAST(@@SERVERNAME AS nvarchar(255)) AS ServerName, CAST(SERVERPROPERTY(''Edition'') AS nvarchar(128)) AS Edition, CAST(SERVERPROPERTY(''EngineEdition'') AS int) AS EngineEdition, CAST(SERVERPROPERTY(''ProductLevel'') AS nvarchar(255)) AS ProductLevel, CAST(SERVERPROPERTY(''ProductVersion'') AS nvarchar(255)) AS ProductVersion, CAST(SERVERPROPERTY(''MachineName'') AS nvarchar(255)) AS MachineName, CAST(SERVERPROPERTY(''InstanceName'') AS nvarchar(255)) AS InstanceName, CAST(SERVERPROPERTY(''Collation'') AS nvarchar(255)) AS Collation, CAST(SERVERPROPERTY(''IsClustered'') AS bit) AS IsClustered, CAST(SERVERPROPERTY(''IsFullTextInstalled'') AS bit) AS IsFullTextInstalled, CAST(SERVERPROPERTY(''IsIntegratedSecurityOnly'') AS bit) AS IsIntegratedSecurityOnly, CAST(SERVERPROPERTY(''IsSingleUser'') AS bit) AS IsSingleUser, CAST(SERVERPROPERTY(''IsSyncWithBackup'') AS bit) AS IsSyncWithBackup, CAST(SERVERPROPERTY(''LicenseType'') AS nvarchar(255)) AS LicenseType, CAST(SERVERPROPERTY(''NumLicenses'') AS int) AS NumLicenses, CAST(SERVERPROPERTY(''ProcessID'') AS int) AS ProcessID');
INSERT INTO [tblRuleSQL] ([RuleSQLID], [ServerVersion], [SQLStatement]) VALUES ('PopulateKeys', 'All', 'SELECT USER_NAME(fo.uid) AS ObjectOwner, fo.name AS ObjectName, OBJECT_NAME(f.constid) AS Name, COL_NAME(f.fkeyid, f.fkey) AS KeyColumn, USER_NAME(ro.uid) AS ReferencedTableOwner, ro.name AS ReferencedTableName, COL_NAME(f.rkeyid, f.rkey) AS ReferencedColumn, i.name AS ReferencedKey, CAST(f.keyno AS int) AS [Order], CAST(0 AS int) AS [FillFactor], CAST(1 - OBJECTPROPERTY(f.constid, ''CnstIsDisabled'') AS bit) AS Checked, CAST(0 AS bit) AS Clustered, CAST(OBJECTPROPERTY(f.constid, ''CnstIsNotRepl'') AS bit) AS ExcludeReplication, CAST(OBJECTPROPERTY(f.constid, ''CnstIsUpdateCascade'') AS bit) AS IsUpdateCascade, CAST(OBJECTPROPERTY(f.constid, ''CnstIsDeleteCascade'') AS bit) AS IsDeleteCascade, f.constid AS ID FROM sysforeignkeys f INNER JOIN sysobjects fo ON fo.id = f.fkeyid INNER JOIN sysobjects ro ON ro.id = f.rkeyid INNER JOIN sysreferences r ON r.constid = f.constid LEFT JOIN sysindexes i ON i.id = r.rkeyid AND i.indid = r.rkeyindid ORDER BY fo.name, OBJECT_NAME(f.constid), f.keyno');
INSERT INTO [tblRuleSQL] ([RuleSQLID], [ServerVersion], [SQLStatement]) VALUES ('PopulateDatabases', 'All', 'SELECT CAST(@@SERVERNAME AS nvarchar(255)) AS DatabaseServer, CAST(name AS nvarchar(255)) AS DatabaseName, CAST(CASE WHEN name = DB_NAME() THEN 1 ELSE 0 END AS bit) AS DatabaseCurrent, CAST(cmptlevel AS nvarchar(255)) AS Version, CAST(DATABASEPROPERTYEX(name, ''Collation'') AS nvarchar(255)) AS Collation FROM master.dbo.sysdatabases ORDER BY name');
-- The schema of the sample database NorthwindSample (DatabaseSQLScripts\Samples), as a schema refresh stores it.
INSERT INTO [schemaServer] ([ServerName], [Edition], [EngineEdition], [ProductLevel], [ProductVersion], [MachineName], [InstanceName], [Collation], [IsClustered], [IsFullTextInstalled], [IsIntegratedSecurityOnly], [IsSingleUser], [IsSyncWithBackup], [LicenseType], [NumLicenses], [ProcessID]) VALUES ('(local)', 'Developer Edition', 3, 'SP4', '8.00.2039', 'LOCALHOST', Null, 'SQL_Latin1_General_CP1_CI_AS', False, False, False, False, False, 'DISABLED', Null, 52);
INSERT INTO [schemaDatabases] ([DatabaseServer], [DatabaseName], [DatabaseCurrent], [Version], [Collation], [TimesProcessed], [SecondsAverage], [LastProcessedDate]) VALUES ('(local)', 'master', False, '80', 'SQL_Latin1_General_CP1_CI_AS', Null, Null, Null);
INSERT INTO [schemaDatabases] ([DatabaseServer], [DatabaseName], [DatabaseCurrent], [Version], [Collation], [TimesProcessed], [SecondsAverage], [LastProcessedDate]) VALUES ('(local)', 'NorthwindSample', True, '80', 'Latin1_General_CI_AS', 1, 2, #2002-06-01 09:00:00#);
INSERT INTO [schemaTables] ([Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript]) VALUES ('dbo', 'tblCustomers', 101, #2002-06-01 09:00:00#, 16, 3, 'CREATE TABLE [dbo].[tblCustomers] ([CustomerID] int IDENTITY (1, 1) NOT NULL, [CompanyName] nvarchar(40) NOT NULL, [City] nvarchar(15) NULL, [DateCreated] datetime NOT NULL DEFAULT (getdate()), [DateUpdated] datetime NOT NULL DEFAULT (getdate()), [EmpUpdated] varchar(150) NOT NULL DEFAULT (suser_sname()), [CYVETOTimestamp] timestamp NOT NULL)');
INSERT INTO [schemaTables] ([Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript]) VALUES ('dbo', 'Orders', 102, #2002-06-01 09:00:00#, 16, 3, 'CREATE TABLE [dbo].[Orders] ([OrderID] int NOT NULL, [CustomerID] int NULL, [OrderDate] datetime NULL, [User] nvarchar(20) NULL, [RowID] uniqueidentifier ROWGUIDCOL NOT NULL DEFAULT (newid()))');
INSERT INTO [schemaTables] ([Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript]) VALUES ('dbo', 'Order Details', 103, #2002-06-01 09:00:00#, 16, 4, 'CREATE TABLE [dbo].[Order Details] ([OrderID] int NOT NULL, [ProductName] varchar(40) NOT NULL, [Quantity] smallint NOT NULL DEFAULT (1), [UnitPrice] money NULL)');
INSERT INTO [schemaTables] ([Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript]) VALUES ('dbo', 'tblEmployeeTerritoriesHistory', 104, #2002-06-01 09:00:00#, 0, 0, 'CREATE TABLE [dbo].[tblEmployeeTerritoriesHistory] ([EmployeeID] int NOT NULL, [TerritoryID] nvarchar(20) NOT NULL, [Note] ntext NULL)');
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'CustomerID', 'Table', True, 'int', 4, 10, 0, False, '', False, '', '', '', True, 1, 1, False, '', '', '', 1, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'CompanyName', 'Table', False, 'nvarchar', 40, 0, 0, False, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 2, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'City', 'Table', False, 'nvarchar', 15, 0, 0, True, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 3, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'DateCreated', 'Table', False, 'datetime', 8, 0, 0, False, '(getdate())', False, '', '', '', False, 0, 0, False, '', '', '', 4, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'DateUpdated', 'Table', False, 'datetime', 8, 0, 0, False, '(getdate())', False, '', '', '', False, 0, 0, False, '', '', '', 5, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'EmpUpdated', 'Table', False, 'varchar', 150, 0, 0, False, '(suser_sname())', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 6, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblCustomers', 'CYVETOTimestamp', 'Table', False, 'timestamp', 8, 0, 0, False, '', False, '', '', '', False, 0, 0, False, '', '', '', 7, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Orders', 'OrderID', 'Table', True, 'int', 4, 10, 0, False, '', False, '', '', '', False, 0, 0, False, '', '', '', 1, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Orders', 'CustomerID', 'Table', False, 'int', 4, 10, 0, True, '', False, '', '', '', False, 0, 0, False, '', '', '', 2, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Orders', 'OrderDate', 'Table', False, 'datetime', 8, 0, 0, True, '', False, '', '', '', False, 0, 0, False, '', '', '', 3, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Orders', 'User', 'Table', False, 'nvarchar', 20, 0, 0, True, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 4, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Orders', 'RowID', 'Table', False, 'uniqueidentifier', 16, 0, 0, False, '(newid())', False, '', '', '', False, 0, 0, True, '', '', '', 5, 3, 3, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Order Details', 'OrderID', 'Table', False, 'int', 4, 10, 0, False, '', False, '', '', '', False, 0, 0, False, '', '', '', 1, 4, 4, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Order Details', 'ProductName', 'Table', False, 'varchar', 40, 0, 0, False, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 2, 4, 4, 100, False, 1);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Order Details', 'Quantity', 'Table', False, 'smallint', 2, 5, 0, False, '(1)', False, '', '', '', False, 0, 0, False, '', '', '', 3, 4, 4, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'Order Details', 'UnitPrice', 'Table', False, 'money', 8, 19, 4, True, '', False, '', '', '', False, 0, 0, False, '', '', '', 4, 4, 4, 100, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblEmployeeTerritoriesHistory', 'EmployeeID', 'Table', True, 'int', 4, 10, 0, False, '', False, '', '', '', False, 0, 0, False, '', '', '', 1, 0, 0, 0, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblEmployeeTerritoriesHistory', 'TerritoryID', 'Table', True, 'nvarchar', 20, 0, 0, False, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 2, 0, 0, 0, False, 0);
INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) VALUES ('dbo', 'tblEmployeeTerritoriesHistory', 'Note', 'Table', False, 'ntext', 16, 0, 0, True, '', False, '', '', '', False, 0, 0, False, '', 'Latin1_General_CI_AS', '', 3, 0, 0, 0, False, 0);
INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript]) VALUES ('Table', 'dbo', 'tblCustomers', 'pk_tblCustomers', 'CustomerID', 8, 0, False, False, True, True, True, True, False, False, False, 1, 'PRIMARY', 'ALTER TABLE [dbo].[tblCustomers] ADD CONSTRAINT [pk_tblCustomers] PRIMARY KEY CLUSTERED ([CustomerID])');
INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript]) VALUES ('Table', 'dbo', 'Orders', 'pk_Orders', 'OrderID', 8, 0, False, False, True, True, True, True, False, False, False, 1, 'PRIMARY', 'ALTER TABLE [dbo].[Orders] ADD CONSTRAINT [pk_Orders] PRIMARY KEY CLUSTERED ([OrderID])');
INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript]) VALUES ('Table', 'dbo', 'Orders', 'ix_Orders_RowID', 'RowID', 8, 50, False, False, False, False, False, False, False, False, False, 1, 'PRIMARY', 'CREATE NONCLUSTERED INDEX [ix_Orders_RowID] ON [dbo].[Orders] ([RowID]) WITH FILLFACTOR = 50');
INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript]) VALUES ('Table', 'dbo', 'tblEmployeeTerritoriesHistory', 'pk_tblEmployeeTerritoriesHistory', 'EmployeeID', 8, 0, False, False, False, True, True, True, False, False, False, 1, 'PRIMARY', 'ALTER TABLE [dbo].[tblEmployeeTerritoriesHistory] ADD CONSTRAINT [pk_tblEmployeeTerritoriesHistory] PRIMARY KEY NONCLUSTERED ([EmployeeID], [TerritoryID])');
INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript]) VALUES ('Table', 'dbo', 'tblEmployeeTerritoriesHistory', 'pk_tblEmployeeTerritoriesHistory', 'TerritoryID', 8, 0, False, False, False, True, True, True, False, False, False, 2, 'PRIMARY', 'ALTER TABLE [dbo].[tblEmployeeTerritoriesHistory] ADD CONSTRAINT [pk_tblEmployeeTerritoriesHistory] PRIMARY KEY NONCLUSTERED ([EmployeeID], [TerritoryID])');
INSERT INTO [schemaKeys] ([ObjectOwner], [ObjectName], [Name], [KeyColumn], [ReferencedTableOwner], [ReferencedTableName], [ReferencedColumn], [ReferencedKey], [Order], [FillFactor], [Checked], [Clustered], [ExcludeReplication], [IsUpdateCascade], [IsDeleteCascade], [ID]) VALUES ('dbo', 'Orders', 'fk_Orders_tblCustomers', 'CustomerID', 'dbo', 'tblCustomers', 'CustomerID', 'pk_tblCustomers', 1, 0, False, False, False, False, False, 501);
INSERT INTO [schemaKeys] ([ObjectOwner], [ObjectName], [Name], [KeyColumn], [ReferencedTableOwner], [ReferencedTableName], [ReferencedColumn], [ReferencedKey], [Order], [FillFactor], [Checked], [Clustered], [ExcludeReplication], [IsUpdateCascade], [IsDeleteCascade], [ID]) VALUES ('dbo', 'Order Details', 'fk_OrderDetails_Orders', 'OrderID', 'dbo', 'Orders', 'OrderID', 'pk_Orders', 1, 0, True, False, False, False, False, 502);
INSERT INTO [schemaViews] ([Owner], [Name], [CreateDate], [SQLScript], [Verified], [ViewProblem]) VALUES ('dbo', 'vwCustomerOrders', #2002-06-01 09:00:00#, 'CREATE VIEW [dbo].[vwCustomerOrders] AS SELECT c.CompanyName, o.OrderID, o.OrderDate FROM dbo.tblCustomers c INNER JOIN dbo.Orders o ON o.CustomerID = c.CustomerID', True, '');
INSERT INTO [schemaViews] ([Owner], [Name], [CreateDate], [SQLScript], [Verified], [ViewProblem]) VALUES ('dbo', 'Customer List', #2002-06-01 09:00:00#, 'CREATE VIEW [dbo].[Customer List] AS SELECT CompanyName, City FROM dbo.tblCustomers', True, '');
INSERT INTO [schemaStoredProcedures] ([ID], [Name], [Owner], [CreateDate], [Encrypted], [StartUp], [SQLScript]) VALUES (301, 'uspGetCustomer', 'dbo', #2002-06-01 09:00:00#, False, False, 'CREATE PROCEDURE [dbo].[uspGetCustomer] @CustomerID int AS SELECT CustomerID, CompanyName, City FROM dbo.tblCustomers WHERE CustomerID = @CustomerID');
INSERT INTO [schemaStoredProcedures] ([ID], [Name], [Owner], [CreateDate], [Encrypted], [StartUp], [SQLScript]) VALUES (302, 'sp_GetOrders', 'dbo', #2002-06-01 09:00:00#, False, False, 'CREATE PROCEDURE [dbo].[sp_GetOrders]  AS SELECT OrderID, CustomerID, OrderDate FROM dbo.Orders');
INSERT INTO [schemaStoredProceduresParameters] ([ID], [Order], [ParameterName], [ParameterType], [ParameterLength], [OutputParameter]) VALUES (301, 1, '@CustomerID', 'int', 4, False);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (101, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (102, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (103, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (104, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (201, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (202, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (301, 0);
INSERT INTO [schemaVersion] ([id], [schema_ver]) VALUES (302, 0);
-- Saved queries that the data services and adapters run.
CREATE VIEW [gp_schemaColumns_SelectAll] AS SELECT [ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], [Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], [RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount] FROM [schemaColumns];
CREATE VIEW [gp_schemaDatabases_SelectAll] AS SELECT [DatabaseServer], [DatabaseName], [DatabaseCurrent], [Version], [Collation], [TimesProcessed], [SecondsAverage], [LastProcessedDate] FROM [schemaDatabases];
CREATE VIEW [gp_schemaTables_SelectAll] AS SELECT [Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript] FROM [schemaTables];
CREATE VIEW [gp_schemaIndexes_SelectAll] AS SELECT [ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Size], [FillFactor], [IsOnComputed], [NoRecompute], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [Pad], [Ignoredup], [Order], [ColumnOrder], [FileGroup], [SQLScript] FROM [schemaIndexes];
CREATE VIEW [gp_schemaKeys_SelectAll] AS SELECT [ObjectOwner], [ObjectName], [Name], [KeyColumn], [ReferencedTableOwner], [ReferencedTableName], [ReferencedColumn], [ReferencedKey], [Order], [FillFactor], [Checked], [Clustered], [ExcludeReplication], [IsUpdateCascade], [IsDeleteCascade], [ID] FROM [schemaKeys];
CREATE VIEW [gp_tblOptionStandardColumns_SelectAll] AS SELECT [ColumnID], [ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength] FROM [tblOptionStandardColumns];
CREATE VIEW [gp_tblOptionNamingConventions_SelectAll] AS SELECT [PrefixID], [ObjectType], [Description], [PrefixValue], [PrefixDefaultValue], [OrderByIndex], [ExcludedPrefixValue], [ExcludedPrefixDefaultValue] FROM [tblOptionNamingConventions] ORDER BY [OrderByIndex];
CREATE VIEW [gp_tblRuleCategory_SelectAll] AS SELECT [CategoryID], [CategoryName] FROM [tblRuleCategory];
CREATE VIEW [gp_tblReport_SelectAll] AS SELECT [ReportItemID], [ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName], [ObjectName] FROM [tblReport];
CREATE PROCEDURE [gp_tblReport_SelectByRuleID] (pRuleID TEXT(50)) AS SELECT [ReportItemID], [ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName], [ObjectName] FROM [tblReport] WHERE [RuleID] = pRuleID;
-- The key is an autonumber, so pReportItemID is taken and not stored.
CREATE PROCEDURE [gp_tblReport_Insert] (pReportItemID LONG, pObjectID LONG, pName TEXT(255), pCategoryID LONG, pSummary MEMO, pRuleID TEXT(50), pParentName TEXT(255), pObjectName TEXT(255)) AS INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName], [ObjectName]) VALUES (pObjectID, pName, pCategoryID, pSummary, pRuleID, pParentName, pObjectName);
CREATE VIEW [qryMenuLevel1] AS SELECT [MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected] FROM [tblMenu] WHERE [Level] = 1 ORDER BY [MenuID];
CREATE VIEW [qryMenuLevel2] AS SELECT [MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected] FROM [tblMenu] WHERE [Level] = 2 ORDER BY [ParentMenuID], [MenuID];
CREATE VIEW [gp_qryMenuLevel1_SelectAll] AS SELECT [MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected] FROM [qryMenuLevel1];
CREATE VIEW [gp_qryMenuLevel2_SelectAll] AS SELECT [MenuID], [MenuName], [Category], [ParentMenuID], [Level], [URL], [Description], [ImageListIndex], [LastSelected] FROM [qryMenuLevel2];
-- Saved queries that the rules and forms run by name.
CREATE PROCEDURE [qryOptionStandardColumnsUpdate] (pColumnName TEXT(50), pDatatype TEXT(50), pDefaultValue TEXT(50), pAllowNulls BIT, pDescription TEXT(255), pWithCheck BIT, pDataLength LONG, pColumnID LONG) AS UPDATE [tblOptionStandardColumns] SET [ColumnName] = pColumnName, [Datatype] = pDatatype, [DefaultValue] = pDefaultValue, [AllowNulls] = pAllowNulls, [Description] = pDescription, [WithCheck] = pWithCheck, [DataLength] = pDataLength WHERE [ColumnID] = pColumnID;
CREATE VIEW [qryOptionStandardColumns_Timestamp] AS SELECT [ColumnName] FROM [tblOptionStandardColumns] WHERE [Datatype] = 'timestamp';
CREATE VIEW [qrySchemaTables] AS SELECT t.[Name] AS TableName, t.[Rows] AS RecCount, IIf((SELECT Count(*) FROM [schemaIndexes] i WHERE i.[ObjectName] = t.[Name] AND i.[Clustered] <> 0) > 0, 'Yes', 'No') AS HasClusteredIndex, IIf((SELECT Count(*) FROM [schemaIndexes] i WHERE i.[ObjectName] = t.[Name] AND i.[PrimaryKey] <> 0) > 0, 'Yes', 'No') AS HasPrimaryKey FROM [schemaTables] t ORDER BY t.[Name];
CREATE VIEW [qrySchemaTablesWithoutTimestampColumn] AS SELECT t.[Name] AS TableName FROM [schemaTables] t WHERE t.[Name] NOT IN (SELECT c.[ObjectName] FROM [schemaColumns] c WHERE c.[Datatype] = 'timestamp') ORDER BY t.[Name];
-- An unregistered copy reports on the first five tables by name.
CREATE VIEW [qrySchemaTablesToRemoveInUnregisteredVersion] AS SELECT t.[ID], t.[Name] FROM [schemaTables] t WHERE t.[Name] NOT IN (SELECT TOP 5 s.[Name] FROM [schemaTables] s ORDER BY s.[Name]) ORDER BY t.[Name];
CREATE VIEW [qrySchemaIndexColumnList] AS SELECT i.[Name] AS IndexName, c.[ObjectOwner], c.[ObjectName], c.[Name], c.[ObjectType], c.[Key], c.[Datatype], c.[Length], c.[Precision], c.[Scale], c.[Allow_Nulls], c.[Default_Value], c.[Default_Object], c.[Default_Owner], c.[Rule], c.[Rule_Owner], c.[Identity], c.[Identity_Seed], c.[Identity_Increment], c.[Is_RowGUID], c.[Formula], c.[Collation], c.[Description], c.[Order], c.[RecCount], c.[UniqueCount], c.[UniquePercentage], c.[IsClusteredIndexCandidate], c.[EmptyNotNULLStringCount] FROM [schemaIndexes] i INNER JOIN [schemaColumns] c ON (i.[ObjectName] = c.[ObjectName] AND i.[ColumnName] = c.[Name]) ORDER BY i.[ColumnOrder];
CREATE VIEW [qryIndexFileGroup] AS SELECT [FileGroup], Count(*) AS FileGroupCount FROM [schemaIndexes] GROUP BY [FileGroup];
CREATE VIEW [qrySchemaColumnDefault] AS SELECT c.[ObjectName] AS TableName, c.[Name] AS ColumnName, d.[Name], d.[Owner], d.[CreateDate], d.[Text], d.[SQLScript] FROM [schemaColumns] c INNER JOIN [schemaDefaults] d ON c.[Default_Value] = d.[Name] WHERE c.[Default_Object] <> 0;
CREATE VIEW [qrySchemaRelationColumnListReferencing] AS SELECT k.[Name] AS RelationName, k.[ReferencedTableOwner], k.[ReferencedTableName], k.[ReferencedColumn], k.[ReferencedKey], k.[Order], k.[FillFactor], k.[Checked], k.[Clustered], k.[ExcludeReplication], k.[IsUpdateCascade], k.[IsDeleteCascade], c.[ObjectOwner], c.[ObjectName], c.[Name], c.[ObjectType], c.[Key], c.[Datatype], c.[Length], c.[Precision], c.[Scale], c.[Allow_Nulls], c.[Default_Value], c.[Default_Object], c.[Default_Owner], c.[Rule], c.[Rule_Owner], c.[Identity], c.[Identity_Seed], c.[Identity_Increment], c.[Is_RowGUID], c.[Formula], c.[Collation], c.[Description] FROM [schemaKeys] k INNER JOIN [schemaColumns] c ON (k.[ObjectName] = c.[ObjectName] AND k.[KeyColumn] = c.[Name]) ORDER BY k.[Order];
CREATE VIEW [qrySchemaRelationColumnListReferenced] AS SELECT k.[Name] AS RelationName, k.[ReferencedTableOwner], k.[ReferencedTableName], k.[ReferencedColumn], k.[ReferencedKey], k.[Order], k.[FillFactor], k.[Checked], k.[Clustered], k.[ExcludeReplication], k.[IsUpdateCascade], k.[IsDeleteCascade], c.[ObjectOwner], c.[ObjectName], c.[Name], c.[ObjectType], c.[Key], c.[Datatype], c.[Length], c.[Precision], c.[Scale], c.[Allow_Nulls], c.[Default_Value], c.[Default_Object], c.[Default_Owner], c.[Rule], c.[Rule_Owner], c.[Identity], c.[Identity_Seed], c.[Identity_Increment], c.[Is_RowGUID], c.[Formula], c.[Collation], c.[Description] FROM [schemaKeys] k INNER JOIN [schemaColumns] c ON (k.[ReferencedTableName] = c.[ObjectName] AND k.[ReferencedColumn] = c.[Name]) ORDER BY k.[Order];
CREATE VIEW [qrySchemaRelationList] AS SELECT DISTINCT [ObjectOwner], [Name], [ObjectName], [ReferencedKey], [ReferencedTableOwner], [ReferencedTableName], [FillFactor], [Checked], [Clustered], [ExcludeReplication], [IsUpdateCascade], [IsDeleteCascade], [ID] FROM [schemaKeys];
-- Foreign key wizard: table columns named like another table's primary key column, with no FOREIGN KEY on them.
CREATE VIEW [qrySchemaColumnsForeignKeyCandidates] AS SELECT 1 AS enabled, c.[ObjectName] AS ForeignKeyTable, c.[Name] AS ForeignKeyColumn, c.[Datatype] AS ForeignKeyDatatype, i.[ObjectName] & '.' & i.[ColumnName] & ' (' & r.[Datatype] & ')' AS ReferencedTableColumnDatatype, c.[ObjectOwner], (SELECT Count(*) FROM [schemaIndexes] x WHERE x.[ObjectName] = c.[ObjectName]) AS TableIndexCount, c.[Key] FROM ([schemaColumns] c INNER JOIN [schemaIndexes] i ON c.[Name] = i.[ColumnName]) INNER JOIN [schemaColumns] r ON (r.[ObjectName] = i.[ObjectName] AND r.[Name] = i.[ColumnName]) WHERE i.[PrimaryKey] <> 0 AND i.[ObjectName] <> c.[ObjectName] AND c.[ObjectType] = 'Table' AND c.[Name] NOT IN (SELECT k.[KeyColumn] FROM [schemaKeys] k WHERE k.[ObjectName] = c.[ObjectName]) ORDER BY c.[ObjectName], c.[Name];
CREATE VIEW [gp_qrySchemaColumnsForeignKeyCandidates_SelectAll] AS SELECT [enabled], [ForeignKeyTable], [ForeignKeyColumn], [ForeignKeyDatatype], [ReferencedTableColumnDatatype], [ObjectOwner], [TableIndexCount], [Key] FROM [qrySchemaColumnsForeignKeyCandidates];
CREATE VIEW [qrySchemaColumnsClusteredIndexCandidates] AS SELECT [ObjectOwner], [ObjectName], [Name], [Datatype] FROM [schemaColumns] WHERE [ObjectType] = 'Table' ORDER BY [ObjectName], [Name];
CREATE VIEW [qrySchemaColumnsClusteredIndexCandidatesStats] AS SELECT c.[ObjectName], c.[Name] AS ColumnName, IIf(c.[RecCount] > 0, c.[UniqueCount] * 100 / c.[RecCount], 100) AS UniquePercentage, IIf((SELECT Count(*) FROM [schemaIndexes] i WHERE i.[ObjectName] = c.[ObjectName] AND i.[ColumnName] = c.[Name] AND i.[Clustered] <> 0) > 0, 1, 0) AS IsClusteredIndex, 0 AS IsCandidate, c.[UniqueCount], c.[RecCount], c.[EmptyNotNULLStringCount], c.[Datatype], c.[Length], c.[Allow_Nulls] FROM [schemaColumns] c WHERE c.[ObjectType] = 'Table' AND c.[Datatype] NOT IN ('bit', 'text', 'ntext', 'image') ORDER BY c.[Name];
CREATE VIEW [qrySchemaVersion_DifferenceInCountOfObjects] AS SELECT (SELECT Count(*) FROM [schemaVersionTemp]) - (SELECT Count(*) FROM [schemaVersion]) AS DifferenceInCountOfObjects;
CREATE VIEW [qrySchemaVersion_CountOfAddedModifiedObjects] AS SELECT Count(*) AS CountOfAddedModifiedObjects FROM [schemaVersionTemp] t LEFT JOIN [schemaVersion] v ON (t.[id] = v.[id] AND t.[schema_ver] = v.[schema_ver]) WHERE v.[id] Is Null;
CREATE VIEW [qrySchemaVersion_CountOfDeletedObjects] AS SELECT Count(*) AS CountOfDeletedObjects FROM [schemaVersion] v LEFT JOIN [schemaVersionTemp] t ON v.[id] = t.[id] WHERE t.[id] Is Null;
CREATE VIEW [qryReportRegisteredVersion] AS SELECT r.[CategoryID], g.[CategoryName], r.[Name], r.[Summary], r.[RuleID], u.[Title], IIf(u.[WizardDescription] = 'Information', 'No', 'Yes') AS IsScriptAvailable, Null AS ConnectionString, u.[SortOrder], '' AS ExcludedTablesList, (SELECT Count(*) FROM [tblReport] x WHERE x.[RuleID] = r.[RuleID]) AS CountOfProblem FROM ([tblReport] r INNER JOIN [tblRule] u ON r.[RuleID] = u.[RuleID]) INNER JOIN [tblRuleCategory] g ON u.[CategoryID] = g.[CategoryID] ORDER BY u.[SortOrder], r.[Name];
CREATE VIEW [qryReportUnregisteredVersion] AS SELECT r.[CategoryID], g.[CategoryName], r.[Name], r.[Summary], r.[RuleID], u.[Title], IIf(u.[WizardDescription] = 'Information', 'No', 'Yes') AS IsScriptAvailable, Null AS ConnectionString, u.[SortOrder], '' AS ExcludedTablesList, (SELECT Count(*) FROM [tblReport] x WHERE x.[RuleID] = r.[RuleID]) AS CountOfProblem FROM ([tblReport] r INNER JOIN [tblRule] u ON r.[RuleID] = u.[RuleID]) INNER JOIN [tblRuleCategory] g ON u.[CategoryID] = g.[CategoryID] WHERE r.[Name] Is Null OR r.[Name] NOT IN (SELECT [Name] FROM [qrySchemaTablesToRemoveInUnregisteredVersion]) ORDER BY u.[SortOrder], r.[Name];
CREATE PROCEDURE [qryReportRuleObjectNameHasSpace] AS INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName]) SELECT t.[ID], t.[Name], u.[CategoryID], 'Table [' & t.[Name] & ']', u.[RuleID], Null FROM [schemaTables] t, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(t.[Name], ' ') > 0 UNION ALL SELECT 0, c.[Name], u.[CategoryID], 'Column [' & c.[ObjectName] & '].[' & c.[Name] & ']', u.[RuleID], c.[ObjectName] FROM [schemaColumns] c, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(c.[Name], ' ') > 0 UNION ALL SELECT 0, v.[Name], u.[CategoryID], 'View [' & v.[Name] & ']', u.[RuleID], Null FROM [schemaViews] v, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(v.[Name], ' ') > 0 UNION ALL SELECT p.[ID], p.[Name], u.[CategoryID], 'Stored Procedure [' & p.[Name] & ']', u.[RuleID], Null FROM [schemaStoredProcedures] p, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(p.[Name], ' ') > 0 UNION ALL SELECT f.[ID], f.[Name], u.[CategoryID], 'User-Defined Function [' & f.[Name] & ']', u.[RuleID], Null FROM [schemaUserDefinedFunctions] f, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(f.[Name], ' ') > 0 UNION ALL SELECT 0, g.[TriggerName], u.[CategoryID], 'Trigger [' & g.[TriggerName] & ']', u.[RuleID], g.[TriggerForName] FROM [schemaTriggers] g, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(g.[TriggerName], ' ') > 0 UNION ALL SELECT DISTINCT 0, i.[Name], u.[CategoryID], 'Index [' & i.[ObjectName] & '].[' & i.[Name] & ']', u.[RuleID], i.[ObjectName] FROM [schemaIndexes] i, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameHasSpace' AND InStr(i.[Name], ' ') > 0;
-- Reserved and future keywords.
CREATE PROCEDURE [qryReportRuleObjectNameIsReservedWord] AS INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName]) SELECT t.[ID], t.[Name], u.[CategoryID], 'Table [' & t.[Name] & '] is a reserved word', u.[RuleID], Null FROM [schemaTables] t, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(t.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT 0, c.[Name], u.[CategoryID], 'Column [' & c.[ObjectName] & '].[' & c.[Name] & '] is a reserved word', u.[RuleID], c.[ObjectName] FROM [schemaColumns] c, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(c.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT 0, v.[Name], u.[CategoryID], 'View [' & v.[Name] & '] is a reserved word', u.[RuleID], Null FROM [schemaViews] v, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(v.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT p.[ID], p.[Name], u.[CategoryID], 'Stored Procedure [' & p.[Name] & '] is a reserved word', u.[RuleID], Null FROM [schemaStoredProcedures] p, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(p.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT f.[ID], f.[Name], u.[CategoryID], 'User-Defined Function [' & f.[Name] & '] is a reserved word', u.[RuleID], Null FROM [schemaUserDefinedFunctions] f, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(f.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT 0, g.[TriggerName], u.[CategoryID], 'Trigger [' & g.[TriggerName] & '] is a reserved word', u.[RuleID], g.[TriggerForName] FROM [schemaTriggers] g, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(g.[TriggerName]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0) UNION ALL SELECT DISTINCT 0, i.[Name], u.[CategoryID], 'Index [' & i.[ObjectName] & '].[' & i.[Name] & '] is a reserved word', u.[RuleID], i.[ObjectName] FROM [schemaIndexes] i, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(i.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0);
-- Reserved keywords only.
CREATE PROCEDURE [qryReportRuleObjectNameIsReservedKeyWord] AS INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName]) SELECT t.[ID], t.[Name], u.[CategoryID], 'Table [' & t.[Name] & '] is a reserved keyword', u.[RuleID], Null FROM [schemaTables] t, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(t.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT 0, c.[Name], u.[CategoryID], 'Column [' & c.[ObjectName] & '].[' & c.[Name] & '] is a reserved keyword', u.[RuleID], c.[ObjectName] FROM [schemaColumns] c, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(c.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT 0, v.[Name], u.[CategoryID], 'View [' & v.[Name] & '] is a reserved keyword', u.[RuleID], Null FROM [schemaViews] v, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(v.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT p.[ID], p.[Name], u.[CategoryID], 'Stored Procedure [' & p.[Name] & '] is a reserved keyword', u.[RuleID], Null FROM [schemaStoredProcedures] p, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(p.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT f.[ID], f.[Name], u.[CategoryID], 'User-Defined Function [' & f.[Name] & '] is a reserved keyword', u.[RuleID], Null FROM [schemaUserDefinedFunctions] f, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(f.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT 0, g.[TriggerName], u.[CategoryID], 'Trigger [' & g.[TriggerName] & '] is a reserved keyword', u.[RuleID], g.[TriggerForName] FROM [schemaTriggers] g, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(g.[TriggerName]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1) UNION ALL SELECT DISTINCT 0, i.[Name], u.[CategoryID], 'Index [' & i.[ObjectName] & '].[' & i.[Name] & '] is a reserved keyword', u.[RuleID], i.[ObjectName] FROM [schemaIndexes] i, [tblRule] u WHERE u.[RuleID] = 'RuleObjectNameIsReservedWord' AND UCase(i.[Name]) IN (SELECT w.[KeywordID] FROM [tblReservedWords] w WHERE w.[IsExcluded] = 0 AND w.[KeywordSourceID] = 1);
CREATE VIEW [qryScriptRuleObjectNameHasSpace] AS SELECT Left(r.[Summary], InStr(r.[Summary], ' ') - 1) AS ObjectType, r.[Name], r.[Summary], r.[ParentName] FROM [tblReport] r WHERE r.[RuleID] = 'RuleObjectNameHasSpace';
CREATE VIEW [gp_qryScriptRuleObjectNameHasSpace_SelectAll] AS SELECT [ObjectType], [Name], [Summary], [ParentName] FROM [qryScriptRuleObjectNameHasSpace];
CREATE VIEW [qryScriptRuleObjectNameIsReservedWord] AS SELECT Left(r.[Summary], InStr(r.[Summary], ' ') - 1) AS ObjectType, r.[Name], r.[ParentName], r.[Summary] FROM [tblReport] r WHERE r.[RuleID] = 'RuleObjectNameIsReservedWord';
-- With pIgnoreMasterDatabase (not checking all databases) only the current database is reported.
CREATE PROCEDURE [qryReportRuleDbCollationVsServerCollation] (pIsRuleBroken BIT, pIgnoreMasterDatabase BIT) AS INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID]) SELECT 0, d.[DatabaseName], u.[CategoryID], 'Database [' & d.[DatabaseName] & '] collation ''' & d.[Collation] & ''' is different from server collation ''' & s.[Collation] & '''', u.[RuleID] FROM [schemaDatabases] d, [schemaServer] s, [tblRule] u WHERE u.[RuleID] = 'RuleDbCollationVsServerCollation' AND d.[DatabaseServer] = s.[ServerName] AND ((pIsRuleBroken <> 0 AND d.[Collation] <> s.[Collation]) OR (pIsRuleBroken = 0 AND d.[Collation] = s.[Collation])) AND (pIgnoreMasterDatabase = 0 OR d.[DatabaseCurrent] <> 0);
CREATE VIEW [qryScriptRuleDbCollationVsServerCollation] AS SELECT s.[ServerName], s.[Collation] AS ServerCollation, d.[DatabaseName], d.[Collation] AS DatabaseCollation FROM [schemaDatabases] d, [schemaServer] s WHERE d.[DatabaseServer] = s.[ServerName] AND d.[DatabaseName] IN (SELECT r.[Name] FROM [tblReport] r WHERE r.[RuleID] = 'RuleDbCollationVsServerCollation') ORDER BY d.[DatabaseName];
CREATE VIEW [qryScriptRuleDataStartsWithSpace] AS SELECT r.[ParentName] AS TableName, r.[ObjectName] AS ColumnName, r.[Summary], c.[Datatype] FROM [tblReport] r LEFT JOIN [schemaColumns] c ON (r.[ParentName] = c.[ObjectName] AND r.[ObjectName] = c.[Name]) WHERE r.[RuleID] = 'RuleDataStartsWithSpace';
CREATE VIEW [qryScriptRuleDataStartsWithEmptyLine] AS SELECT r.[ParentName] AS TableName, r.[ObjectName] AS ColumnName, r.[Summary] FROM [tblReport] r WHERE r.[RuleID] = 'RuleDataStartsWithEmptyLine';
CREATE VIEW [qryScriptRuleDatatypeDatetimeToSmalldatetime] AS SELECT r.[ReportItemID], r.[Name] AS TableName, r.[Summary] AS ColumnName, r.[RuleID] FROM [tblReport] r WHERE r.[RuleID] = 'RuleDatatypeDatetimeToSmalldatetime' ORDER BY r.[Name];
CREATE VIEW [qryReportRuleDateDataViolatesUserSettings] AS SELECT r.[Name] AS TableName, Mid(r.[Summary], 9, InStr(r.[Summary], '] has ') - 9) AS ColumnName FROM [tblReport] r WHERE r.[RuleID] = 'RuleDateDataViolatesUserSettings' ORDER BY r.[Name];
CREATE VIEW [qryScriptRuleRowguidColumnHasIndex] AS SELECT DISTINCT c.[ObjectName] AS TableName, c.[Name] AS ColumnName FROM [schemaColumns] c INNER JOIN [schemaIndexes] i ON (c.[ObjectName] = i.[ObjectName] AND c.[Name] = i.[ColumnName]) WHERE c.[Datatype] = 'uniqueidentifier';
CREATE VIEW [qryScriptRuleTableMissingStandardColumns] AS SELECT t.[Owner] AS ObjectOwner, t.[Name] AS ObjectName, 'Table' AS ObjectType, s.[ColumnName] AS Name, 0 AS [Key], s.[Datatype], s.[DataLength] AS Length, 0 AS [Precision], 0 AS Scale, s.[AllowNulls] AS Allow_Nulls, s.[DefaultValue] AS Default_Value, 0 AS Default_Object, '' AS Default_Owner, '' AS [Rule], '' AS Rule_Owner, 0 AS [Identity], 0 AS Identity_Seed, 0 AS Identity_Increment, 0 AS Is_RowGUID, '' AS Formula, '' AS Collation, s.[Description], s.[ColumnID] AS [Order] FROM [schemaTables] t, [tblOptionStandardColumns] s WHERE NOT EXISTS (SELECT c.[Name] FROM [schemaColumns] c WHERE c.[ObjectName] = t.[Name] AND c.[Name] = s.[ColumnName] AND c.[Datatype] = s.[Datatype]);
