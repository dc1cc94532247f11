' Finds non-nullable char, varchar and nvarchar table columns that hold empty strings, using
' counts already stored in the local Access table schemaColumns rather than querying the server.
' GetResultTable applies that one filter, and both ReportGenerate and ScriptGenerate consume its
' rows. The report writes one row per column, and the script writes a comment plus a SELECT per
' column so the user can inspect the rows. Nothing here changes data, ScriptHasBeenRun does
' nothing, and IsRefreshRequired always returns False.
Option Compare Text

Imports Microsoft.ApplicationBlocks.Data
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD
Imports CYVETO.SQLAuditor.RAD.DatabaseSchema
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.RAD.Data

Namespace Rules
    Public Class RuleDataPickupEmptyStringInRequiredCharField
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

        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                Return "Pickup Empty String In Required Character Fields"
            End Get
        End Property

#Region " Rule Methods "

        Public Overrides Function ReportGenerate() As ReportGenerateResult
            Dim objResultTable As viewschemaColumnsDataSet.viewschemaColumnsDataTable = GetResultTable()

            Dim ResultRow As viewschemaColumnsDataSet.viewschemaColumnsRow
            Dim strSummary As String = String.Empty
            Dim strObjectName As String = String.Empty

            For Each ResultRow In objResultTable.Rows
                ' Placeholder 2 adds the plural s only when the count is above one: column Code of
                ' table Orders with count 3 gives "Column [Code] of Table [Orders]: 3 records",
                ' and with count 1 gives "...: 1 record".
                strSummary = String.Format("Column [{3}] of Table [{0}]: {1} record{2}", _
                                           ResultRow.ObjectName, ResultRow.EmptyNotNULLStringCount, _
                                           IIf(ResultRow.EmptyNotNULLStringCount > 1, "s", ""), _
                                           ResultRow.Name)

                ' Every row gets object ID "0", and the column name, not the table name, becomes
                ' the row name.
                InsertReportRow("0", ResultRow.Name, strSummary)
            Next

        End Function

#End Region

#Region " Script Methods "

        Public Overrides Function ScriptGenerate() As String
            'Create and Script the Header for this Scipt
            Dim objScript As SQLScript = GetSQLScriptBuilder()
            ' The tool named in the note depends on the server version: Management Studio for
            ' SQL2005, Enterprise Manager for any other value.
            Dim strNote As String = String.Format("Note: SQL Auditor only generate SELECT script for you, please use SQL Server {0} to update data.", _
                                                  IIf(clsLocalDataHandling.GetSQLServerVersion() = SqlHelper.SQLServerVersion.SQL2005, _
                                                      "Management Studio", "Enterprise Manager"))

            objScript.AppendHeader(RuleTitle, strNote, Nothing, True)

            Dim objResultTable As viewschemaColumnsDataSet.viewschemaColumnsDataTable = GetResultTable()
            Dim strSQL As String = String.Empty
            Dim strMgs As String = String.Empty

            ' Take the oppotunity to give the user detailed message
            Dim objTotalRecords As Object = objResultTable.Compute(String.Format("sum({0})", viewschemaColumnsTable.EmptyNotNullStringCount.ToString), String.Empty)
            Dim intTotalRecords As Integer = 0
            ' Compute's sum over an empty table yields DBNull, so both Nothing and DBNull fall
            ' back to 0; otherwise the boxed sum is parsed through its string form.
            If objTotalRecords Is Nothing OrElse objTotalRecords Is DBNull.Value Then
                intTotalRecords = 0
            Else
                intTotalRecords = Integer.Parse(objTotalRecords.ToString)
            End If

            objScript.AppendComment(String.Format("SQL Auditor found {0} tables and total {1} records for this rule;", _
                                                        objResultTable.Rows.Count, intTotalRecords))

            Dim result As viewschemaColumnsDataSet.viewschemaColumnsRow
            For Each result In objResultTable.Rows
                ' Doubling each ] keeps a name such as a]b valid inside brackets as [a]]b], so the
                ' SELECT targets the intended table and column.
                strSQL = String.Format("SELECT * FROM [{0}] WHERE [{1}]=''", result.ObjectName.Replace("]", "]]"), result.Name.Replace("]", "]]"))
                objScript.AppendComment(String.Format("Column [{0}] of table [{1}]: {2} record{3}.", result.Name, _
                                        result.ObjectName, result.EmptyNotNULLStringCount, IIf(result.EmptyNotNULLStringCount > 1, "s", String.Empty)))
                objScript.AppendLine(strSQL)
            Next

            objScript.AppendFooter()
            Return objScript.ToString
        End Function

        Public Overrides Sub ScriptHasBeenRun()
        End Sub

        ''' <summary>
        ''' Never asks for a refresh, because results come from the stored counts rather than from
        ''' the live schema.
        ''' </summary>
        Public Overrides Function IsRefreshRequired() As Boolean
            Return False
        End Function

#End Region

#Region " Privat Helper Method "

        ''' <summary>
        ''' The filter keeps only Table objects with allow_nulls=0, a positive
        ''' EmptyNotNULLStringCount and one of the three listed types, so nchar and text columns are
        ''' never reported.
        ''' </summary>
        Private Function GetResultTable() As viewschemaColumnsDataSet.viewschemaColumnsDataTable
            Dim dt As New viewschemaColumnsDataSet.viewschemaColumnsDataTable

            clsLocalDataHandling.GetTableFromAccessDB(dt, _
                                                      "select * from schemaColumns WHERE objecttype='Table' and allow_nulls=0 and EmptyNotNULLStringCount>0 and datatype in ('char','varchar','nvarchar')", _
                                                      CommandType.Text)
            Return dt
        End Function

#End Region

    End Class

End Namespace
