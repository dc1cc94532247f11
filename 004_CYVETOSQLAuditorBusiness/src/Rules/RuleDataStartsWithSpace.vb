' Finds text and character columns in user tables whose non-empty values begin with a space, and
' scripts UPDATE statements that remove the leading spaces. ReportGenerate takes candidate columns
' from the system tables, counts matching rows per column on a second connection, and records each
' column that has matches. ScriptGenerate reads rows back through the local query
' qryScriptRuleDataStartsWithSpace, using TableName, ColumnName, DataType and Summary, and chooses
' the UPDATE form by data type.
Option Compare Text

Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules

    Public Class RuleDataStartsWithSpace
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
            ' character types listed above.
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
                ' Both connections stay open across the loop; the reader holds the first, so each
                ' per-column COUNT runs on the second.
                objConnGeneral2.Open()

                objRowsGeneral = objCmdGeneral.ExecuteReader()
                While objRowsGeneral.Read
                    lngColumnType = CInt(objRowsGeneral.Item("ColumnType"))

                    strOwnerName = objRowsGeneral.Item("OwnerName").ToString
                    ' An empty owner falls back to dbo so the count query always uses a two-part
                    ' name.
                    If strOwnerName = String.Empty Then strOwnerName = "dbo"

                    strTableName = objRowsGeneral.Item("TableName").ToString
                    strColumnName = objRowsGeneral.Item("ColumnName").ToString
                    lngObjectID = CInt(objRowsGeneral.Item("ObjectID"))

                    ' char(32) is a space, so CHARINDEX(...)=1 means the first character is a
                    ' space, and DATALENGTH>0 rules out empty values; " ab" counts, while "ab "
                    ' does not.
                    strSQLFindData = String.Format("SELECT COUNT(*) FROM [{0}].[{1}] WHERE CHARINDEX(char(32),[{2}],1)=1 and DATALENGTH([{2}])>0", _
                                                   strOwnerName.Replace("]", "]]"), strTableName.Replace("]", "]]"), strColumnName.Replace("]", "]]"))

                    Dim objCmdGeneral2 As New SqlCommand(strSQLFindData, objConnGeneral2)
                    objCmdGeneral2.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
                    lngNumRows = CType(objCmdGeneral2.ExecuteScalar, Integer)

                    ' Columns with no matching rows produce no report row; otherwise the summary
                    ' reads like "12 record(s)".
                    If lngNumRows > 0 Then
                        Dim strObjectName As String = strTableName & "." & strColumnName
                        Dim strSummary As String = lngNumRows.ToString & " record(s)"

                        InsertReportRow(lngObjectID.ToString, strObjectName, strSummary, strTableName, strColumnName)
                    End If

                End While

            Finally
                ' Closing in Finally releases both connections, and with them the open reader,
                ' even if one count throws.
                objConnGeneral.Close()
                objConnGeneral2.Close()

            End Try

        End Function

#End Region

        Public Overrides Function ScriptGenerate() As String

            Dim intCount As Integer
            Dim tblDataStartsWithSpace As New DataTable
            Dim strMessage As String
            Dim strScriptText As String()

            ' The value returned by GetTableFromAccessDB is used as the row count that chooses
            ' between the no-columns comment and the UPDATE loop.
            intCount = clsLocalDataHandling.GetTableFromAccessDB(tblDataStartsWithSpace, "qryScriptRuleDataStartsWithSpace", CommandType.StoredProcedure)

            'Create and Script the Header for this Scipt
            Dim objScript As SQLScript = GetSQLScriptBuilder()

            strMessage = "Script using SUBSTRING function will remove only the first leading space from data in 'text' and 'ntext' columns." & _
                         Environment.NewLine & "Therefore, the script needs to be run as many times as number of leading spaces."

            ' The note is handed to the header as a one-element array of extra text.
            strScriptText = New String() {strMessage}

            objScript.AppendHeader(RuleTitle, ScriptActionDescription, strScriptText, True)

            ' With zero rows from the local query, the script is just the header, this comment and
            ' the footer.
            If intCount = 0 Then
                objScript.AppendComment("No columns were found that need to be changed.")
            Else
                Dim objRows As DataRow

                For Each objRows In tblDataStartsWithSpace.Rows
                    ' The report step counted in [owner].[table], so the UPDATE names the owner too.
                    Dim strOwner As String = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(objRows.Item("TableName").ToString).Owner.Replace("]", "]]")
                    objScript.AppendPrintStatement("Updating column [" + objRows.Item("ColumnName").ToString + "] in table [" + objRows.Item("TableName").ToString + "]")
                    objScript.AppendPrintStatement("Count of records to update: " + objRows.Item("Summary").ToString)

                    ' Option Compare Text makes these comparisons case-insensitive, so TEXT or
                    ' NText also take the SUBSTRING branch.
                    If objRows.Item("DataType").ToString = "text" Or objRows.Item("DataType").ToString = "ntext" Then
                        ' LTRIM does not accept text or ntext in SQL Server, so these types drop
                        ' one character with SUBSTRING from position 2; "   ab" with three leading
                        ' spaces becomes "  ab", and the WHERE keeps matching until the script has
                        ' been run three times.
                        objScript.Append("UPDATE [" & strOwner & "].[" & objRows.Item("TableName").ToString.Replace("]", "]]") & "]" & Environment.NewLine & _
                                         Microsoft.VisualBasic.ChrW(9) & "SET [" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "] = SUBSTRING([" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "], 2, DATALENGTH([" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "]))" & Environment.NewLine & _
                                         "WHERE CHARINDEX(char(32),[" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "],1) = 1" & Environment.NewLine & _
                                         "AND DATALENGTH([" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "]) > 0 ")
                    Else
                        ' All other types use LTRIM, which strips every leading space in one pass,
                        ' so "   ab" becomes "ab".
                        objScript.Append("UPDATE [" & strOwner & "].[" & objRows.Item("TableName").ToString.Replace("]", "]]") & "]" & Environment.NewLine & _
                                         Microsoft.VisualBasic.ChrW(9) & "SET [" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "] = LTRIM([" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "])" & Environment.NewLine & _
                                         "WHERE CHARINDEX(char(32),[" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "],1) = 1" & Environment.NewLine & _
                                         "AND DATALENGTH([" & objRows.Item("ColumnName").ToString.Replace("]", "]]") & "]) > 0 ")
                    End If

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
        ''' A refresh is needed whenever the database or its table collection reports a stale
        ''' schema.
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
