Imports System.Net
Imports System.Net.Dns
Imports CYVETO.Framework.Registration.CYVETOWebService
Imports CYVETO.Framework.Registration.CYVETOPaymentSystem
Imports System.Configuration

''' <summary>
''' Hands out one shared proxy per service. Each proxy is built on its first request with its URL,
''' credentials and system proxy, then reused by every later call.
''' </summary>
Friend Class WebServiceHelper

    ''' <summary>
    ''' Nothing until the first GetRegistrationService call, then kept for the life of the
    ''' AppDomain.
    ''' </summary>
    Private Shared m_RegService As CYVETO.Framework.Registration.CYVETOWebService.Registration
    Private Shared m_PaymentService As CYVETO.Framework.Registration.CYVETOPaymentSystem.PaymentSystem

    ''' <summary>
    ''' These three constants build the NetworkCredential given to both proxies.
    ''' </summary>
    Private Const WebServiceUserName As String = "<web-service-user>"
    Private Const WebServicePassword As String = "<web-service-password>"
    Private Const WebServiceDomain As String = "<web-service-domain>"
    Private Const DefaultInternalUrl As String = "http://webservices.internal.example/RegistrationWebService/Registration_v2.asmx"
    Private Const DefaultExternalUrl As String = "http://webservices.internal.example/RegistrationWebService/Registration_v2.asmx"
    Private Shared ReadOnly Property WebServiceUrl() As String
        Get
            ' AppSettings returns Nothing when the key is absent; only then is the built-in
            ' default used.
            Dim serviceUrl As String = ConfigurationSettings.AppSettings("CYVETO.Registration.WebService")
            If serviceUrl Is Nothing Then
                ' IsInternal does a network lookup, so this path can be slow or block when DNS is
                ' unreachable.
                If IsInternal() = True Then
                    Return DefaultInternalUrl
                Else
                    Return DefaultInternalUrl
                End If
            Else
                Return serviceUrl
            End If
        End Get
    End Property
    Private Const DefaultInternalUrlPaymentSystem As String = "http://webservices.internal.example/paymentsystem.webservice/PaymentSystem.asmx"
    Private Const DefaultExternalUrlPaymentSystem As String = "http://webservices.internal.example/paymentsystem.webservice/PaymentSystem.asmx"
    Private Shared ReadOnly Property WebServiceUrlPaymentSystem() As String
        Get
            Dim serviceUrl As String = ConfigurationSettings.AppSettings("CYVETO.Registration.WebService.PaymentSystem")
            If serviceUrl Is Nothing Then
                If IsInternal() = True Then
                    Return DefaultInternalUrlPaymentSystem
                Else
                    Return DefaultInternalUrlPaymentSystem
                End If
            Else
                Return serviceUrl
            End If
        End Get
    End Property

    ''' <summary>
    ''' Does a reverse DNS lookup of a fixed address and compares the returned host name with a
    ''' fixed name, ignoring case (third argument True). Any exception, such as no network or no
    ''' reverse record, is swallowed and gives False.
    ''' </summary>
    Private Shared Function IsInternal() As Boolean
        Try
            Dim host As IPHostEntry = Dns.GetHostByAddress("192.168.1.5")
            If (Not (host Is Nothing)) AndAlso (String.Compare(host.HostName, "server.internal.example", True) = 0) Then
                Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    Public Shared Function GetRegistrationService() As  CYVETO.Framework.Registration.CYVETOWebService.Registration
        ' Only the first call builds the proxy, so a change to the URL setting after that takes
        ' effect only after a restart.
        If m_RegService Is Nothing Then
            ' The settings are read before the proxy is made: making a proxy may change which
            ' settings file the host reads.
            Dim url As String = WebServiceUrl
            m_RegService = New CYVETO.Framework.Registration.CYVETOWebService.Registration()
            ' With PreAuthenticate, the credentials are sent with each request after the first
            ' authentication, which saves a challenge round trip per call.
            m_RegService.PreAuthenticate = True

            ' Set the Url of the webservice (Live or Dev)
            m_RegService.Url = url
            m_RegService.Credentials = New NetworkCredential(WebServiceUserName, WebServicePassword, WebServiceDomain)
            ' GetDefaultProxy returns the system proxy settings; the proxy is given the process
            ' user's default credentials, separate from the service's own NetworkCredential.
            m_RegService.Proxy = WebProxy.GetDefaultProxy
            If (Not (m_RegService.Proxy Is Nothing)) Then
                m_RegService.Proxy.Credentials = CredentialCache.DefaultCredentials
            End If
        End If

        Return m_RegService
    End Function
    Public Shared Function GetPaymentService() As  CYVETO.Framework.Registration.CYVETOPaymentSystem.PaymentSystem
        If m_PaymentService Is Nothing Then
            ' Read before the proxy is created, in the same order as GetRegistrationService.
            Dim url As String = WebServiceUrlPaymentSystem
            m_PaymentService = New CYVETO.Framework.Registration.CYVETOPaymentSystem.PaymentSystem
            m_PaymentService.PreAuthenticate = True

            ' Set the Url of the webservice (Live or Dev)
            m_PaymentService.Url = url
            ' Uses the same credentials as the registration proxy, so changing the constants
            ' affects both services.
            m_PaymentService.Credentials = New NetworkCredential(WebServiceUserName, WebServicePassword, WebServiceDomain)
            m_PaymentService.Proxy = WebProxy.GetDefaultProxy
            If (Not (m_PaymentService.Proxy Is Nothing)) Then
                m_PaymentService.Proxy.Credentials = CredentialCache.DefaultCredentials
            End If
        End If

        Return m_PaymentService
    End Function
End Class
