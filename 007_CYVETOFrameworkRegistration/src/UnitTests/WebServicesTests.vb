Imports NUnit.Framework
Imports System.Data.SqlClient

Namespace UnitTests

    <TestFixture(), Category("NeedsServer")> _
    Public Class WebServicesTests


        Private m_ProductName As String = "CYVETO SQL Auditor"
        Private m_AnotherProductName As String = "CYVETO Access Reporter For IIS NET"
        Private m_TestClientID As String = "T7M1N3"
        Private m_TestContactID As Integer = 877030145

        Private m_cnn As SqlConnection

        Dim m_webs As CYVETO.Framework.Registration.CYVETOWebService.Registration

        <SetUp()> _
        Public Sub Init()

            'This would be the place to initialise 
            m_webs = WebServiceHelper.GetRegistrationService

        End Sub

        <Test()> _
        Public Sub ClientDetail()

            Dim client As CYVETOWebService.clsContactFullDetails = m_webs.ClientDetail(m_TestContactID)

            If Not client Is Nothing Then
                System.Console.WriteLine("Email Length = " + client.Email.Length.ToString)
            Else
                Assert.Fail()
            End If

        End Sub

        <Test()> _
        Public Sub ClientUpdate()

            ' Retrieve the original record
            Dim client As CYVETOWebService.clsContactFullDetails = m_webs.ClientDetail(m_TestContactID)

            ' We need to put this in a try...finally in case the test fails. 
            ' If this happens with some data missing (due to an exception) things can get confusing!

            Try

                Dim clientLocal As CYVETOWebService.clsContactFullDetails = m_webs.ClientDetail(m_TestContactID)

                ' Change a property and update it
                clientLocal.Position = clientLocal.Position & "Test"
                m_webs.ClientUpdate(m_TestContactID, clientLocal, False)

                ' Get the newly update record
                Dim client2 As CYVETOWebService.clsContactFullDetails = m_webs.ClientDetail(m_TestContactID)

                ' See if they are the same
                Assert.IsTrue(client2.Position = clientLocal.Position, "Did not update the record correctly")

            Finally

                ' CLEAN UP - Put the record back to its original state to ensure it works on subsequent test runs

                client.Concurrency = client.Concurrency + 1


                m_webs.ClientUpdate(m_TestContactID, client, False)

            End Try


        End Sub

        <Test()> _
        Public Sub CurrencySelect()

            Dim currencies As DataSet = m_webs.CurrencySelect

            Assert.IsTrue(currencies.Tables(0).Rows.Count > 0, "There was no currencies returned")

        End Sub

        <Test()> _
        Public Sub SelectProducts()

            Dim products() As CYVETOWebService.Product = m_webs.SelectProducts(m_ProductName, "AUD")

            If products.Length < 1 Then
                Assert.Fail("No products were returned for this product type")
            End If

        End Sub


    End Class

End Namespace
