''' <summary>
''' Keeps each rule's options in the settings (Configuration), under the key
''' "RuleOption.&lt;rule&gt;" for a rule's single value and "RuleOption.&lt;rule&gt;.&lt;field&gt;" for a
''' named option. A missing or empty value reads as the default the caller gives.
''' </summary>
Public Class RuleOptionsManager

    Private Shared Function GetKey(ByVal ruleId As ERuleID, ByVal field As [Enum]) As String
        Dim key As String = "RuleOption." & ruleId.ToString()
        If field Is Nothing Then Return key
        Return key & "." & field.ToString()
    End Function

    Public Shared Function GetRuleOptionString(ByVal ruleId As ERuleID) As String
        Return CStr(Configuration.GetConfigurationValue(GetKey(ruleId, Nothing), String.Empty))
    End Function

    Public Shared Function GetRuleOptionString(ByVal ruleId As ERuleID, ByVal field As [Enum], ByVal defaultValue As Object) As String
        Return CStr(Configuration.GetConfigurationValue(GetKey(ruleId, field), defaultValue))
    End Function

    Public Shared Function GetRuleOptionBoolean(ByVal ruleId As ERuleID, ByVal field As [Enum], ByVal defaultValue As Boolean) As Boolean
        Try
            Return CBool(Configuration.GetConfigurationValue(GetKey(ruleId, field), defaultValue))
        Catch
            Return defaultValue
        End Try
    End Function

    Public Shared Function GetRuleOptionInteger(ByVal ruleId As ERuleID, ByVal field As [Enum]) As Integer
        Return IntegerHelper.Parse(Configuration.GetConfigurationValue(GetKey(ruleId, field), 0))
    End Function

    Public Shared Sub SetRuleOptionValue(ByVal ruleId As ERuleID, ByVal value As Object)
        Configuration.Write(GetKey(ruleId, Nothing), value)
    End Sub

    Public Shared Sub SetRuleOptionValue(ByVal ruleId As ERuleID, ByVal field As [Enum], ByVal value As Object)
        Configuration.Write(GetKey(ruleId, field), value)
    End Sub

End Class
