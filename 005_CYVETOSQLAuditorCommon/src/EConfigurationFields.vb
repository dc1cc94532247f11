''' <summary>
''' Keys that name each configuration setting. Members take implicit values from 0 in declaration
''' order, 0 through 40. Inserting or reordering a member shifts the numbers of every member after
''' it. That matters wherever the numeric value, rather than the member name, is stored or compared.
''' </summary>
Public Enum EConfigurationFields
    DatabaseName
    ServerName
    ConnectionTimeout
    CommandTimeout
    ConnectionString
    DatabaseCollation
    ExWordsEndWithId
    IsCheckAllDatabaseCollation
    DateFrom
    DateTo
    ExcludedTables
    ISQLFileName
    ISQL2005FileName
    TimestampColumnName
    LastModifiedColumnName
    LastReportPath
    StandardProcDescriptionRegex
    StandardProcDescription
    RuleDefinitionDirectory
    AllowSendUsageLogToCYVETO
    ServerDatabaseRefreshSchemaTimeCost
    IsSampleDatabaseSelected
    SampleDatabaseConnectionString
    IsSmallDateTimeValidationSelected
    IsDateTimeValidationSelected
    IsCustomDateTimeValidationSelected
    HasRefreshSchemaForSampleDatabase
    RegexForReplaceTableNameStep1
    RegexForReplaceTableNameStep2
    RegexForReplaceTableNameStep3
    StoredProcedureSystemPrefix
    StoredProcedureExcludedPrefix
    IsProvideFeedbackWithSound
    ClusteredIndexFromPercentage
    ClusteredIndexToPercentage
    IngoreRuleVoteForm
    CYVETOContactID
    CYVETOContactName
    IsAnonymousVote
    ServerAndDatabaseName
End Enum
