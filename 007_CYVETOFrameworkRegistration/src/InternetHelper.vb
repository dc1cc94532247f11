Imports System.Net

Imports System.Management


Friend Class InternetHelper
    Public Shared Function IsConnected() As Boolean
        Dim ip As String = "216.239.33.101" 'Google.com
        ' The program's settings may name the address to look up instead.
        If Not System.Configuration.ConfigurationSettings.AppSettings("CYVETO.Registration.InternetCheckAddress") Is Nothing Then ip = System.Configuration.ConfigurationSettings.AppSettings("CYVETO.Registration.InternetCheckAddress")
        Try
            ' Any failure of the reverse lookup counts as offline; the returned entry is not used.
            Dim host As IPHostEntry = Dns.GetHostByAddress(ip)
            Return True
        Catch
            Return False
        End Try
    End Function

    'checks if webservice is alive
    Public Shared Function IsWebserviceAlive() As Boolean
        Dim iRetries As Integer = 0 'set number of retries
        Try
            ' Any exception, including a timeout, reads as the service not being alive.
            Return WebServiceHelper.GetRegistrationService.IsWebserviceAlive()
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
