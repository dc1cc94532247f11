Imports NUnit.Framework
Imports TELVIRIX.Scribe.Builder

''' <summary>
''' The schema refresh as the program runs it, against a server that is not there: the SQL-DMO
''' connection test and the schema build both reach SQL-DMO and end in the code's own outcome.
''' </summary>
<TestFixture()> _
Public Class ScribeBuilderTests

    <Test()> _
    Public Sub SchemaRefreshOfMissingServerEndsInLoginError()
        Const server As String = "127.0.0.1,1"

        Assert.AreEqual(ESQLDMOTester.ConnectionNeedProtocolsNotEnabled, SQLDMOWorker.TestConnect(server, "sa", "x", String.Empty))

        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() MSSQL.BuildDataSet(server, "Northwind", "sa", "x", String.Empty, False))
        StringAssert.StartsWith("Failed to login to Server " & server & ":", ex.Message)
    End Sub

End Class
