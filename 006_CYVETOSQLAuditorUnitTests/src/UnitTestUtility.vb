' Runs SQL text against the working database, whose connection string is read from
' Business.WorkingDatabaseSettings.CnnString. The direct route sends the text as one command and
' reports the outcome as a string: empty on success, or the exception message on failure. Other
' helpers write the SQL to a temporary .sql file, run it through the framework's database upgrader
' without updating its version table, or refresh the schema.
Imports CYVETO.SQLAuditor.Common
Imports System.Data.SqlClient
Imports System.IO
Imports CYVETO.Framework.Data
Imports System.Windows.Forms

Public Class UnitTestUtility

    Public Shared Function ExecuteScript(ByVal scriptSQL As String) As String

        ' The connection is created before Try so that the Finally block can always reach it to
        ' close it.
        Dim Connection As SqlConnection = New SqlConnection(Business.WorkingDatabaseSettings.CnnString)

        Try
            ' The whole script is sent as a single command. Any error from creating the command,
            ' opening the connection or executing it ends up in the Catch block.
            Dim Command As SqlCommand = New SqlCommand(scriptSQL, Connection)

            Connection.Open()
            Command.ExecuteNonQuery()

            ' The caller receives an empty string for success instead of needing to catch
            ' exceptions. Any error is returned as its message text.
            Return String.Empty

        Catch ex As Exception
            Return ex.Message
        Finally
            ' Runs on both the success and failure paths, including when Open itself failed.
            Connection.Close()
        End Try

    End Function

#Region "Unused code"

    Public Shared Function RunScript(ByVal scriptSQL As String) As String

        Dim connectionString As ConnectionString

        connectionString = New ConnectionString(Business.WorkingDatabaseSettings.CnnString)

        Dim scriptFile As String = Nothing

        Try
            scriptFile = CreateScriptFile(scriptSQL)
            RunSQLDeploy(connectionString.ConnectionString, False, scriptFile)
            Return String.Empty

        Catch ex As Exception
            Return ex.Message
        Finally
            connectionString = Nothing
            If scriptFile IsNot Nothing Then File.Delete(scriptFile)
        End Try

    End Function

    Private Shared Function CreateScriptFile(ByVal scriptSQL As String) As String

        Dim scriptFileName As String = Path.GetTempFileName
        Dim sw As StreamWriter = File.AppendText(scriptFileName)

        sw.Write(scriptSQL)
        sw.Flush()
        sw.Close()

        ' GetTempFileName returns .tmp extension, so SQL file will not run properly:
        ' so rename it to .sql
        Dim sqlFile As String = Path.Combine(Path.GetDirectoryName(scriptFileName), Path.GetFileNameWithoutExtension(scriptFileName) & ".sql")
        File.Move(scriptFileName, sqlFile)

        Return sqlFile

    End Function

    Private Shared Function GetUnitTestPath() As String

        Return Replace(Application.StartupPath, "\bin", "") & "\UnitTests\"

    End Function

    Private Shared Function GetSQLDeployPath() As String

        Return Replace(Application.StartupPath, "\bin", "") & "\SSWSQLDeploy\"

    End Function

    Private Shared Sub RunSQLDeploy(ByVal connectionString As String, ByVal IsNewDatabase As Boolean, ByVal filePath As String)

        Dim settings As New SqlServer.Settings
        With settings
            .Connection = connectionString
            .IsNewDatabase = IsNewDatabase
            .SQLFilePath = filePath
            .ShouldUpdateVersionTable = False
        End With

        ' Do the upgrade
        Dim upgrader As New SqlServer.DatabaseUpgrader
        Dim scripts As New SqlServer.SQLFileCollection
        scripts.Add(New CYVETO.Framework.Data.SqlServer.SQLFile(New IO.FileInfo(filePath)))

        upgrader.UpgradeDatabase(scripts, settings)

    End Sub

    Friend Shared Sub RefreshSchema()
        WindowsUI.RefreshSchemaProcess.RefreshSchemaAndProcessRuleForUnitTest(True, True)
    End Sub

#End Region

End Class
