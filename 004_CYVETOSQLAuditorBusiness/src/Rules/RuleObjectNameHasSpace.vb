' Turns the rows of a query listing objects whose names contain spaces into a T-SQL script that
' removes the spaces. The action depends on the object type: columns get printed instructions
' only, and views and stored procedures are dropped and recreated under the new name. Indexes,
' user-defined functions, tables and any other type are renamed with sp_rename. Before a view,
' stored procedure or table is renamed, the new name is checked against the database's name
' registry, and the registry is updated after each rename so later rows see names already taken.
' ScriptHasBeenRun and IsRefreshRequired work together so that, once the script has run, the
' affected schema collections are marked for reloading.
Option Compare Text
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Namespace Rules
    Public Class RuleObjectNameHasSpace
        Inherits SQLAuditorRuleBase

        Public Sub New()

        End Sub

        Private Shared Function SqlLiteral(ByVal value As String) As String
            ' Doubles single quotes so a value can be placed inside a T-SQL string literal.
            Return value.Replace("'", "''")
        End Function

        Private Shared Function BracketName(ByVal value As String) As String
            ' Doubles ']' so a name can be wrapped in square brackets; callers bracket first and
            ' quote-escape afterwards, so "a]b" ends up as [a]]b] inside the literal.
            Return value.Replace("]", "]]")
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

        Public Overrides Function ReportGenerate() As ReportGenerateResult
            ' Runs a named query in the local Access database; the report rows are produced by
            ' that query, not built in this method.
            clsLocalDataHandling.ModifyDataInAccessDB("qryReportRuleObjectNameHasSpace", System.Data.CommandType.StoredProcedure)
        End Function

        Public Overrides Function ScriptGenerate() As String
            Dim script As SQLScript = GetSQLScriptBuilder()
            Dim rowCount As Int32
            Dim qryScriptRuleObjectNameHasSpace As CYVETO.SQLAuditor.RAD.BusinessService.qryScriptRuleObjectNameHasSpaceService = New CYVETO.SQLAuditor.RAD.BusinessService.qryScriptRuleObjectNameHasSpaceService
            Dim qryScriptRuleObjectNameHasSpace_DS As New CYVETO.SQLAuditor.RAD.Data.qryScriptRuleObjectNameHasSpaceDataSet()

            ' GetAll fills the dataset and returns its row count; when the count is zero, no
            ' header, body or footer is added to the script.
            rowCount = qryScriptRuleObjectNameHasSpace.GetAll(qryScriptRuleObjectNameHasSpace_DS)

            If rowCount > 0 Then
                Dim headers As String() = {WARNING1, WARNING2}
                script.AppendHeader(RuleTitle, ScriptActionDescription, headers)

                Dim database As CYVETO.SQLAuditor.Business.Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
                Dim name As String
                Dim renamed As String
                Dim type As String
                Dim table As String

                For Each dr As CYVETO.SQLAuditor.RAD.Data.qryScriptRuleObjectNameHasSpaceDataSet.qryScriptRuleObjectNameHasSpaceRow In qryScriptRuleObjectNameHasSpace_DS.qryScriptRuleObjectNameHasSpace.Rows
                    name = dr.Name
                    ' Removes every space, so "Order Details" becomes "OrderDetails".
                    renamed = Replace(name, " ", "", 1, -1, CompareMethod.Text)
                    type = String.Empty

                    ' Rows without an object type are skipped entirely.
                    If dr.IsObjectTypeNull Then Continue For
                    type = dr.ObjectType
                    ' With Option Compare Text in effect, these case labels match regardless of
                    ' letter case.
                    Select Case type
                        Case "Column"
                            script.AppendPrintStatement(String.Format("Rename {0} using {1}", dr.Summary, Configuration.SQLServerManagementApplicationName))

                        Case "User-Defined"
                            type = "User Defined Function"
                            script.AppendPrintStatement(String.Format("Changing any part of an object name could break scripts and stored procedures."))
                            script.AppendPrintStatement(String.Format("Renaming {0} [{1}] to [{2}]", type, name, renamed))
                            script.AppendLine(String.Format("--EXEC sp_depends '[{0}]'", SqlLiteral(BracketName(name))))
                            script.AppendLine(String.Format("EXEC sp_rename '[{0}]', '{1}'", SqlLiteral(BracketName(name)), SqlLiteral(renamed)))

                        Case "Stored"
                            ' System stored procedures are never scripted.
                            If IsSystemStoreProcedure(name) = True Then Continue For
                            type = "Stored Procedure"
                            script.AppendPrintStatement("Renaming " & type & " [" & name & "] to [" & renamed & "]")
                            script.Append("--EXEC sp_depends '" & SqlLiteral(name) & "'" & Environment.NewLine)

                            If database.FindObjectName(EDatabaseObject.StoredProcedure, renamed) Then
                                script.AppendPrintStatement(String.Format("There is already a {0} named '{2}', please rename '{1}' manually.", type, name, renamed))
                            Else
                                ' The procedure is looked up by its current name, so the registry
                                ' rename comes last.
                                Dim sp As SQLSchemaStoredProcedure = database.StoredProcedures.Item(name)
                                script.Append(sp.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Drop))
                                sp.Name = renamed
                                script.Append(sp.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Create))
                                ' The in-memory object gets its old name back once both scripts
                                ' are generated; only the registry records the new name.
                                sp.Name = name
                                ' Updating the registry means a later row that strips to the same
                                ' name is reported as a collision instead of being scripted.
                                database.RenameObjectName(EDatabaseObject.StoredProcedure, name, renamed)
                            End If


                        Case "View"
                            script.AppendPrintStatement("Renaming " & type & " [" & name & "] to [" & renamed & "]")
                            script.Append("--EXEC sp_depends '" & SqlLiteral(name) & "'" & Environment.NewLine)

                            ' Unlike the stored procedure case, the rename message is printed
                            ' before the collision check, so it appears even when the rename is
                            ' then refused.
                            If database.FindObjectName(EDatabaseObject.View, renamed) Then
                                script.AppendPrintStatement(String.Format("There is already a {0} named '{2}', please rename '{1}' manually.", EDatabaseObject.View.ToString(), name, renamed))
                            Else
                                Dim view As SQLSchemaView = database.Views.Item(name)
                                script.Append(view.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Drop))
                                view.Name = renamed
                                script.Append(view.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Create))
                                view.Name = name
                                database.RenameObjectName(EDatabaseObject.View, name, renamed)
                            End If

                        Case "Index"
                            ' Index rows carry their owning table in the ParentName column,
                            ' and sp_rename needs the table.index form plus the object type.
                            table = dr(RAD.DatabaseSchema.tblReportTable.ParentName.ToString()).ToString()
                            script.AppendPrintStatement(String.Format("Renaming {0} [{1}].[{2}] to [{1}].[{3}]", type, table, name, renamed))
                            script.AppendLine(String.Format("--EXEC sp_depends '[{0}].[{1}]'", SqlLiteral(BracketName(table)), SqlLiteral(BracketName(name))))
                            ' For example, table "Sales Data" with index "IX A" gives EXEC
                            ' sp_rename '[Sales Data].[IX A]', 'IXA', 'Index'; the index rename is
                            ' not checked against the registry.
                            script.AppendLine(String.Format("EXEC sp_rename '[{0}].[{1}]', '{2}', '{3}'", SqlLiteral(BracketName(table)), SqlLiteral(BracketName(name)), SqlLiteral(renamed), SqlLiteral(type)))

                        Case "Table"
                            ' Views are checked too, because in SQL Server a table cannot take a
                            ' name already used by a view in the same schema.
                            If database.FindObjectName(EDatabaseObject.Table, renamed) OrElse database.FindObjectName(EDatabaseObject.View, renamed) Then
                                script.AppendPrintStatement(String.Format("There is already a {0} named '{2}', please rename '{1}' manually.", EDatabaseObject.Table.ToString(), name, renamed))
                            Else
                                script.AppendPrintStatement("Renaming " & type & " [" & name & "] to [" & renamed & "]")
                                script.Append("--EXEC sp_depends '" & SqlLiteral(name) & "'" & Environment.NewLine)
                                script.Append("EXEC sp_rename '[" & SqlLiteral(BracketName(name)) & "]', '" & SqlLiteral(renamed) & "'" & Environment.NewLine)
                                database.RenameObjectName(EDatabaseObject.Table, name, renamed)
                            End If

                        Case Else
                            ' Remaining types are renamed directly with no registry check, so a
                            ' collision would surface only when the script runs.
                            script.AppendPrintStatement("Renaming " & type & " [" & name & "] to [" & renamed & "]")
                            script.Append("--EXEC sp_depends '" & SqlLiteral(name) & "'" & Environment.NewLine)
                            script.Append("EXEC sp_rename '[" & SqlLiteral(BracketName(name)) & "]', '" & SqlLiteral(renamed) & "'" & Environment.NewLine)
                    End Select
                Next

                script.AppendFooter()
            End If

            Return script.ToString()
        End Function

        Public Overrides Function StartWizard(ByVal frmOwner As Form) As Boolean
            ' This rule offers no wizard.
            Return False
        End Function

        Public Overrides Sub ScriptHasBeenRun()
            With CYVETOGeneral.SQLServerCurr.Databases.Current
                ' Once the script has run, names in these three collections may have changed, so
                ' each is marked as out of date.
                .Tables.IsSchemaCurrent = False
                .StoredProcedures.IsSchemaCurrent = False
                .Views.IsSchemaCurrent = False
            End With
        End Sub

        Public Overrides Function IsRefreshRequired() As Boolean
            With CYVETOGeneral.SQLServerCurr.Databases.Current
                ' True when the database itself or any of its table, stored procedure or view
                ' collections is out of date, which is always the case after ScriptHasBeenRun.
                If Not .IsSchemaCurrent OrElse _
                    Not .Tables.IsSchemaCurrent OrElse _
                    Not .StoredProcedures.IsSchemaCurrent OrElse _
                    Not .Views.IsSchemaCurrent Then
                    Return True
                Else
                    Return False
                End If
            End With
        End Function

    End Class
End Namespace
