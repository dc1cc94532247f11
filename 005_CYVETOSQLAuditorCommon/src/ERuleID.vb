''' <summary>
''' Identifies each audit rule by the check it names. The checks cover object naming, data types,
''' nullability and empty strings, indexes and keys, standard columns, cascade and replication
''' options on relations, data content, procedures and collations. The values are implicit, 0
''' through 43 in declaration order, so adding a member anywhere but the end renumbers the members
''' after it. IRuleOption exposes a value of this type to tie an option to one of these rules.
''' </summary>
Public Enum ERuleID
  RuleObjectPrefixViolatesConvention
  RuleObjectNameHasSpace
  RuleObjectNameIsReservedWord
  RuleDatatypeNcharToChar
  RuleDatatypeNvarcharToVarchar
  RuleDatatypeNtextToText
  RuleDatatypeBitToSmallInt
  RuleBitColumnAllowsNull
  RuleCharNoNullAllowEmptyString
  RuleCharAllowNullNoEmptyString
  RuleCharNoEmptyStringCheckConstraint
  RuleDatatypeDatetimeToSmalldatetime
  RuleRowguidColumnHasIndex
  RuleTableMissingClusteredIndex
  RuleTableMissingPrimaryKey
  RuleTableMissingTimestamp
  RuleTableMissingLastModified
  RuleTableMissingStandardColumns
  RuleRowWontFitOnPage
  RuleTableLongName
  RuleFillFactorNotStandard
  RuleDataTypeIntegerPrimaryKeyToIdentity
  RuleRelationMissingOnUpdateCascade
  RuleRelationUsingOnUpdateCascade
  RuleRelationMissingOnDeleteCascade
  RuleRelationUsingOnDeleteCascade
  RuleRelationMissingNotForReplication
  RuleRelationUsingNotForReplication
  RuleDataReferentialIntegrityCheck
  RuleDataStartsWithEmptyLine
  RuleDataStartsWithSpace
  RuleDataPickupEmptyStringInRequiredCharField
  RuleDateDataViolatesUserSettings
  RuleCheckInvalidCharactersInData
  RuleObjectNameUnsynchronizedWithScript
  RuleObjectIsOwnedByDbo
  RuleProcMissingStandardDescription
  RuleProcStartsWithSystemPrefix
  RuleDbCollationVsServerCollation
  RuleDbCollationVsUserDefinedCollation
  RuleObjectNameInvalidCharacters
  RuleColumnConsistentPrimaryKey
  RuleColumnPrimaryKeyAsRowGuid
  RuleDataImageReplaceWithURL
End Enum
