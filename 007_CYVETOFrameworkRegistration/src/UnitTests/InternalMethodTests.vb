Imports NUnit.Framework
Imports System
Imports System.IO
Imports System.Net

Namespace UnitTests

    <TestFixture()> _
    Public Class InternalMethodTests

        Private Function GetWebPageStatusCode(ByVal url As String) As HttpStatusCode
            Dim sReq As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            sReq.Credentials = CredentialCache.DefaultCredentials
            Dim sResp As HttpWebResponse = Nothing
            Try
                sResp = CType(sReq.GetResponse(), HttpWebResponse)
                If sResp.StatusCode = HttpStatusCode.OK Then
                    If url.ToLower.ToLower.IndexOf(sResp.ResponseUri.AbsolutePath.ToLower) = -1 Then
                        Return HttpStatusCode.NotFound
                    End If
                End If
                Return sResp.StatusCode
            Catch ex As Exception
                Dim inner As Exception = ex
                While Not inner Is Nothing
                    Console.WriteLine(inner.ToString)
                    Console.WriteLine("INNER EXCEPTION")
                    inner = inner.InnerException
                End While
                Throw ex
            Finally
                If Not sResp Is Nothing Then
                    sResp.Close()
                End If
            End Try

        End Function

        <SetUp()> _
        Public Sub Init()

            'This would be the place to initialise 


        End Sub

        <TearDown()> _
        Public Sub Dispose()

            'This would be the place to remove objects from memory


        End Sub

        <Test(), Category("NeedsServer")> _
        Public Sub CheckProductURL()

            Dim value As HttpStatusCode = GetWebPageStatusCode("http://www.vendor.example/Products/ProdCategory.aspx?CategoryID=CODAUD")

            Assert.IsTrue(value = HttpStatusCode.OK, value.ToString)

        End Sub

        <Test(), Category("NeedsServer")> _
        Public Sub CheckPrivacyPageURL()

            Dim value As HttpStatusCode = GetWebPageStatusCode("http://www.vendor.example/company/privacy.aspx")

            Assert.IsTrue(value = HttpStatusCode.OK, value.ToString)

        End Sub

        '[To have a valid email address, test that the email address is sent in the correct format
        '[Each email address must be an @ symbol with atleast one dot after it
        <Test()> _
        Public Sub CheckValidEmail()
            'Declare and assign a variable to the email address that will be tested
            Dim EmailAddress As String = "alex@mail.vendor.example"

            'Parse in the email address that will be tested
            'Test whether the return value is True (if it is True this will be a good email address)
            Assert.IsTrue(Validation.ValidEmail(EmailAddress), EmailAddress + " is a valid email")

            EmailAddress = "alex.jones@mail.vendor.example"
            Assert.IsTrue(Validation.ValidEmail(EmailAddress), EmailAddress + " is a valid email")

            EmailAddress = "alex@vendor.example"
            Assert.IsTrue(Validation.ValidEmail(EmailAddress), EmailAddress + " is a valid email")

            EmailAddress = "al_ex@vendor.example"
            Assert.IsTrue(Validation.ValidEmail(EmailAddress), EmailAddress + " is a valid email")

            EmailAddress = "alex@vendor"
            Assert.IsFalse(Validation.ValidEmail(EmailAddress), EmailAddress + " is not a valid email")

            EmailAddress = "alex2mail.vendor.example"
            Assert.IsFalse(Validation.ValidEmail(EmailAddress), EmailAddress + " is not a valid email")

            EmailAddress = "al@ex@vendor.example"
            Assert.IsFalse(Validation.ValidEmail(EmailAddress), EmailAddress + " is not a valid email")

            EmailAddress = "alex?@vendor.example"
            Assert.IsFalse(Validation.ValidEmail(EmailAddress), EmailAddress + " is not a valid email")

        End Sub


        <Test(), Category("NeedsServer")> _
        Public Sub IsConnected()

            Assert.IsTrue(InternetHelper.IsConnected, "")
        End Sub

        <Test(), Category("NeedsServer")> _
        Public Sub IsWebserviceAlive()

            Assert.IsTrue(InternetHelper.IsWebserviceAlive, "")

        End Sub

    End Class

End Namespace
