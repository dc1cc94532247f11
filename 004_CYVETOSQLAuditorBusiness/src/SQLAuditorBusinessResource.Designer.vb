Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The strings of SQLAuditorBusinessResource.resx.
    ''' </summary>
    Friend Module SQLAuditorBusinessResource

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CYVETO.SQLAuditor.Business.SQLAuditorBusinessResource", GetType(SQLAuditorBusinessResource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property SystemStoredProcedureNames() As String
            Get
                Return ResourceManager.GetString("SystemStoredProcedureNames", Nothing)
            End Get
        End Property

        Friend ReadOnly Property RegexStoredProcedureType() As String
            Get
                Return ResourceManager.GetString("RegexStoredProcedureType", Nothing)
            End Get
        End Property

        Friend ReadOnly Property RegexTriggerType() As String
            Get
                Return ResourceManager.GetString("RegexTriggerType", Nothing)
            End Get
        End Property

        Friend ReadOnly Property RegexViewType() As String
            Get
                Return ResourceManager.GetString("RegexViewType", Nothing)
            End Get
        End Property

        Friend ReadOnly Property RegexGetNameFromSQLScript() As String
            Get
                Return ResourceManager.GetString("RegexGetNameFromSQLScript", Nothing)
            End Get
        End Property

    End Module

End Namespace
