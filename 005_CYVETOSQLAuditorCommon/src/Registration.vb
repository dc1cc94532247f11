Imports System.Threading
Imports System.Net.NetworkInformation
Imports CYVETO.Framework.Registration

''' <summary>
''' The program's one link to the registration component (CYVETO.Framework.Registration): the
''' licence check at start, the About page and the login that voting uses.
''' </summary>
Public Class Registration

    Private Const ProductName As String = "CYVETO SQL Auditor"
    Private Const NumberOfTrialUses As Integer = 20
    Private Const ProductDescription As String = "CYVETO SQL Auditor checks your Microsoft SQL Server database and helps you to tune it to get the best performance "
    Private Const ProductDocumentationLink As String = "http://www.vendor.example/sqlauditor"
    Private Const ProductsLink As String = "http://www.vendor.example/products"

    Private Shared m_registration As Global.CYVETO.Framework.Registration.Registration
    Private Shared m_lastLoginResult As LoginResult = LoginResult.Failed

    Private Shared ReadOnly Property Component() As Global.CYVETO.Framework.Registration.Registration
        Get
            If m_registration Is Nothing Then
                m_registration = New Global.CYVETO.Framework.Registration.Registration(enumRegisterType.AdHoc, NumberOfTrialUses, _
                    ProductName, New Version(Application.ProductVersion), ProductDescription, ProductDocumentationLink, ProductsLink)
            End If
            Return m_registration
        End Get
    End Property

    ''' <summary>
    ''' Runs the component's check (its wizard opens when the product is not registered, and each
    ''' run of the trial uses one of its uses) and returns the status that check leaves.
    ''' </summary>
    Public Shared Function CheckRegistration() As RegistrationStatus
        Component.IsRegistered()
        Return Component.RegistrationStatus
    End Function

    Public Shared Function NewInvalidRegistrationStateException(ByVal status As RegistrationStatus) As Exception
        Return New InvalidOperationException(String.Format("Unrecognised registration status: '{0}'", status))
    End Function

    Public Shared Sub ShowRegistrationAbout()
        Component.ShowAbout()
    End Sub

    Public Shared Function IsConnectedToInternet() As Boolean
        Return NetworkInterface.GetIsNetworkAvailable()
    End Function

    ''' <summary>
    ''' Processing until the login started here ends; a successful login keeps the contact in the
    ''' settings.
    ''' </summary>
    Public Shared ReadOnly Property LastLoginResult() As LoginResult
        Get
            Return m_lastLoginResult
        End Get
    End Property

    Public Shared Sub LoginAsync(ByVal email As String, ByVal password As String)
        m_lastLoginResult = LoginResult.Processing
        Dim worker As New Thread(AddressOf Login)
        worker.IsBackground = True
        worker.Start(New String() {email, password})
    End Sub

    Private Shared Sub Login(ByVal credentials As Object)
        Dim values() As String = CType(credentials, String())
        Dim result As LoginResult = Component.Login(values(0), values(1))
        If result = LoginResult.Success Then
            Configuration.CYVETOContactID = Component.ContactID
            Configuration.CYVETOContactName = Component.ContactName
        End If
        m_lastLoginResult = result
    End Sub

End Class
