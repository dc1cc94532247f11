''' <summary>
''' Exposes a readable and writable ERuleID that identifies a rule.
''' </summary>
Public Interface IRuleOption
    Property EnumRuleID() As ERuleID
End Interface
