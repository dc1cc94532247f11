Imports NUnit.Framework
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.Data.SqlServer.WindowsUI
Imports CYVETO.SQLAuditor.WindowsUI

''' <summary>
''' The data-source page's connection test, the sample-database deploy and the schema refresh, as the
''' program runs them against a SQL Server that is not there (nothing listens on port 1 here).
''' </summary>
<TestFixture()> _
Public Class DataSourceTests

    ''' <summary>
    ''' With Connect Timeout=2, each failed connection attempt in these tests takes about two
    ''' seconds.
    ''' </summary>
    Private Const MissingServer As String = "Data Source=127.0.0.1,1;Initial Catalog=Northwind;User ID=sa;Password=x;Connect Timeout=2"

    ''' <summary>Runs the job, closing each dialog that shows a message (an InfoForm's, or a progress form's errors), and returns what they showed.</summary>
    Private Shared Function MessageOfDialogs(ByVal job As Action) As String
        ' Keyed by form, so a dialog seen on more than one tick is recorded once.
        Dim shown As New Dictionary(Of Form, String)
        ' The Windows Forms timer ticks through the message loop, so it can close dialogs while a
        ' modal one is running the job's loop.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' ToArray takes a copy, because Close changes OpenForms while
                                   ' the loop is going through it.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       ' Controls walks the whole control tree, so the errors list
                                       ' is found at any depth.
                                       Dim errors = From list In Controls(f).OfType(Of ListView)() Where list.Name = "errorsListView" From item In list.Items.Cast(Of ListViewItem)() Select item.Text
                                       ' A form that shows neither an InfoForm message nor error
                                       ' items gives an empty string and stays open.
                                       Dim message As String = If(TypeOf f Is InfoForm, DirectCast(f, InfoForm).Message, String.Join(Environment.NewLine, errors))
                                       If message <> String.Empty Then
                                           shown(f) = message
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Stop()
        End Try
        ' Messages are joined in the order their forms were first recorded.
        Return String.Join(Environment.NewLine, shown.Values)
    End Function

    ''' <summary>
    ''' Yields depth-first, each control before its own children.
    ''' </summary>
    Private Shared Iterator Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild As Control In Controls(child)
                Yield grandChild
            Next
        Next
    End Function

    <Test()> _
    Public Sub ConnectionTestOfMissingServerEndsInCodesMessage()
        ' VerifyConnection returns the message text the program would show.
        StringAssert.StartsWith("Could not connect to database 'Northwind' on SQL Server '127.0.0.1,1':", VerifyConnectionProcess.VerifyConnection(MissingServer, False))
    End Sub

    <Test()> _
    Public Sub SampleDatabaseDeployToMissingServerEndsInError()
        Dim form As New ConfigureSampleDatabaseForm
        ' Single fails unless the form holds exactly one DatabaseSetupControl.
        Dim config As CYVETO.Framework.Data.SqlServer.DBConfig = Controls(form).OfType(Of DatabaseSetupControl)().Single().Configuration
        config.ConnectionBuilder.ConnectionString = MissingServer
        ' It starts as True, so the assert below proves Run itself returned False.
        Dim deployed As Boolean = True

        Dim shown As String = MessageOfDialogs(Sub() deployed = New SqlDeployHelperWin(config).Run())

        Assert.IsFalse(deployed)
        StringAssert.StartsWith("Create Database - Connection String is invalid.", shown)
    End Sub

    <Test()> _
    Public Sub SchemaRefreshOfMissingServerEndsInCodesMessage()
        ' These settings make the refresh target the user's own database at the missing server.
        CYVETO.SQLAuditor.Common.Configuration.IsMyDatabaseSelected = True
        CYVETO.SQLAuditor.Business.WorkingDatabaseSettings.CnnString = MissingServer
        Dim result As DialogResult

        Dim shown As String = MessageOfDialogs(Sub() result = RefreshSchemaProcess.ShowProgressForm(Nothing, True, False, True))

        ' A failed refresh ends the progress form with Abort.
        Assert.AreEqual(DialogResult.Abort, result)
        StringAssert.StartsWith("SQL Auditor Can't connect to your database now", shown)
    End Sub

End Class
