' Flags every table column whose data type is image, both as report rows and as PRINT lines in a
' generated script. ReportGenerate and ScriptGenerate walk the in-memory schema of the current
' database the same way, tables then columns, with the same test and message text, so the report
' and the script list the same columns in the same order.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules

    Public Class RuleDataImageReplaceWithURL
        Inherits SQLAuditorRuleBase

#Region " Rule Methods "

        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim dbTarget As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

            Dim intTotalObjectsAffected As Integer = 0

            Dim objTables As SQLSchemaTable
            Dim objColumns As SQLSchemaColumn
            Dim strSummary As Object

            For Each objTables In dbTarget.Tables
                For Each objColumns In objTables.Columns
                    ' Option Compare Text already makes this = comparison case-insensitive, so a
                    ' column typed IMAGE or Image matches as well.
                    If objColumns.Datatype.ToLower = "image" Then
                        intTotalObjectsAffected += 1

                        strSummary = String.Format("[{0}].[{1}] is image data type, use a URL instead.", objTables.Name, objColumns.Name)

                        ' Rows are keyed by the table's ID and name, so a table with two image
                        ' columns gives two report rows sharing one ID.
                        InsertReportRow(objTables.ID, objTables.Name, strSummary)
                    End If
                Next
            Next

            Return New ReportGenerateResult(intTotalObjectsAffected)
        End Function

#End Region

        Public Overrides Function ScriptGenerate() As String

            'Create and Script the Header for this Scipt
            Dim objScript As SQLScript = GetSQLScriptBuilder()

            objScript.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

            Dim dbTarget As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
            Dim objTables As SQLSchemaTable
            Dim objColumns As SQLSchemaColumn


            For Each objTables In dbTarget.Tables
                For Each objColumns In objTables.Columns
                    If objColumns.Datatype.ToLower = "image" Then
                        ' The script only prints advice per column; it emits no statement that
                        ' changes the schema or the data.
                        objScript.AppendPrintStatement(String.Format("[{0}].[{1}] is image data type, use a URL instead.", objTables.Name, objColumns.Name))
                    End If
                Next
            Next

            Return objScript.ToString
        End Function

    End Class
End Namespace
