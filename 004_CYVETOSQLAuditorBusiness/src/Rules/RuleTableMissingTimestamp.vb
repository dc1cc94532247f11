' Finds tables in the current schema database that have no column of datatype timestamp, and
' builds scripts that add one. ReportGenerate checks every table's columns and writes one
' tblReport row per table without such a column, then returns the count. GenerateScriptTimeStamp
' builds an ALTER TABLE script for one named table, or for every table without a timestamp column.
' ScriptGenerate only tells the user to use the wizard. ScriptHasBeenRun and IsRefreshRequired
' share the schema freshness flags, so a run script forces a refresh before the next check.
Option Compare Text

Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common
Imports Microsoft.VisualBasic

Namespace Rules
Public Class RuleTableMissingTimestamp
    Inherits SQLAuditorRuleBase

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Gives this rule a wizard title, where the base class returns an empty string.
    ''' </summary>
    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "Timestamp Generator"
        End Get
    End Property
#Region "Shared code"
    ''' <summary>
    ''' With a table name, only that table is scripted and its columns are not checked. With the
    ''' default empty name, every table without a timestamp column is scripted.
    ''' </summary>
    Public Function GenerateScriptTimeStamp(Optional ByVal pstrTableName As String = "") As String
        Dim blnAddTimestamp As Boolean
        Dim objNewColumn As SQLSchemaColumn

        Dim objTempDBsOld As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current()

        Dim intTableCount As Integer = 0


        Dim sqlScriptBuilder As SQLScript = GetSQLScriptBuilder()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim strDefautTimeStampFieldName As String
        ' The column name comes from application settings and falls back to the default constant
        ' when no setting is stored.
        strDefautTimeStampFieldName = clsLocalDataHandling.AppSettingsSelect(TIMESTAMP_COLUMN_NAME, TIMESTAMP_COLUMN_NAME_DEFAULT)

        sqlScriptBuilder.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)


        For Each objTempTable As SQLSchemaTable In objTempDBsOld.Tables

            blnAddTimestamp = True


            ' Option Compare Text makes these string comparisons case-insensitive, so passing
            ' "orders" selects the table named "Orders".
            If pstrTableName <> String.Empty Then
                'If using specific table name and that table is not the one hide it
                If objTempTable.Name <> pstrTableName Then
                    blnAddTimestamp = False
                End If
            Else
                'Check that a timestamp does not already exist
                For Each objNewColumn In objTempTable.Columns
                    ' The datatype match ignores case, and one timestamp column is enough to leave
                    ' the table out.
                    If objNewColumn.Datatype = "timestamp" Then
                        blnAddTimestamp = False
                        Exit For
                    End If
                Next
            End If

            If blnAddTimestamp Then

                sqlScriptBuilder.AppendComment("Table: [" & objTempTable.Name & "]")

                sqlScriptBuilder.AppendPrintStatement("Adding Timestamp Column [" & strDefautTimeStampFieldName & "] to table [" & objTempTable.Name & "]")

                sqlScriptBuilder.Append("ALTER TABLE [" & objTempTable.Name & "]")
                sqlScriptBuilder.AppendNewLine()
                ' For table Orders and a setting of TS, this emits "ALTER TABLE [Orders]", a line
                ' break, then a tab and "ADD TS timestamp NOT NULL", followed by two blank lines.
                ' The column name is written exactly as stored in the setting.
                sqlScriptBuilder.Append("" & vbTab & "ADD " & strDefautTimeStampFieldName & " timestamp NOT NULL")
                sqlScriptBuilder.AppendNewLine(2)

                intTableCount = intTableCount + 1
            End If
        Next

        ' The script ends with either a printed count of altered tables or a comment that no table
        ' needed one.
        If intTableCount > 0 Then
            sqlScriptBuilder.AppendPrintStatement(String.Format(TIMESTAMPSCRIPT_MANYTABLES, intTableCount))
        Else
            sqlScriptBuilder.AppendComment(TIMESTAMPSCRIPT_NOTABLE)
        End If

        sqlScriptBuilder.AppendFooter()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return sqlScriptBuilder.ToString
    End Function
#End Region
    Public Overrides Function ReportGenerate() As ReportGenerateResult
        Dim blnAddTimestamp As Boolean
        Dim objNewColumn As SQLSchemaColumn

        Dim objTempDBsOld As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current()
        Dim strSqlInsert As String
        Dim intIssueCount As Integer = 0

        ' With no current database, the method returns zero issues and writes nothing to
        ' tblReport.
        If objTempDBsOld Is Nothing Then
            Return New ReportGenerateResult(0)
        End If

        For Each objTempTable As SQLSchemaTable In objTempDBsOld.Tables


            blnAddTimestamp = True

            'Check that a timestamp does not already exist
            For Each objNewColumn In objTempTable.Columns
                If objNewColumn.Datatype = "timestamp" Then
                    blnAddTimestamp = False
                    Exit For
                End If
            Next

            If blnAddTimestamp Then
                'Insert data into tblReport
                Dim strSummary As String = "Table [" & objTempTable.Name & "] does not have column with Timestamp datatype"


                ' Single quotes in the table name and summary are doubled, so a table named
                ' O'Brien is written as 'O''Brien'. The object ID and category are inserted as
                ' bare numbers.
                strSqlInsert = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & objTempTable.ID & ",'" & Replace(objTempTable.Name, "'", "''") & "'," & CategoryID.ToString & ", '" & Replace(strSummary, "'", "''") & "','" & strRuleID & "')"
                clsLocalDataHandling.ModifyDataInAccessDB(strSqlInsert, CommandType.Text)
                intIssueCount = intIssueCount + 1

            End If

        Next
        Return New ReportGenerateResult(intIssueCount)
    End Function
    ''' <summary>
    ''' Only a pointer comment is produced, because the real script comes from
    ''' GenerateScriptTimeStamp.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        Dim sqlScriptBuilder As SQLScript = GetSQLScriptBuilder()
        sqlScriptBuilder.AppendComment("Use Timestamp Wizard to generate script")
        Return sqlScriptBuilder.ToString()
    End Function
    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function

    '- Sets the database and table schema to not current
    Public Overrides Sub ScriptHasBeenRun()

        ' Only the table collection's flag is cleared, but that alone makes IsRefreshRequired
        ' return True.
        Dim currentDB As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        currentDB.Tables.IsSchemaCurrent = False
    End Sub

    Public Overrides Function IsRefreshRequired() As Boolean

        Dim currentDB As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

        ' A refresh is skipped only when both the database and its table collection are marked
        ' current.
        If currentDB.IsSchemaCurrent AndAlso currentDB.Tables.IsSchemaCurrent Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
End Namespace
