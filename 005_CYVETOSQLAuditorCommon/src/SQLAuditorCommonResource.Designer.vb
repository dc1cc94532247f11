Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The strings of SQLAuditorCommonResource.resx.
    ''' </summary>
    Friend Module SQLAuditorCommonResource

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CYVETO.SQLAuditor.Common.SQLAuditorCommonResource", GetType(SQLAuditorCommonResource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CYVETOWebsiteURL() As String
            Get
                Return ResourceManager.GetString("CYVETOWebsiteURL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RegexExpForReplaceStoreProcedureName() As String
            Get
                Return ResourceManager.GetString("RegexExpForReplaceStoreProcedureName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RegexExpForReplaceTriggerName() As String
            Get
                Return ResourceManager.GetString("RegexExpForReplaceTriggerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RegexExpForReplaceViewName() As String
            Get
                Return ResourceManager.GetString("RegexExpForReplaceViewName", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
