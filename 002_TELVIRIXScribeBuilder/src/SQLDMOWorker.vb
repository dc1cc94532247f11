' Tests whether a SQL Server can be reached through SQL-DMO and reduces the outcome to an
' ESQLDMOTester status. TestConnect first checks that the SQL-DMO COM component can be created at
' all. It then connects with either a Windows or a SQL login, chosen by the security string, and
' closes at once. Any failure is classified by searching the exception text. LastExceptionMessage
' is shared module state. AdjustDataSource rewrites local server aliases before an
' integrated-security connect.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

#Region " SQLDMO Wrapper Classes "
Public Enum ESQLDMOTester
    SQLDMONotRegister = 0
    UseSMOConnectToSQLServer2005
    ConnectTimeout
    LoginFailed
    ProtocolRequired
    Unknown
    OK
    MSSQLSaveDatabaseNeedPasswordNotReady
    UserHasCancelled
    ''' <summary>
    ''' These aliases take the values of ProtocolRequired and OK, so either name compares equal to
    ''' its partner.
    ''' </summary>
    ConnectionNeedProtocolsNotEnabled = ProtocolRequired
    TestSucceeded = OK
End Enum

Public Module SQLDMOWorker

    ''' <summary>
    ''' Set only when a connect fails, so after a successful test it still holds the previous
    ''' failure's message.
    ''' </summary>
    Public LastExceptionMessage As String = String.Empty

    Public Function TestConnect(ByVal DatabaseServerName As String _
        , ByVal UserID As String _
        , ByVal Password As String _
        , ByVal IntegratedSecurity As String _
        ) As ESQLDMOTester
        'set retVal for SQLDMONotRegister
        Dim retVal As ESQLDMOTester

        'Try to create object without much processing power
        Dim SQLDMOApplication As Object
        Try
            ' The created object is only a registration probe and is not used afterwards.
            SQLDMOApplication = CreateObject("SQLDMO.Application")
        Catch ex As Exception
            retVal = ESQLDMOTester.SQLDMONotRegister
            GoTo BailOutFromFunction
        End Try

        Dim SQLServerCon As SQLDMO.SQLServer = Nothing

        Try
            '- Make SQLDMO SQL Con

            SQLServerCon = New SQLDMO.SQLServerClass

            '-Set the login timeout.
            SQLServerCon.LoginTimeout = CYVETO.SQLAuditor.Common.Configuration.ConnectionTimeout

            '- Make the PHysical Connection
            If IsUsingSSPIConnection(IntegratedSecurity) Then

                '-Use Windows Intergrated  Login
                SQLServerCon.LoginSecure = True

                ' Only the integrated-security path rewrites local aliases; SQL logins pass the
                ' name through unchanged.
                DatabaseServerName = AdjustDataSource(DatabaseServerName)

                SQLServerCon.Connect(DatabaseServerName, Type.Missing, Type.Missing)

            Else
                '-Use SQL Login
                SQLServerCon.LoginSecure = False

                SQLServerCon.Connect(DatabaseServerName, UserID, Password)

            End If

            '- Close Connection 
            SQLServerCon.Close()

        Catch ex As Exception
            LastExceptionMessage = ex.Message
            ' The checks run in order and the first match decides the result. Only this first
            ' check ignores case; the later ones are case-sensitive substring searches.
            If ex.Message.ToLower.IndexOf("To connect to this server you must use SQL Server Management Studio or SQL Server Management Objects".ToLower) >= 0 Then
                retVal = ESQLDMOTester.UseSMOConnectToSQLServer2005
                GoTo BailOutFromFunction
            End If

            If ex.Message.IndexOf("EXCEPTION_ACCESS_VIOLATION") >= 0 Then
                retVal = ESQLDMOTester.UseSMOConnectToSQLServer2005
                GoTo BailOutFromFunction
            End If
            If ex.Message.IndexOf("Timeout expired") >= 0 Then
                retVal = ESQLDMOTester.ConnectTimeout
                GoTo BailOutFromFunction
            End If
            If ex.Message.IndexOf("Login failed for user") > 0 Then
                retVal = ESQLDMOTester.LoginFailed
                GoTo BailOutFromFunction
            End If

            If ex.Message.IndexOf("[DBNETLIB]ConnectionOpen (Connect())") > 0 Then
                retVal = ESQLDMOTester.ConnectionNeedProtocolsNotEnabled
                GoTo BailOutFromFunction
            End If

            'Error processing the server - user - password- database name - empty server name. So unknown.
            MessageBox.Show((String.Format("Failed to login to Server {0}:{1}{1}{2}{1}{3}", DatabaseServerName, Environment.NewLine, ex.Message, ex.InnerException)), Application.ProductName + " " + New Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Reached only after the message box above is dismissed, so an unrecognised failure
            ' blocks the caller on the UI.
            retVal = ESQLDMOTester.Unknown
            GoTo BailOutFromFunction
        End Try

        'Everying is ok...
        retVal = ESQLDMOTester.TestSucceeded

' Every path sets retVal before it reaches this point.
BailOutFromFunction:
        '- Return Value
        Return retVal

    End Function

    Public Function AdjustDataSource(ByVal dataSource As String) As String
        If dataSource.StartsWith(".") Then
            dataSource = String.Format("127.0.0.1{0}", IIf(dataSource.Length > 1, dataSource.Substring(1), String.Empty))

        ElseIf dataSource.ToLower.StartsWith("(local)") Then
            '(local) -> 127.0.0.1
            dataSource = String.Format("127.0.0.1{0}", IIf(dataSource.Length > 7, dataSource.Substring(7), String.Empty))
        End If
        Return dataSource
    End Function

    Public Function IsUsingSSPIConnection(ByVal integrateSecurity As String) As Boolean
        ' The comparison ignores case, so "sspi" also selects Windows login. Any other value,
        ' including empty, selects a SQL login.
        Return (integrateSecurity.ToUpper = "SSPI")
    End Function

End Module

#End Region
