' Compares every table in the current database with the standard columns configured in
' tblOptionStandardColumns, and reports each column that is missing or has a different datatype.
' ScriptGenerate reads its candidate columns from qryScriptRuleTableMissingStandardColumns and the
' full cached column list from schemaColumns. Its first pass finds tables that already have a
' timestamp column under another name, and asks the user once whether to rename them. Its second
' pass writes a rename, a datatype change or an add for each candidate. Tables whose names begin
' with "_zs" are left out of the report.
Option Compare Text
Option Explicit On 
Imports System.Text
Imports System.Collections.Specialized
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.RAD.Data

Namespace Rules
Public Class RuleTableMissingStandardColumns
    Inherits SQLAuditorRuleBase

    ''' <summary>
    ''' Names and datatypes are compared in lower case. Each pairing of a table and a standard
    ''' column adds at most one row. foundDatatypeMatch is set when the names match but the
    ''' datatypes differ. Example: a standard Created datetime against a table column Created
    ''' varchar gives "[T].[Created] expect [datetime], but [varchar]". When no standard columns are
    ''' configured, found stays 0.
    ''' </summary>
    Public Overrides Function ReportGenerate() As Common.ReportGenerateResult
        Dim svc As New CYVETO.SQLAuditor.RAD.BusinessService.tblOptionStandardColumnsService
        Dim dsData As New CYVETO.SQLAuditor.RAD.Data.tblOptionStandardColumnsDataSet
        svc.GetAll(dsData)
        Dim found As Integer = 0
        If dsData.tblOptionStandardColumns.Count > 0 Then
            Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
            For Each table As SQLSchemaTable In db.Tables
                ' Tables with the "_zs" prefix are skipped before any standard column is checked.
                If IsCustomerSystemTable(table.Name) Then Continue For
                For Each rowStd As tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow In dsData.tblOptionStandardColumns.Rows
                    Dim foundColumn As Boolean = False
                    Dim foundDatatypeMatch As Boolean = False
                    Dim foundColumnDatatype As String = String.Empty
                    For Each column As SQLSchemaColumn In table.Columns
                        If column.Name.ToLower = rowStd.ColumnName.ToLower Then
                            foundColumn = True
                            If column.Datatype.ToLower = rowStd.Datatype.ToLower Then
                                Exit For
                            Else
                                foundDatatypeMatch = True
                                foundColumnDatatype = column.Datatype
                                Exit For
                            End If
                        End If
                    Next
                    ' A column with a datatype mismatch is reported as a mismatch, never as
                    ' missing.
                    If foundDatatypeMatch Then
                        found += 1
                        InsertReportRow(table.ID, _
                                        rowStd.ColumnName, _
                                        String.Format("[{0}].[{1}] expect [{2}], but [{3}]", table.Name, rowStd.ColumnName, rowStd.Datatype, foundColumnDatatype), table.Name, table.Owner)
                    ElseIf Not foundColumn Then
                        found += 1
                        InsertReportRow(table.ID, _
                                        rowStd.ColumnName, _
                                        String.Format("Table [{0}] missed column [{1}]", table.Name, rowStd.ColumnName), table.Name, table.Owner)
                    End If
                Next
            Next
        End If
        Return New ReportGenerateResult(found)
    End Function

    ''' <summary>
    ''' Column rows are looked up in the in-memory schemaColumns table with DataTable.Select. Object
    ''' and column names have their quotes doubled inside the filter strings.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        Dim script As SQLScript = GetSQLScriptBuilder()
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        Dim columnList As SQLSchemaColumnList = New SQLSchemaColumnList(gstrCnnStrAccessAuditorData, _
            "SELECT distinct * FROM [qryScriptRuleTableMissingStandardColumns]")
        script.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)
        Dim dsAllColumns As New schemaColumnsDataSet.schemaColumnsDataTable
        Dim TimeStamp As String = "timestamp"
        Dim resultAllColumns As Integer = clsLocalDataHandling.GetTableFromAccessDB(dsAllColumns, _
           String.Format("select * from schemaColumns"), CommandType.Text)
        Dim hsAlreadyExistColumnName As New StringCollection
        Dim columnName_Timestamp As String = String.Empty
        Dim renameContinue As Boolean = True
        ' The first pass only gathers names for the prompt. SQL Server allows one timestamp column
        ' per table, so a table that already has one under a different name is queued for renaming
        ' instead of getting a new column. Only the first matching row is used.
        For Each column As SQLSchemaColumn In columnList
            If column.Datatype.ToLower = TimeStamp Then
                columnName_Timestamp = column.Name
                Dim rowColumnTimestampToRename As schemaColumnsDataSet.schemaColumnsRow()
                rowColumnTimestampToRename = dsAllColumns.Select(String.Format("datatype='{0}' and ObjectType='Table' and ObjectName='{1}'", TimeStamp, column.ObjectName.Replace("'", "''")))
                If rowColumnTimestampToRename.Length > 0 Then
                    ' The brackets are trimmed on the cached row itself, so the second pass sees
                    ' names that are already trimmed.
                    rowColumnTimestampToRename(0).Name = rowColumnTimestampToRename(0).Name.Trim("[", "]")
                    If rowColumnTimestampToRename(0).Name.ToLower <> column.Name.ToLower Then
                        hsAlreadyExistColumnName.Add(String.Format("[{0}].[{1}]", rowColumnTimestampToRename(0).ObjectName, rowColumnTimestampToRename(0).Name.Trim("[", "]")))
                    End If
                End If
            End If
        Next
        If hsAlreadyExistColumnName.Count > 0 Then
            Dim renameList As New StringBuilder
            renameList.AppendLine(String.Format("There are already some timestamps in existing tables. Would you like them renamed?"))
            renameList.AppendLine()
            ' The prompt lists at most 25 columns. With 30 queued, entries 1–25 are listed and the
            ' 26th produces "...(total 30)".
            Dim maxRecord As Integer = 25
            Dim currentRecord As Integer = 0
            For Each oldColumn As String In hsAlreadyExistColumnName
                currentRecord += 1
                If currentRecord > maxRecord Then
                    renameList.AppendLine(String.Format("  - ...(total {0})", hsAlreadyExistColumnName.Count))
                    Exit For
                End If
                renameList.AppendLine(String.Format("  - {0}", oldColumn))
            Next
            renameList.AppendLine()
            renameList.AppendFormat("{0}Click 'Yes' to process;{0}Click 'No' to skip renaming for these column(s).", Environment.NewLine)
            renameList.AppendLine()
            ' Only a Yes answer keeps renameContinue True. When nothing is queued, there is no
            ' prompt and it stays True.
            renameContinue = SqlAuditorMessageBox.WaringYesNo(renameList.ToString) = System.Windows.Forms.DialogResult.Yes
        End If
        ' The second pass chooses exactly one action per candidate: rename, change datatype, or
        ' add the column.
        For Each column As SQLSchemaColumn In columnList
            Dim AddIt As Boolean = True
            If column.Datatype.ToLower = TimeStamp Then
                Dim rowColumnTimestampToRename As schemaColumnsDataSet.schemaColumnsRow()
                rowColumnTimestampToRename = dsAllColumns.Select(String.Format("datatype='{0}' and ObjectType='Table' and ObjectName='{1}'", TimeStamp, column.ObjectName.Replace("'", "''")))
                If rowColumnTimestampToRename.Length > 0 Then
                    rowColumnTimestampToRename(0).Name = rowColumnTimestampToRename(0).Name.Trim("[", "]")
                    If rowColumnTimestampToRename(0).Name.ToLower <> column.Name.ToLower Then
                        script.AppendComment(String.Format("Rename [{0}].[{1}] to [{2}]", rowColumnTimestampToRename(0).ObjectName, rowColumnTimestampToRename(0).Name, column.Name))
                        If renameContinue Then
                            ' The sp_depends call is written as a SQL comment, so only sp_rename
                            ' runs. Its arguments have their quotes doubled inside the N''
                            ' literals.
                            script.AppendLine(String.Format("--EXEC sp_depends '[{0}].[{1}]'", rowColumnTimestampToRename(0).ObjectName, rowColumnTimestampToRename(0).Name))
                            script.AppendLine(String.Format("EXEC sp_rename N'[{0}].[{1}]', N'{2}', 'Column'", rowColumnTimestampToRename(0).ObjectName.Replace("'", "''"), rowColumnTimestampToRename(0).Name.Replace("'", "''"), column.Name.Replace("'", "''")))
                            script.AppendLine("GO")
                        Else
                            script.AppendPrintStatement(String.Format("You skipped this renaming."))
                        End If
                    End If
                    ' A timestamp column is never added to a table that already has one, whether
                    ' or not the rename was accepted.
                    AddIt = False
                End If
            Else
                '---Changing datatype
                Dim rowColumnToChangeDatatype As schemaColumnsDataSet.schemaColumnsRow()
                ' A non-timestamp column whose name already exists in the table gets a datatype
                ' change. Its defaults are dropped before the ALTER and recreated after it,
                ' because SQL Server rejects ALTER COLUMN while a default constraint depends on
                ' the column.
                rowColumnToChangeDatatype = dsAllColumns.Select(String.Format("Name='{0}' and ObjectName='{1}'", column.Name.Replace("'", "''"), column.ObjectName.Replace("'", "''")))
                If rowColumnToChangeDatatype.Length > 0 Then
                    script.AppendComment(String.Format("Change datatype for '{0}' from {1} to {2}", column.Name, rowColumnToChangeDatatype(0).Datatype, column.Datatype))
                    Dim i As Integer = 0
                    For i = 0 To column.Defaults.Count - 1
                        script.Append(column.Defaults(i).Script(SQLScriptType.Drop))
                    Next
                    script.AppendLine("GO")
                    script.Append(column.Script(SQLScriptType.Alter))
                    For i = 0 To column.Defaults.Count - 1
                        script.Append(column.Defaults(i).Script(SQLScriptType.Create))
                    Next
                    AddIt = False
                End If
            End If
            ' Only a column that matched neither case above is created.
            If AddIt Then
                script.AppendComment("Table: " & column.ObjectName)
                script.AppendPrintStatement("Table [" & column.ObjectName & "] adding column [" & column.Name & "]")
                script.Append(column.Script(SQLScriptType.Create))
            End If

        Next

        script.AppendFooter()
        Return script.ToString

    End Function

    Private Function IsCustomerSystemTable(ByVal tableName As String) As Boolean
        ' The check ignores case and surrounding spaces, so " _ZSLog" also counts.
        Return tableName.ToLower.Trim.StartsWith("_zs")
    End Function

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

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "SQL Script"
        End Get
    End Property

    ''' <summary>
    ''' Always returns False, so no wizard starts from here.
    ''' </summary>
    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Clearing the tables' IsSchemaCurrent flag makes IsRefreshRequired return True on its next
    ''' call.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        db.Tables.IsSchemaCurrent = False
    End Sub

    Public Overrides Function IsRefreshRequired() As Boolean
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        ' A refresh is required unless the database and its tables are both marked current.
        Return Not (db.IsSchemaCurrent AndAlso db.Tables.IsSchemaCurrent)
    End Function


End Class
End Namespace
