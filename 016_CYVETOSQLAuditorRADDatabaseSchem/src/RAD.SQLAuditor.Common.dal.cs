/*
 * Describes the column layout of a set of named database sources as plain enums, with no
 * executable code. Each enum carries a DatabaseTable attribute holding the source's name, and each
 * member carries a DatabaseColumn attribute holding a column name and a System.Data.DbType. The
 * layout exists only as attribute metadata, so other code reaches it by reflecting over these
 * types; the framework's Reflection namespace is imported alongside. No state is shared and no
 * call order applies, because each enum stands alone. Member values are the implicit ones,
 * counting from zero in declaration order within each enum.
 */
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
	using System;
	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Reflection;

    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryReportRegisteredVersion")]
    public enum qryReportRegisteredVersionTable
    {
        /// <summary>
        /// The quoted column name matches the member identifier letter for letter, here and in
        /// every other member of this file. The two are separate, so renaming the member leaves the
        /// string unchanged, and the reverse holds too.
        /// </summary>
        [DatabaseColumn("CategoryID", System.Data.DbType.Int32)]
        CategoryID,
        /// <summary>
        /// String columns pass DbType.String with no length argument, so the attribute records
        /// nothing about the width of the text.
        /// </summary>
        [DatabaseColumn("CategoryName", System.Data.DbType.String)]
        CategoryName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("Summary", System.Data.DbType.String)]
        Summary,
        /// <summary>
        /// RuleID is mapped as String in every enum of this file that declares it. Each enum is its
        /// own scope, so the repeated member names never clash.
        /// </summary>
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
        [DatabaseColumn("Title", System.Data.DbType.String)]
        Title,
        /// <summary>
        /// IsScriptAvailable is mapped as DbType.String, so it is described as text; every Boolean
        /// column elsewhere in this file uses DbType.Boolean instead.
        /// </summary>
        [DatabaseColumn("IsScriptAvailable", System.Data.DbType.String)]
        IsScriptAvailable,
        [DatabaseColumn("ConnectionString", System.Data.DbType.String)]
        ConnectionString,
        /// <summary>
        /// SortOrder is mapped as Int16 in all four enums that declare it, which is narrower than
        /// the Int32 columns around it.
        /// </summary>
        [DatabaseColumn("SortOrder", System.Data.DbType.Int16)]
        SortOrder,
        [DatabaseColumn("ExcludedTablesList", System.Data.DbType.String)]
        ExcludedTablesList,
        /// <summary>
        /// CountOfProblem closes the list at value 10, counting CategoryID as 0. Appending after it
        /// keeps every earlier member's value, while inserting a member in the middle shifts all
        /// the members that follow.
        /// </summary>
        [DatabaseColumn("CountOfProblem", System.Data.DbType.Int32)]
        CountOfProblem,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryReportRuleDateDataViolatesUserSettings")]
    public enum qryReportRuleDateDataViolatesUserSettingsTable
    {
        /// <summary>
        /// With only two members, the implicit values are TableName = 0 and ColumnName = 1.
        /// </summary>
        [DatabaseColumn("TableName", System.Data.DbType.String)]
        TableName,
        [DatabaseColumn("ColumnName", System.Data.DbType.String)]
        ColumnName,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryReportSummary")]
    public enum qryReportSummaryTable
    {
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
        /// <summary>
        /// Status is the only Int32 column in this enum; every other column is a String except
        /// SortOrder, which is Int16.
        /// </summary>
        [DatabaseColumn("Status", System.Data.DbType.Int32)]
        Status,
        [DatabaseColumn("Title", System.Data.DbType.String)]
        Title,
        [DatabaseColumn("CategoryName", System.Data.DbType.String)]
        CategoryName,
        /// <summary>
        /// Problems is mapped as String here, while the qryReportSummary_Problems enum maps a
        /// column of the same name as Int32.
        /// </summary>
        [DatabaseColumn("Problems", System.Data.DbType.String)]
        Problems,
        [DatabaseColumn("WizardDescription", System.Data.DbType.String)]
        WizardDescription,
        /// <summary>
        /// Expr1006 sits between WizardDescription and Description, at value 6 of this enum.
        /// </summary>
        [DatabaseColumn("Expr1006", System.Data.DbType.String)]
        Expr1006,
        [DatabaseColumn("Description", System.Data.DbType.String)]
        Description,
        [DatabaseColumn("ReasonURL", System.Data.DbType.String)]
        ReasonURL,
        [DatabaseColumn("SortOrder", System.Data.DbType.Int16)]
        SortOrder,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryReportSummary_Problems")]
    public enum qryReportSummary_ProblemsTable
    {
        /// <summary>
        /// The enum pairs one String column with one Int32 column, at values 0 and 1.
        /// </summary>
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
        [DatabaseColumn("Problems", System.Data.DbType.Int32)]
        Problems,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryReportUnregisteredVersion")]
    public enum qryReportUnregisteredVersionTable
    {
        /// <summary>
        /// Column names, types and order here are identical to the registered-version enum above.
        /// The two are still separate types, so an edit to one is not reflected in the other, and a
        /// value of one needs a cast to be used as the other.
        /// </summary>
        [DatabaseColumn("CategoryID", System.Data.DbType.Int32)]
        CategoryID,
        [DatabaseColumn("CategoryName", System.Data.DbType.String)]
        CategoryName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("Summary", System.Data.DbType.String)]
        Summary,
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
        [DatabaseColumn("Title", System.Data.DbType.String)]
        Title,
        [DatabaseColumn("IsScriptAvailable", System.Data.DbType.String)]
        IsScriptAvailable,
        [DatabaseColumn("ConnectionString", System.Data.DbType.String)]
        ConnectionString,
        [DatabaseColumn("SortOrder", System.Data.DbType.Int16)]
        SortOrder,
        [DatabaseColumn("ExcludedTablesList", System.Data.DbType.String)]
        ExcludedTablesList,
        [DatabaseColumn("CountOfProblem", System.Data.DbType.Int32)]
        CountOfProblem,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryRulesAll")]
    public enum qryRulesAllTable
    {
        /// <summary>
        /// Like every Boolean column in this file, HasToBeProcessed sets AllowDBNull to false. No
        /// column of another type sets it, so those columns keep whatever default the attribute
        /// itself gives.
        /// </summary>
        [DatabaseColumn("HasToBeProcessed", System.Data.DbType.Boolean, AllowDBNull = false)]
        HasToBeProcessed,
        [DatabaseColumn("Title", System.Data.DbType.String)]
        Title,
        [DatabaseColumn("CategoryName", System.Data.DbType.String)]
        CategoryName,
        [DatabaseColumn("ReasonURL", System.Data.DbType.String)]
        ReasonURL,
        [DatabaseColumn("Description", System.Data.DbType.String)]
        Description,
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
        [DatabaseColumn("SortOrder", System.Data.DbType.Int16)]
        SortOrder,
        /// <summary>
        /// IsEnabled is the second of the two Boolean columns in this enum, and both set
        /// AllowDBNull to false.
        /// </summary>
        [DatabaseColumn("IsEnabled", System.Data.DbType.Boolean, AllowDBNull = false)]
        IsEnabled,
        [DatabaseColumn("WizardDescription", System.Data.DbType.String)]
        WizardDescription,
        [DatabaseColumn("ScriptActionDescription", System.Data.DbType.String)]
        ScriptActionDescription,
        [DatabaseColumn("CategoryID", System.Data.DbType.Int32)]
        CategoryID,
        /// <summary>
        /// TotalTimes, SelectedTimes and ImplementedTimes close the enum as three consecutive Int32
        /// columns at values 11, 12 and 13.
        /// </summary>
        [DatabaseColumn("TotalTimes", System.Data.DbType.Int32)]
        TotalTimes,
        [DatabaseColumn("SelectedTimes", System.Data.DbType.Int32)]
        SelectedTimes,
        [DatabaseColumn("ImplementedTimes", System.Data.DbType.Int32)]
        ImplementedTimes,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qryRulesToRerun")]
    public enum qryRulesToRerunTable
    {
        /// <summary>
        /// RuleID is the only member, so its value is 0 and it is also the
        /// default(qryRulesToRerunTable) value.
        /// </summary>
        [DatabaseColumn("RuleID", System.Data.DbType.String)]
        RuleID,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaColumnDefault")]
    public enum qrySchemaColumnDefaultTable
    {
        [DatabaseColumn("TableName", System.Data.DbType.String)]
        TableName,
        [DatabaseColumn("ColumnName", System.Data.DbType.String)]
        ColumnName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("Owner", System.Data.DbType.String)]
        Owner,
        /// <summary>
        /// CreateDate is the only DateTime column in the file; every other column maps to String,
        /// Int16, Int32 or Boolean.
        /// </summary>
        [DatabaseColumn("CreateDate", System.Data.DbType.DateTime)]
        CreateDate,
        [DatabaseColumn("Text", System.Data.DbType.String)]
        Text,
        /// <summary>
        /// SQLScript closes this enum as a String column at value 6.
        /// </summary>
        [DatabaseColumn("SQLScript", System.Data.DbType.String)]
        SQLScript,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaColumnsClusteredIndexCandidatesStats")]
    public enum qrySchemaColumnsClusteredIndexCandidatesStatsTable
    {
        [DatabaseColumn("ObjectName", System.Data.DbType.String)]
        ObjectName,
        [DatabaseColumn("ColumnName", System.Data.DbType.String)]
        ColumnName,
        /// <summary>
        /// UniquePercentage is mapped as Int32 here, while the qrySchemaIndexColumnList enum maps a
        /// column of the same name as Int16.
        /// </summary>
        [DatabaseColumn("UniquePercentage", System.Data.DbType.Int32)]
        UniquePercentage,
        /// <summary>
        /// IsClusteredIndex and IsCandidate are mapped as Int16, not Boolean, so they carry none of
        /// the AllowDBNull settings that every Boolean column here has.
        /// </summary>
        [DatabaseColumn("IsClusteredIndex", System.Data.DbType.Int16)]
        IsClusteredIndex,
        [DatabaseColumn("IsCandidate", System.Data.DbType.Int16)]
        IsCandidate,
        [DatabaseColumn("UniqueCount", System.Data.DbType.Int32)]
        UniqueCount,
        [DatabaseColumn("RecCount", System.Data.DbType.Int32)]
        RecCount,
        [DatabaseColumn("EmptyNotNULLStringCount", System.Data.DbType.Int32)]
        EmptyNotNULLStringCount,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
        [DatabaseColumn("Length", System.Data.DbType.Int32)]
        Length,
        /// <summary>
        /// Allow_Nulls is the only Boolean column in this enum and closes it at value 10.
        /// </summary>
        [DatabaseColumn("Allow_Nulls", System.Data.DbType.Boolean, AllowDBNull = false)]
        Allow_Nulls,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaColumnsClusteredIndexCandidates")]
    public enum qrySchemaColumnsClusteredIndexCandidatesTable
    {
        /// <summary>
        /// ObjectOwner, ObjectName and Datatype also appear in other schema enums, but in a
        /// different order, so a member name can have a different value in each enum. For example,
        /// ObjectName is 1 here and 0 in the candidates-stats enum.
        /// </summary>
        [DatabaseColumn("ObjectOwner", System.Data.DbType.String)]
        ObjectOwner,
        [DatabaseColumn("ObjectName", System.Data.DbType.String)]
        ObjectName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaColumnsForeignKeyCandidates")]
    public enum qrySchemaColumnsForeignKeyCandidatesTable
    {
        /// <summary>
        /// The column string "enabled" is lower-case, exactly like its member identifier. It is
        /// mapped as Int16, while IsEnabled in the rules enum is a Boolean.
        /// </summary>
        [DatabaseColumn("enabled", System.Data.DbType.Int16)]
        enabled,
        [DatabaseColumn("ForeignKeyTable", System.Data.DbType.String)]
        ForeignKeyTable,
        [DatabaseColumn("ForeignKeyColumn", System.Data.DbType.String)]
        ForeignKeyColumn,
        [DatabaseColumn("ForeignKeyDatatype", System.Data.DbType.String)]
        ForeignKeyDatatype,
        [DatabaseColumn("ReferencedTableColumnDatatype", System.Data.DbType.String)]
        ReferencedTableColumnDatatype,
        [DatabaseColumn("ObjectOwner", System.Data.DbType.String)]
        ObjectOwner,
        /// <summary>
        /// TableIndexCount is the only Int32 column in this enum.
        /// </summary>
        [DatabaseColumn("TableIndexCount", System.Data.DbType.Int32)]
        TableIndexCount,
        /// <summary>
        /// Key is a Boolean with AllowDBNull set to false here, and again in the index-column and
        /// referenced-relation enums.
        /// </summary>
        [DatabaseColumn("Key", System.Data.DbType.Boolean, AllowDBNull = false)]
        Key,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaForeignKeyColumns")]
    public enum qrySchemaForeignKeyColumnsTable
    {
        /// <summary>
        /// Every column in this enum is a String, so none of them sets AllowDBNull.
        /// </summary>
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("KeyColumn", System.Data.DbType.String)]
        KeyColumn,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
        [DatabaseColumn("ReferencedKey", System.Data.DbType.String)]
        ReferencedKey,
        [DatabaseColumn("ReferencedTableName", System.Data.DbType.String)]
        ReferencedTableName,
        [DatabaseColumn("ReferencedColumn", System.Data.DbType.String)]
        ReferencedColumn,
        [DatabaseColumn("TableColumnDatatype", System.Data.DbType.String)]
        TableColumnDatatype,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaIndexColumnList")]
    public enum qrySchemaIndexColumnListTable
    {
        /// <summary>
        /// From ObjectOwner through Description, this enum repeats the column block of the
        /// referenced-relation enum below, with the same types. The one difference is that
        /// Default_Value and Default_Object appear in swapped order.
        /// </summary>
        [DatabaseColumn("IndexName", System.Data.DbType.String)]
        IndexName,
        [DatabaseColumn("ObjectOwner", System.Data.DbType.String)]
        ObjectOwner,
        [DatabaseColumn("ObjectName", System.Data.DbType.String)]
        ObjectName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("ObjectType", System.Data.DbType.String)]
        ObjectType,
        [DatabaseColumn("Key", System.Data.DbType.Boolean, AllowDBNull = false)]
        Key,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
        [DatabaseColumn("Length", System.Data.DbType.Int32)]
        Length,
        [DatabaseColumn("Precision", System.Data.DbType.Int32)]
        Precision,
        [DatabaseColumn("Scale", System.Data.DbType.Int32)]
        Scale,
        [DatabaseColumn("Allow_Nulls", System.Data.DbType.Boolean, AllowDBNull = false)]
        Allow_Nulls,
        /// <summary>
        /// Default_Value comes before Default_Object here, which is the reverse of their order in
        /// the referenced-relation enum.
        /// </summary>
        [DatabaseColumn("Default_Value", System.Data.DbType.String)]
        Default_Value,
        [DatabaseColumn("Default_Object", System.Data.DbType.Boolean, AllowDBNull = false)]
        Default_Object,
        [DatabaseColumn("Default_Owner", System.Data.DbType.String)]
        Default_Owner,
        [DatabaseColumn("Rule", System.Data.DbType.String)]
        Rule,
        [DatabaseColumn("Rule_Owner", System.Data.DbType.String)]
        Rule_Owner,
        [DatabaseColumn("Identity", System.Data.DbType.Boolean, AllowDBNull = false)]
        Identity,
        [DatabaseColumn("Identity_Seed", System.Data.DbType.Int32)]
        Identity_Seed,
        [DatabaseColumn("Identity_Increment", System.Data.DbType.Int32)]
        Identity_Increment,
        [DatabaseColumn("Is_RowGUID", System.Data.DbType.Boolean, AllowDBNull = false)]
        Is_RowGUID,
        [DatabaseColumn("Formula", System.Data.DbType.String)]
        Formula,
        [DatabaseColumn("Collation", System.Data.DbType.String)]
        Collation,
        [DatabaseColumn("Description", System.Data.DbType.String)]
        Description,
        /// <summary>
        /// Order appears in this enum and in the referenced-relation enum, but at different
        /// positions. Here it follows Description at value 23; there it precedes FillFactor at
        /// value 5.
        /// </summary>
        [DatabaseColumn("Order", System.Data.DbType.Int32)]
        Order,
        [DatabaseColumn("RecCount", System.Data.DbType.Int32)]
        RecCount,
        [DatabaseColumn("UniqueCount", System.Data.DbType.Int32)]
        UniqueCount,
        [DatabaseColumn("UniquePercentage", System.Data.DbType.Int16)]
        UniquePercentage,
        /// <summary>
        /// IsClusteredIndexCandidate is a Boolean with AllowDBNull set to false, whereas the
        /// candidates-stats enum declares IsCandidate as Int16.
        /// </summary>
        [DatabaseColumn("IsClusteredIndexCandidate", System.Data.DbType.Boolean, AllowDBNull = false)]
        IsClusteredIndexCandidate,
        /// <summary>
        /// EmptyNotNULLStringCount closes this enum at value 28, after 29 members counting
        /// IndexName as 0.
        /// </summary>
        [DatabaseColumn("EmptyNotNULLStringCount", System.Data.DbType.Int32)]
        EmptyNotNULLStringCount,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaIndexesClusteredColumns")]
    public enum qrySchemaIndexesClusteredColumnsTable
    {
        [DatabaseColumn("ObjectName", System.Data.DbType.String)]
        ObjectName,
        [DatabaseColumn("ColumnName", System.Data.DbType.String)]
        ColumnName,
        /// <summary>
        /// Clustered is a Boolean with AllowDBNull set to false here, and again in the
        /// referenced-relation enum.
        /// </summary>
        [DatabaseColumn("Clustered", System.Data.DbType.Boolean, AllowDBNull = false)]
        Clustered,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaIndexesUniqueColumns")]
    public enum qrySchemaIndexesUniqueColumnsTable
    {
        /// <summary>
        /// All three columns are Strings. TableColumnDatatype comes first here, whereas it is the
        /// last member of the foreign-key-columns enum.
        /// </summary>
        [DatabaseColumn("TableColumnDatatype", System.Data.DbType.String)]
        TableColumnDatatype,
        [DatabaseColumn("ColumnName", System.Data.DbType.String)]
        ColumnName,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
    }
    
    /// <summary>
    /// Enumeration implementing different databse tables and their columns.
    /// </summary>
    [DatabaseTable("qrySchemaRelationColumnListReferenced")]
    public enum qrySchemaRelationColumnListReferencedTable
    {
        /// <summary>
        /// The twelve members before ObjectOwner form this enum's own prefix, and from ObjectOwner
        /// onward it repeats the index-column block. As a result, ObjectOwner has value 12 here
        /// against 1 there.
        /// </summary>
        [DatabaseColumn("RelationName", System.Data.DbType.String)]
        RelationName,
        [DatabaseColumn("ReferencedTableOwner", System.Data.DbType.String)]
        ReferencedTableOwner,
        [DatabaseColumn("ReferencedTableName", System.Data.DbType.String)]
        ReferencedTableName,
        [DatabaseColumn("ReferencedColumn", System.Data.DbType.String)]
        ReferencedColumn,
        [DatabaseColumn("ReferencedKey", System.Data.DbType.String)]
        ReferencedKey,
        [DatabaseColumn("Order", System.Data.DbType.Int32)]
        Order,
        [DatabaseColumn("FillFactor", System.Data.DbType.Int32)]
        FillFactor,
        /// <summary>
        /// Checked through IsDeleteCascade are five consecutive Boolean columns, and each one sets
        /// AllowDBNull to false.
        /// </summary>
        [DatabaseColumn("Checked", System.Data.DbType.Boolean, AllowDBNull = false)]
        Checked,
        [DatabaseColumn("Clustered", System.Data.DbType.Boolean, AllowDBNull = false)]
        Clustered,
        [DatabaseColumn("ExcludeReplication", System.Data.DbType.Boolean, AllowDBNull = false)]
        ExcludeReplication,
        [DatabaseColumn("IsUpdateCascade", System.Data.DbType.Boolean, AllowDBNull = false)]
        IsUpdateCascade,
        [DatabaseColumn("IsDeleteCascade", System.Data.DbType.Boolean, AllowDBNull = false)]
        IsDeleteCascade,
        [DatabaseColumn("ObjectOwner", System.Data.DbType.String)]
        ObjectOwner,
        [DatabaseColumn("ObjectName", System.Data.DbType.String)]
        ObjectName,
        [DatabaseColumn("Name", System.Data.DbType.String)]
        Name,
        [DatabaseColumn("ObjectType", System.Data.DbType.String)]
        ObjectType,
        [DatabaseColumn("Key", System.Data.DbType.Boolean, AllowDBNull = false)]
        Key,
        [DatabaseColumn("Datatype", System.Data.DbType.String)]
        Datatype,
        [DatabaseColumn("Length", System.Data.DbType.Int32)]
        Length,
        [DatabaseColumn("Precision", System.Data.DbType.Int32)]
        Precision,
        [DatabaseColumn("Scale", System.Data.DbType.Int32)]
        Scale,
        [DatabaseColumn("Allow_Nulls", System.Data.DbType.Boolean, AllowDBNull = false)]
        Allow_Nulls,
        /// <summary>
        /// Default_Object comes before Default_Value here, which is the reverse of their order in
        /// the index-column enum.
        /// </summary>
        [DatabaseColumn("Default_Object", System.Data.DbType.Boolean, AllowDBNull = false)]
        Default_Object,
        [DatabaseColumn("Default_Value", System.Data.DbType.String)]
        Default_Value,
        [DatabaseColumn("Default_Owner", System.Data.DbType.String)]
        Default_Owner,
        [DatabaseColumn("Rule", System.Data.DbType.String)]
        Rule,
        [DatabaseColumn("Rule_Owner", System.Data.DbType.String)]
        Rule_Owner,
        [DatabaseColumn("Identity", System.Data.DbType.Boolean, AllowDBNull = false)]
        Identity,
        [DatabaseColumn("Identity_Seed", System.Data.DbType.Int32)]
        Identity_Seed,
        [DatabaseColumn("Identity_Increment", System.Data.DbType.Int32)]
        Identity_Increment,
        [DatabaseColumn("Is_RowGUID", System.Data.DbType.Boolean, AllowDBNull = false)]
        Is_RowGUID,
        [DatabaseColumn("Formula", System.Data.DbType.String)]
        Formula,
        [DatabaseColumn("Collation", System.Data.DbType.String)]
        Collation,
        /// <summary>
        /// Description is the last of 34 members, at value 33, which makes this the longest enum in
        /// the file.
        /// </summary>
        [DatabaseColumn("Description", System.Data.DbType.String)]
        Description,
    }
}
