Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  Strongly typed access to the SQLResource strings: comma-separated SQL Server 2000 system names.
    '''</summary>
    Friend Class SQLResource

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TELVIRIX.Scribe.Builder.SQLResource", GetType(SQLResource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property SystemTables() As String
            Get
                Return ResourceManager.GetString("SystemTables", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SystemStoredProcedures() As String
            Get
                Return ResourceManager.GetString("SystemStoredProcedures", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
