Public Class WebserviceFactory
    'Initialize Web Service and Credentials
    ' The address is read from the settings once, before any proxy is made.
    Private Shared WEB_SERVICE_URL As String = If(System.Configuration.ConfigurationManager.AppSettings("CYVETO.RuleUsageLogging.WebService"), "http://webservices.example:81/SQLAuditorRuleUsageLogging/SQLAuditorDataAnalysisService.asmx")

    Private Shared WEB_SERVICE_USER As String = "ServiceAccount"
    Private Shared WEB_SERVICE_USER_PASSWORD As String = "<PASSWORD>"
    Private Shared WEB_SERVICE_USER_DOMAIN As String = "CORPDOMAIN"

    ''' <summary>
    ''' Each call returns a new proxy, so settings changed on one instance do not carry over to
    ''' other callers.
    ''' </summary>
    Public Shared Function CreateWebService() As RuleUsageLoggingWebService.RuleUsageLoggingService
        Dim service As New RuleUsageLoggingWebService.RuleUsageLoggingService
        ' After the first successful challenge, the Authorization header is sent up front on
        ' later requests, which saves a round trip per call.
        service.PreAuthenticate = True
        service.Url = WEB_SERVICE_URL
        ' Authenticates as the Windows user running the process, so the service must accept
        ' that account.
        service.Credentials = System.Net.CredentialCache.DefaultCredentials
        Return service
    End Function

End Class
