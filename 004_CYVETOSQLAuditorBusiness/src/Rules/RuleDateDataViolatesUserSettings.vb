' Scans the datetime and smalldatetime columns of every table in the current database and counts
' rows whose values fall outside a date window. Each offending column is recorded as a row in the
' local report store. ReportGenerate picks the window from configuration flags or stored user
' settings, runs one parameterised COUNT query per column over a single shared connection, and
' inserts the report rows. ScriptGenerate later reads those rows back and emits a script of
' commented-out SELECTs. ScriptHasBeenRun marks the schema lists stale so that IsRefreshRequired
' reports a refresh; Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports CYVETO.Framework.Data
Imports CYVETO.Framework.UsageLogging
Imports CYVETO.Framework.ExceptionManagement
Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Objects
Imports System.Data.SqlClient
Imports System.Data.OleDb

Namespace Rules
    Public Class RuleDateDataViolatesUserSettings
        Inherits SQLAuditorRuleBase

#Region " Rule Property Methods "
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
            Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
            Dim col As SQLSchemaColumn
            Dim tbl As SQLSchemaTable
            Dim count As Integer
            Dim strSQL, strSQLReport, strSummary As String
            Dim isRuleBroken As Boolean

            ' Settings arrive as text. A date string gives a fixed bound, and a numeric string
            ' gives a day offset from now; the "0" default means today.
            Dim strDateFrom As String = clsLocalDataHandling.AppSettingsSelect("DateFrom", "0")
            Dim strDateTo As String = clsLocalDataHandling.AppSettingsSelect("DateTo", "0")

            Dim intDateFrom As DateTime = Configuration.DateFromDefaultValue ' most conservative minimum date
            Dim intDateTo As DateTime = Configuration.DateToDefaultValue ' most conservative maximum date

            ' The smalldatetime flag takes precedence over the datetime flag, and stored user
            ' settings are read only when neither flag is set. A setting that is neither a date
            ' nor numeric leaves the default bound in place.
            If Configuration.IsSmallDateTimeValidationSelected = True Then
                intDateFrom = Configuration.MinValueOfSmallDateTime
                intDateTo = Configuration.MaxValueOfSmallDateTime
            ElseIf Configuration.IsDateTimeValidationSelected = True Then
                intDateFrom = Configuration.MinValueOfDateTime
                intDateTo = Configuration.MaxValueOfDateTime
            Else
                If IsDate(strDateFrom) Then
                    intDateFrom = CDate(strDateFrom)
                ElseIf IsNumeric(strDateFrom) Then
                    ' An offset of -30 gives thirty days before now, keeping the current time of
                    ' day, so the bound moves each time the report runs.
                    intDateFrom = DateAdd(Microsoft.VisualBasic.DateInterval.Day, CInt(strDateFrom), Microsoft.VisualBasic.Now)
                End If
                If IsDate(strDateTo) Then
                    intDateTo = CDate(strDateTo)
                ElseIf IsNumeric(strDateTo) Then
                    intDateTo = DateAdd(Microsoft.VisualBasic.DateInterval.Day, CInt(strDateTo), Microsoft.VisualBasic.Now)
                End If
            End If

            ' A SqlException on open shows a message and exits early, so the function returns the
            ' default value of ReportGenerateResult.
            Dim dbCnn As New SqlConnection(WorkingDatabaseSettings.CnnString)
            Dim cmd As New SqlCommand

            Try
                '---Open connection---
                dbCnn.Open()
                cmd.Connection = dbCnn
                cmd.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
                cmd.CommandType = CommandType.Text
            Catch ex As SqlException
                MessageBox.Show("Could not connect to SQL Server", Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End Try

            Try
                For Each tbl In db.Tables
                    For Each col In tbl.Columns

                        ' These are per-column copies, so smalldatetime clamping for one column
                        ' does not narrow the window for later datetime columns.
                        Dim startDate As DateTime = intDateFrom
                        Dim endDate As DateTime = intDateTo
                        ' This is reset for every column, so columns of other types never reuse
                        ' the previous column's result or count.
                        isRuleBroken = False

                        Select Case col.Datatype.ToLower
                            Case "datetime", "smalldatetime"

                                Dim sqlDateType As SqlDbType = SqlDbType.DateTime

                                If col.Datatype.ToLower = "smalldatetime" Then
                                    ' A SmallDateTime parameter cannot hold dates outside that
                                    ' type's range. A user bound of 1800-01-01, for example, is
                                    ' raised to MinValueOfSmallDateTime for these columns.
                                    If startDate.CompareTo(Configuration.MinValueOfSmallDateTime) < 0 Then
                                        startDate = Configuration.MinValueOfSmallDateTime
                                    End If
                                    If endDate.CompareTo(Configuration.MaxValueOfSmallDateTime) > 0 Then
                                        endDate = Configuration.MaxValueOfSmallDateTime
                                    End If
                                    sqlDateType = SqlDbType.SmallDateTime
                                End If

                                ' Doubling "]" escapes the owner ({2}), table ({0}) and column
                                ' ({1}) names inside brackets. NULL values fail both comparisons,
                                ' so they are not counted.
                                strSQL = String.Format("SELECT COUNT(*) FROM [{2}].[{0}] WHERE [{1}]<@startdate or [{1}]>@enddate", Replace(tbl.Name, "]", "]]"), Replace(col.Name, "]", "]]"), Replace(col.ObjectOwner, "]", "]]"))

                                Dim sqlStartDate As New SqlParameter("@startdate", sqlDateType)
                                sqlStartDate.Value = startDate

                                Dim sqlEndDate As New SqlParameter("@enddate", sqlDateType)
                                sqlEndDate.Value = endDate

                                ' The same command object is reused for every column, so the
                                ' previous parameters must be removed before @startdate and
                                ' @enddate are added again.
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(sqlStartDate)
                                cmd.Parameters.Add(sqlEndDate)
                                cmd.CommandText = strSQL
                                count = CInt(cmd.ExecuteScalar())
                                If count > 0 Then
                                    isRuleBroken = True
                                End If
                        End Select

                        If isRuleBroken = True Then
                            ' The summary shows the possibly clamped bounds as short dates, so
                            ' smalldatetime columns can report a different range than datetime
                            ' columns.
                            strSummary = "Column [" & col.Name & "] has " & count & " record(s) violating user-defined date range (between [" & startDate.ToShortDateString() & "] and [" & endDate.ToShortDateString() & "])"
                            ' Single quotes are doubled for the literal text. ObjectID and Name
                            ' identify the table, so several bad columns in one table produce
                            ' several rows with the same ObjectID.
                            strSQLReport = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & CStr(tbl.ID) & ",'" & Replace(tbl.Name, "'", "''") & "'," & CategoryID.ToString & ", '" & Replace(strSummary, "'", "''") & "','" & strRuleID & "')"
                            clsLocalDataHandling.ModifyDataInAccessDB(strSQLReport, CommandType.Text)
                        End If

                    Next
                Next tbl

            Catch ex As System.Data.OleDb.OleDbException
                ' Only OleDbException is caught here. The Finally block closes the shared
                ' connection whether or not the loop completes.
                MessageBox.Show(ex.ToString(), Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If dbCnn.State = ConnectionState.Open Then dbCnn.Close()
            End Try

        End Function

        Public Overrides Function ScriptGenerate() As String

            Cursor.Current = Cursors.WaitCursor

            Dim strScript As SQLScript = GetSQLScriptBuilder()

            Dim dt As New DataTable
            ' This reads the rows inserted by an earlier ReportGenerate run, each supplying
            ' TableName and ColumnName. With zero rows, no header, body or footer is appended to
            ' the builder.
            Dim numrows As Integer = clsLocalDataHandling.GetTableFromAccessDB(dt, "qryReportRuleDateDataViolatesUserSettings", CommandType.StoredProcedure)

            Dim row As DataRow
            Dim strDateFormat As String = "yyyy-MM-dd" ' ISO-8601 format to avoid localization get wrong

            If numrows > 0 Then

                Dim strDateFrom, strDateTo As String
                Dim dateFrom, dateTo As String
                Dim tmpDate As DateTime

                strDateFrom = clsLocalDataHandling.AppSettingsSelect("DateFrom", "0")
                ' The DateTo default here is "1", not "0" as in ReportGenerate, and the
                ' configuration validation flags are not consulted. The script window can
                ' therefore differ from the window used for the report.
                strDateTo = clsLocalDataHandling.AppSettingsSelect("DateTo", "1")

                If IsDate(strDateFrom) Then
                    tmpDate = CDate(strDateFrom)
                    dateFrom = tmpDate.ToString(strDateFormat)
                ElseIf IsNumeric(strDateFrom) Then
                    Dim dateoffset As Integer
                    Try
                        ' IsNumeric accepts values such as "2.5" that Integer.Parse rejects. Such
                        ' values fall back to an offset of 0 here and 1 for DateTo.
                        dateoffset = Integer.Parse(strDateFrom)
                    Catch ex As Exception
                        dateoffset = 0
                    End Try
                    tmpDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, dateoffset, Microsoft.VisualBasic.Now)
                    dateFrom = tmpDate.ToString(strDateFormat)
                End If
                If IsDate(strDateTo) Then
                    tmpDate = CDate(strDateTo)
                    dateTo = tmpDate.ToString(strDateFormat)
                ElseIf IsNumeric(strDateTo) Then
                    Dim dateOffset As Integer
                    Try
                        dateOffset = Integer.Parse(strDateTo)
                    Catch ex As Exception
                        dateOffset = 1
                    End Try
                    tmpDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, dateOffset, Microsoft.VisualBasic.Now)
                    dateTo = tmpDate.ToString(strDateFormat)
                End If

                ' ---Output to comment and file
                strScript.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

                With strScript

                    Dim strSQL As String
                    For Each row In dt.Rows
                        Dim tableName As String = row("TableName").ToString
                        Dim columnName As String = row("ColumnName").ToString

                        ' Only the date part is kept, so the bounds are midnight. With DateTo "1"
                        ' run at 15:00, the report's upper bound was tomorrow at 15:00, but the
                        ' script's is tomorrow at 00:00. The table is named without its owner
                        ' prefix.
                        strSQL = String.Format("SELECT [{0}] FROM [{1}] WHERE [{0}] NOT BETWEEN CAST('{2}' AS datetime) AND CAST('{3}' AS datetime)", Replace(columnName, "]", "]]"), Replace(tableName, "]", "]]"), dateFrom, dateTo)

                        ' OneLine keeps a name that contains line breaks from splitting the
                        ' generated comment and PRINT lines.
                        Dim strLabel As String = OneLine("Table: [" & Replace(tableName, "]", "]]") & "], Column: [" & Replace(columnName, "]", "]]") & "]")
                        .AppendComment(strLabel)
                        .AppendPrintStatement(strLabel)
                        ' The SELECT is prefixed with "--", so running the script only prints
                        ' labels; the query has to be uncommented to list the rows.
                        .Append("--" & OneLine(strSQL) & System.Environment.NewLine)
                    Next

                End With
                strScript.AppendFooter()

            End If

            Cursor.Current = Cursors.Default

            Return strScript.ToString()

        End Function

        ''' <summary>
        ''' CR and LF are each replaced with a space, so "a" CR LF "b" becomes "a  b" with two
        ''' spaces.
        ''' </summary>
        Private Shared Function OneLine(ByVal text As String) As String
            Return text.Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

#End Region

#Region " Run Wizard "
        Public Overrides Function StartWizard(ByVal frmOwner As Form) As Boolean
            ' This rule has no wizard. Returning False signals that none was run.
            Return False
        End Function
#End Region

#Region "The 'Script has been run' method"
        Public Overrides Sub ScriptHasBeenRun()
            Dim db As SQLSchemaDatabase

            db = CYVETOGeneral.SQLServerCurr.Databases.Current

            ' Once the script has run, the cached table, procedure and view lists are marked
            ' stale. IsRefreshRequired then returns True until they are reloaded.
            db.Tables.IsSchemaCurrent = False
            db.StoredProcedures.IsSchemaCurrent = False
            db.Views.IsSchemaCurrent = False
        End Sub
#End Region

#Region " Is Refresh Required For Kicks "
        Public Overrides Function IsRefreshRequired() As Boolean
            Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
            ' The database-level flag is checked as well, although ScriptHasBeenRun never clears
            ' it.
            If db.IsSchemaCurrent = False OrElse _
                db.Tables.IsSchemaCurrent = False OrElse _
                db.StoredProcedures.IsSchemaCurrent = False OrElse _
                db.Views.IsSchemaCurrent = False Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

    End Class

End Namespace
