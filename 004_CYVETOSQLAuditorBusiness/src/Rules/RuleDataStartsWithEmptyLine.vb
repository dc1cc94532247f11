' Finds text and character columns in user tables whose values begin with a carriage return
' followed by a line feed, and scripts UPDATE statements that strip those two characters.
' ReportGenerate lists candidate columns from the system tables, counts matching rows per column
' on a second connection, and records each column that has matches. ScriptGenerate reads rows back
' through the local query qryScriptRuleDataStartsWithEmptyLine, using its TableName, ColumnName
' and Summary values. It emits one PRINT-annotated UPDATE per row.
Option Compare Text

Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules

    Public Class RuleDataStartsWithEmptyLine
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
                Return "SQL Script"
            End Get
        End Property

#Region " Rule Methods "

        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim objRowsGeneral As SqlDataReader

            ' 35    text
            ' 99    ntext
            ' 167   varchar
            '175   char
            '231   nvarchar
            '239  nchar 

            Dim strSQL As String = "SELECT sysobjects.id AS ObjectID, sysobjects.name As TableName, syscolumns.name As ColumnName, syscolumns.xtype As ColumnType,  USER_NAME(sysobjects.uid) as OwnerName" & _
                                   " FROM sysobjects INNER JOIN syscolumns ON sysobjects.id = syscolumns.id WHERE sysobjects.status > 0 AND sysobjects.xtype='U' AND syscolumns.xtype IN (35, 99, 167, 175, 231, 239)"

            'Create 2 connections, one for SELECT and one for counting the matching data
            Dim objConnGeneral As New SqlConnection(WorkingDatabaseSettings.CnnString)
            Dim objConnGeneral2 As New SqlConnection(WorkingDatabaseSettings.CnnString)
            ' The outer query keeps user tables (xtype 'U') with status above 0, and only the six
            ' character column types listed above.
            Dim objCmdGeneral As New SqlCommand(strSQL, objConnGeneral)
            objCmdGeneral.CommandTimeout = WorkingDatabaseSettings.CommandTimeout

            Dim lngObjectID As Integer
            Dim lngColumnType As Integer
            Dim strColumnName As String
            Dim strTableName As String
            Dim strOwnerName As String

            Dim strSQLFindData As String
            Dim lngNumRows As Integer

            Try

                objConnGeneral.Open()
                ' Both connections are opened once before the loop and reused; each per-column
                ' COUNT runs on the second because the reader holds the first.
                objConnGeneral2.Open()

                objRowsGeneral = objCmdGeneral.ExecuteReader()
                While objRowsGeneral.Read
                    lngColumnType = CInt(objRowsGeneral.Item("ColumnType"))

                    strOwnerName = objRowsGeneral.Item("OwnerName").ToString
                    ' An empty owner name falls back to dbo so the count query always has a
                    ' two-part [owner].[table] name.
                    If strOwnerName = String.Empty Then strOwnerName = "dbo"

                    strTableName = objRowsGeneral.Item("TableName").ToString
                    strColumnName = objRowsGeneral.Item("ColumnName").ToString
                    lngObjectID = CInt(objRowsGeneral.Item("ObjectID"))

                    ' Matches rows whose first character is char(13) and whose second is char(10),
                    ' that is, a value starting with a CR LF line break; CR LF "abc" counts, but
                    ' "abc" CR LF or a lone LF does not.
                    strSQLFindData = String.Format("SELECT COUNT(*) FROM [{0}].[{1}] WHERE CHARINDEX(char(13),[{2}],1)=1 AND CHARINDEX(char(10),[{2}],1)=2", _
                                                   strOwnerName.Replace("]", "]]"), strTableName.Replace("]", "]]"), strColumnName.Replace("]", "]]"))

                    Dim objCmdGeneral2 As New SqlCommand(strSQLFindData, objConnGeneral2)
                    objCmdGeneral2.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
                    lngNumRows = CType(objCmdGeneral2.ExecuteScalar, Integer)

                    ' Only columns with at least one match reach the report; the summary reads
                    ' like "4 record(s)", and the table and column names are passed separately
                    ' alongside the combined Table.Column name.
                    If lngNumRows > 0 Then
                        Dim strObjectName As String = strTableName & "." & strColumnName
                        Dim strSummary As String = lngNumRows.ToString & " record(s)"

                        InsertReportRow(lngObjectID.ToString, strObjectName, strSummary, strTableName, strColumnName)

                    End If

                End While

            Finally
                ' Closing both connections in Finally also ends the open reader and releases them
                ' if a per-column count fails partway through.
                objConnGeneral.Close()
                objConnGeneral2.Close()

            End Try

            Return Nothing
        End Function

#End Region

        Public Overrides Function ScriptGenerate() As String

            Dim intCount As Integer
            Dim tblDataStartsWithEmptyLine As New DataTable

            intCount = clsLocalDataHandling.GetTableFromAccessDB(tblDataStartsWithEmptyLine, "qryScriptRuleDataStartsWithEmptyLine", CommandType.StoredProcedure)

            'Create and Script the Header for this Scipt
            Dim objScript As SQLScript = GetSQLScriptBuilder()

            objScript.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

            ' A zero row count from the local query produces a script holding only the header,
            ' this comment and the footer.
            If intCount = 0 Then
                objScript.AppendComment("No columns were found that need to be changed.")
            Else
                Dim objRows As DataRow

                For Each objRows In tblDataStartsWithEmptyLine.Rows
                    ' The report step counted in [owner].[table], so the UPDATE names the owner too.
                    Dim strOwner As String = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(objRows.Item("TableName").ToString).Owner.Replace("]", "]]")
                    objScript.AppendPrintStatement("Updating column [" + objRows.Item("ColumnName").ToString + "] in table [" + objRows.Item("TableName").ToString + "]")
                    ' The printed count is the stored report summary, so it can differ from the
                    ' rows the UPDATE touches if the data changed after the report.
                    objScript.AppendPrintStatement("Count of records to update: " + objRows.Item("Summary").ToString)

                    ' SUBSTRING from position 3 drops the leading CR and LF, so CR LF "abc"
                    ' becomes "abc"; DATALENGTH only serves as an upper bound, and SUBSTRING stops
                    ' at the end of the value. The WHERE repeats the report test, so a value
                    ' starting with CR LF CR LF loses one pair per run.
                    objScript.Append("UPDATE [" + strOwner + "].[" + objRows.Item("TableName").ToString.Replace("]", "]]") + "]" & Chr(13) & Chr(10) & "" & Chr(9) & "SET [" + objRows.Item("ColumnName").ToString.Replace("]", "]]") + "] = SUBSTRING([" + objRows.Item("ColumnName").ToString.Replace("]", "]]") + "], 3, DATALENGTH([" + objRows.Item("ColumnName").ToString.Replace("]", "]]") + "]))" & Environment.NewLine & "WHERE CHARINDEX(char(13),[" + objRows.Item("ColumnName").ToString.Replace("]", "]]") + "],1) = 1 AND CHARINDEX(char(10),[" + objRows.Item("ColumnName").ToString.Replace("]", "]]") + "],1) = 2")
                    objScript.AppendNewLine()
                Next

            End If

            objScript.AppendFooter()
            Return objScript.ToString
        End Function

#Region " IWizardAction Implementation "

        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
            Return False
        End Function

        Public Overrides Sub ScriptHasBeenRun()
            ' Do Nothing
        End Sub

        ''' <summary>
        ''' Returns True unless both the database and its table collection report a current schema.
        ''' </summary>
        Public Overrides Function IsRefreshRequired() As Boolean
            Dim dbTarget As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

            If dbTarget.IsSchemaCurrent AndAlso _
               dbTarget.Tables.IsSchemaCurrent Then
                Return False
            Else
                Return True
            End If

        End Function

#End Region

    End Class
End Namespace
