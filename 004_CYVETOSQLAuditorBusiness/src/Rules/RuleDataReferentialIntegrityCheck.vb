' Checks each foreign-key column pair in the working SQL Server database for values in the
' referencing column that are missing from the referenced column, and records each offending pair
' in the local Access report table. ReportGenerate reads the key list on one connection and runs a
' NOT IN query per pair on a second connection. It writes report rows through a third, OleDb
' connection, and the inner connections are opened and closed per pair. The rule offers no script
' or wizard. IsRefreshRequired ties its freshness to the schema flags of the current database and
' its tables.
Option Compare Text

Imports System.Data.SqlClient

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules

    Public Class RuleDataReferentialIntegrityCheck
        Inherits SQLAuditorRuleBase

#Region " Rule Methods "

        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim objConnGeneral As New SqlConnection(WorkingDatabaseSettings.CnnString)
            ' A second connection is needed because the outer reader keeps the first connection
            ' busy for the whole loop, and SqlClient will not run another command on a connection
            ' with an open reader unless multiple active result sets are enabled.
            Dim objConnGeneral2 As New SqlConnection(WorkingDatabaseSettings.CnnString)
            Dim objConnAccess As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)

            Dim objCmdAccess As OleDb.OleDbCommand
            Dim objRowsAccess As OleDb.OleDbDataReader

            Dim lngObjectID As Integer
            ' sysforeignkeys holds one row per column pair of a key, so a two-column key is
            ' checked as two independent single-column comparisons; the joins turn column ids into
            ' names and table ids into owner names.
            Dim strSQL As String = "SELECT  f.fkeyid AS ObjectID, OBJECT_NAME(f.fkeyid) AS ForeignTable, c1.name AS ForeignColumn, OBJECT_NAME(f.rkeyid) AS PrimaryTable, c2.name AS PrimaryColumn, USER_NAME(sysobjects.uid) AS ForeignTableOwner, USER_NAME(sysobjects_1.uid) AS PrimaryTableOwner FROM  sysforeignkeys f INNER JOIN syscolumns c1 ON f.fkey = c1.colid AND f.fkeyid = c1.id INNER JOIN syscolumns c2 ON f.rkeyid = c2.id AND f.rkey = c2.colid INNER JOIN sysobjects ON f.fkeyid = sysobjects.id INNER JOIN sysobjects sysobjects_1 ON f.rkeyid = sysobjects_1.id "
            Dim objCmdGeneral As New SqlCommand(strSQL, objConnGeneral)
            objCmdGeneral.CommandTimeout = WorkingDatabaseSettings.CommandTimeout

            Dim objCmdGeneral2 As SqlClient.SqlCommand
            Dim objRowsGeneral2 As SqlDataReader
            Dim objRowsGeneral As SqlDataReader

            Dim strMismatchedRecordNo As String = ""

            Dim strSQLCheckMis As String

            Dim strForeignTable As String
            Dim strForeignColumn As String
            Dim strPrimaryTable As String
            Dim strPrimaryColumn As String

            Dim strForeignOwner As String
            Dim strPrimaryOwner As String
            Dim strSummary As String
            Dim strObjectName As String
            Dim strInsertStatement As String

            Try
                objConnGeneral.Open()

                objRowsGeneral = objCmdGeneral.ExecuteReader

                objCmdGeneral2 = New SqlCommand
                objCmdGeneral2.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
                objCmdGeneral2.Connection = objConnGeneral2

                While objRowsGeneral.Read

                    lngObjectID = CType(objRowsGeneral.Item("ObjectID"), Integer)

                    strForeignOwner = objRowsGeneral.Item("ForeignTableOwner").ToString
                    strForeignTable = objRowsGeneral.Item("ForeignTable").ToString
                    strForeignColumn = objRowsGeneral.Item("ForeignColumn").ToString
                    strPrimaryTable = objRowsGeneral.Item("PrimaryTable").ToString
                    strPrimaryColumn = objRowsGeneral.Item("PrimaryColumn").ToString
                    strPrimaryOwner = objRowsGeneral.Item("PrimaryTableOwner").ToString

                    ' Pairs where either owner name comes back empty are skipped entirely and
                    ' produce no report row.
                    If strForeignOwner <> String.Empty And strPrimaryOwner <> String.Empty Then

                        ' Builds, for example, select [CustID] from [dbo].[Orders] where [CustID]
                        ' NOT IN (Select [ID] from [dbo].[Customers]); every name has ] doubled so
                        ' it stays a valid bracketed identifier.
                        objCmdGeneral2.CommandText = String.Format("select [{0}] from {1}[{2}] where [{3}] NOT IN (Select [{4}] from {5}[{6}])", strForeignColumn.Replace("]", "]]"), _
                                IIf(strForeignOwner = String.Empty, String.Empty, String.Format("[{0}].", strForeignOwner.Replace("]", "]]"))), strForeignTable.Replace("]", "]]"), strForeignColumn.Replace("]", "]]"), strPrimaryColumn.Replace("]", "]]"), IIf(strPrimaryOwner = String.Empty, String.Empty, String.Format("[{0}].", strPrimaryOwner.Replace("]", "]]"))), strPrimaryTable.Replace("]", "]]"))

                        Try
                            objConnGeneral2.Open()

                            objRowsGeneral2 = objCmdGeneral2.ExecuteReader

                            While objRowsGeneral2.Read
                                ' Values are read back by the foreign column's name; blank or
                                ' whitespace-only values are ignored, and each kept value is
                                ' trimmed, quoted and followed by a comma.
                                If objRowsGeneral2.Item(strForeignColumn).ToString.Trim.Length > 0 Then
                                    strMismatchedRecordNo = strMismatchedRecordNo & "'" & objRowsGeneral2.Item(strForeignColumn).ToString.Trim & "',"
                                End If
                            End While
                            If strMismatchedRecordNo.Length > 0 Then
                                ' Drops the final comma: values 7 and 9 give "'7','9'," and then
                                ' "'7','9'", which becomes the report summary.
                                strMismatchedRecordNo = strMismatchedRecordNo.Remove(strMismatchedRecordNo.Length - 1, 1)
                            End If

                        Finally
                            If objConnGeneral2.State = ConnectionState.Open Then
                                objConnGeneral2.Close()
                            End If
                        End Try

                        ' An empty list means every value matched, so no row is written and
                        ' nothing needs resetting.
                        If strMismatchedRecordNo.Length > 0 Then
                            strObjectName = strForeignTable & "." & strForeignColumn & "-->" & strPrimaryTable & "." & strPrimaryColumn

                            ' OleDb binds ? parameters by position, not by name, so the
                            ' AddWithValue calls below must stay in the same order as this column
                            ' list.
                            strInsertStatement = "INSERT INTO tblReport" & "(ObjectID,Name,CategoryID,Summary,RuleID) VALUES (?,?,?,?,?)"

                            objCmdAccess = New OleDb.OleDbCommand(strInsertStatement, objConnAccess)
                            objCmdAccess.Parameters.AddWithValue("ObjectID", lngObjectID)
                            objCmdAccess.Parameters.AddWithValue("Name", strObjectName)
                            objCmdAccess.Parameters.AddWithValue("CategoryID", CategoryID)
                            objCmdAccess.Parameters.AddWithValue("Summary", strMismatchedRecordNo)
                            objCmdAccess.Parameters.AddWithValue("RuleID", strRuleID)
                            Try
                                objConnAccess.Open()
                                objCmdAccess.ExecuteNonQuery()

                            Finally
                                If objConnAccess.State = ConnectionState.Open Then
                                    objConnAccess.Close()
                                End If

                            End Try

                            ' Clearing the list keeps one pair's values from carrying into the
                            ' next pair's summary.
                            strMismatchedRecordNo = ""
                        End If
                    End If
                End While

                ' Only in unit-test mode is a result returned: the count of all tblReport rows
                ' with this RuleID, not just the rows added by this call.
                If IsUnitTest = True Then
                    strSQLCheckMis = "SELECT COUNT(*) FROM tblReport WHERE RuleID=?"

                    objConnAccess.Open()
                    objCmdAccess = New OleDb.OleDbCommand(strSQLCheckMis, objConnAccess)
                    objCmdAccess.Parameters.AddWithValue("RuleID", strRuleID)
                    Return New ReportGenerateResult(CInt(objCmdAccess.ExecuteScalar))

                End If

            Finally
                If objConnGeneral.State = ConnectionState.Open Then
                    objConnGeneral.Close()
                End If
                ' The Access connection is closed here as well, which covers the unit-test count
                ' and any exception thrown between an open and a close above.
                If objConnAccess.State = ConnectionState.Open Then
                    objConnAccess.Close()
                End If
            End Try

        End Function

#End Region

        Public Overrides Function ScriptGenerate() As String
            Return MyBase.ScriptGenerate()
        End Function

        ''' <summary>
        ''' False tells callers this rule has no script; ScriptGenerate just defers to the base
        ''' class.
        ''' </summary>
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                Return String.Empty
            End Get
        End Property

        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
            Return False
        End Function

        Public Overrides Sub ScriptHasBeenRun()
            ' Do Nothing
        End Sub

        Public Overrides Function IsRefreshRequired() As Boolean
            Dim dbTarget As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

            ' A refresh is needed as soon as either the database or its table collection reports a
            ' stale schema.
            If dbTarget.IsSchemaCurrent AndAlso _
               dbTarget.Tables.IsSchemaCurrent Then
                Return False
            Else
                Return True
            End If

        End Function

    End Class
End Namespace
