' The option sets of the rules that have options (Tools > Options), one class per rule.

Public Class RuleDataTypeCheckOption
    Inherits RuleOptionBase
    ''' <summary>
    ''' These are public fields with no initialisers, so Booleans start False and Strings start
    ''' Nothing, unlike the String.Empty fields in the classes below.
    ''' </summary>
    Public EnabledRules As Boolean
    Public FromDataType As String
    Public ToDataType As String
    ''' <summary>
    ''' Each _DefaultValue field pairs with the From/To field of the same name; nothing here copies
    ''' one into the other.
    ''' </summary>
    Public FromDataType_DefaultValue As String
    Public ToDataType_DefaultValue As String
    ''' <summary>
    ''' Nothing in the class keeps these three selections exclusive, so any number can be True at
    ''' once.
    ''' </summary>
    Public IsEnglishCharacterSelected As Boolean
    Public IsUnicodeCharacterSelected As Boolean
    Public IsCustomizeCharacterSelected As Boolean
    ''' <summary>
    ''' Each narrowing switch is independent; for example, enabling IntToSmallint does not enable
    ''' BigintToInt.
    ''' </summary>
    Public EnableToChangeBitToSmallint As Boolean
    Public EnableToChangeSmallintToTinyint As Boolean
    Public EnableToChangeIntToSmallint As Boolean
    Public EnableToChangeBigintToInt As Boolean
End Class

Public Class RuleNamingConventionOption
    Inherits RuleOptionBase
    Public ColumnNameShouldNotSameWithTableName As Boolean
    Public ShouldHaveSameColumnNameInConstraint As Boolean
    Public ShouldCheckTableNameSingularOrPlural As Boolean
    Public ShouldCheckTableNameSingular As Boolean
End Class

Public Class RuleObjectNameIsReservedWordOption
    Inherits RuleOptionBase
    Public CheckReservedKeywords As Boolean
    Public CheckFutureKeywords As Boolean
    ''' <summary>
    ''' This starts as String.Empty, so reading it never meets Nothing unless it is set so.
    ''' </summary>
    Public ExcludedreservedWords As String = String.Empty
End Class

Public Class RuleObjectInvalidCharactersOption
    Inherits RuleOptionBase
    Public InvalidCharacterString As String = String.Empty
    Public IsOnlyAlphanumericValid As Boolean
    Public IsGenerateScript As Boolean
    Public IsTableSelected As Boolean
    Public IsViewSelected As Boolean
    Public IsSPSelected As Boolean
    Public IsTriggerSelected As Boolean
    Public IsColumnSelected As Boolean
End Class

Public Class RuleCheckInvalidCharactersInDataOption
    Inherits RuleOptionBase
    Public InvalidCharacterString As String = String.Empty
    Public SpecialWords As String = String.Empty
    Public IsTreatAsFullWord As Boolean
End Class

Public Class RuleColumnConsistentPrimaryKeyOption
    Inherits RuleOptionBase
    Public IsTreatAsPrimaryKey As Boolean
    Public IsDefaultSuffix As Boolean
    Public OtherSuffix As String = String.Empty
End Class

Public Class RulePrimaryKeyColumnsOption
    Inherits RuleOptionBase

    ''' <summary>
    ''' Int is 0 and RowGuid is 1 by declaration order, so reordering the members changes any stored
    ''' numbers.
    ''' </summary>
    Public Enum EPrimaryColumnDataType
        Int
        RowGuid
    End Enum

    ''' <summary>
    ''' An enum field defaults to 0, so a new option set expects Int until the field is set.
    ''' </summary>
    Public ShouldBeDataType As EPrimaryColumnDataType
End Class

Public Class RuleDbCollationVsUserDefinedCollationOption
    Inherits RuleOptionBase
    ''' <summary>
    ''' The collation name is kept as free text; nothing here checks it against the server's
    ''' collations.
    ''' </summary>
    Public UserDefinedCollation As String = String.Empty
    Public CheckColumnCollation As Boolean
    Public IsCheckAllDatabase As Boolean
End Class
