'''<summary>SQL Auditor usage logging job types.</summary>
Public Enum UsageLogJobType

    ''' <summary>
    ''' Logon is fixed at 0, and RefreshSchema and Rules follow as 1 and 2.
    ''' </summary>
    Logon = 0
    RefreshSchema
    Rules
    License

End Enum
