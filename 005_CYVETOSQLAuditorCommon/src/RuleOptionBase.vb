''' <summary>
''' The option set of one rule, as the rule's option page and RuleOptionsManager see it.
''' </summary>
Public Interface ISQLAuditorRuleOption
    Inherits IRuleOption
End Interface

''' <summary>
''' Base of every rule's options: the rule they belong to. The values are kept in the settings
''' through RuleOptionsManager.
''' </summary>
Public MustInherit Class RuleOptionBase
    Implements ISQLAuditorRuleOption

    Private m_enumRuleID As ERuleID

    Public Property EnumRuleID() As ERuleID Implements IRuleOption.EnumRuleID
        Get
            Return m_enumRuleID
        End Get
        Set(ByVal Value As ERuleID)
            m_enumRuleID = Value
        End Set
    End Property

End Class
