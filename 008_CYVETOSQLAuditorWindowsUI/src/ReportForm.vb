' Shows a Crystal report of audit results, either for one rule or for all of them. On load it
' restores the form's saved location and size and binds the report to a DataSet built by
' GetReport; on closing it saves the location and size. GetReport picks a query by registration
' status, fills the report table from the Access data and writes the current connection string
' into the first row. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Common


Public Class ReportForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Private Data Members "

    ''' <summary>
    ''' An empty value or Nothing means no filter. In VB, Nothing compares equal to String.Empty, so
    ''' both take the unfiltered path in GetReport.
    ''' </summary>
    Private m_strRuleID As String

#End Region

#Region " Properties "

    Public Property RuleID() As String

        Get
            Return Me.m_strRuleID
        End Get

        Set(ByVal Value As String)

            Me.m_strRuleID = Value

        End Set

    End Property

#End Region


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        CYVETOGeneral.GetFormLocationSize(Me, Me.Name)

        CYVETOGeneral.KeepWWWTextRight(Me)

        LoadReport()

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Saves the form's location and size under the form's Name, the same key OnLoad uses to
        ' restore them.
        CYVETOGeneral.SetFormLocationSize(Me, Me.Name)

    End Sub

    Private Sub LoadReport()

        Dim sqlaReport As New rptNorreTor
        ' The data must be set on the report before it is assigned to the viewer, so the viewer
        ' renders the filled DataSet.
        sqlaReport.SetDataSource(GetReport(Me.m_strRuleID))
        Me.CrystalReportViewer1.ReportSource = sqlaReport

    End Sub

    Private Function GetReport(ByVal strRuleID As String) As DataSet

        Dim myConnection As New OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        Dim myCommand As New OleDbCommand()
        myCommand.Connection = myConnection
        myCommand.CommandType = CommandType.Text

        Dim strTableName As String
        ' The query name comes only from these two literals, so the bracketed name in the command
        ' text is never built from input.
        If CYVETOGeneral.g_RegoStatus = CYVETO.Framework.Registration.RegistrationStatus.Registered Then
            strTableName = "qryReportRegisteredVersion"
        Else
            strTableName = "qryReportUnregisteredVersion"
        End If

        ' Select the data
        myCommand.CommandText = "SELECT * FROM [" & strTableName & "]"
        If Not strRuleID = String.Empty Then
            ' OLE DB binds "?" placeholders by position and ignores parameter names. Example: rule
            ' "R1" with registration gives SELECT * FROM [qryReportRegisteredVersion] WHERE
            ' RuleID=? with "R1" bound.
            myCommand.CommandText &= " WHERE RuleID=?"
            myCommand.Parameters.AddWithValue("@RuleID", strRuleID)
        End If

        Dim oleDataAdapter As New OleDbDataAdapter(myCommand)
        Dim dstSQLAuditorReport As New dstSQLAuditorReport
        Try
            myConnection.Open()

            oleDataAdapter.Fill(dstSQLAuditorReport.Tables(0))

            ' check Configuration.ColumnName.ToString() column is exist ot not, 
            ' if not  add new one , otherwise, just set data
            With dstSQLAuditorReport
                Dim columnDataBases As String = EConfigurationFields.ServerAndDatabaseName.ToString()
                ' Adds a missing column as String. If the column exists, its ReadOnly flag is
                ' cleared so the assignment below does not throw ReadOnlyException.
                If Not .Tables(0).Columns.Contains(columnDataBases) Then
                    .Tables(0).Columns.Add(columnDataBases, System.Type.GetType("System.String"))
                Else
                    .Tables(0).Columns(columnDataBases).ReadOnly = False
                End If

                ' when no record is create ONE for show Connection string to Report of Config table 
                If .Tables(0).Rows.Count = 0 Then
                    ' With no result rows, one blank row is added so the report still shows the
                    ' connection string.
                    .Tables(0).Rows.Add(dstSQLAuditorReport.Tables(0).NewRow())
                End If

                Dim connectionString As String = Configuration.CurrentConnectionString
                If connectionString = String.Empty Then
                    connectionString = "You are running on no Database mode."
                End If
                ' Only row 0 carries the connection text; other rows keep whatever Fill gave them.
                .Tables(0).Rows(0).Item(columnDataBases) = connectionString
            End With
        Finally
            ' The connection was opened explicitly, so it is closed here whether or not Fill
            ' succeeds. Exceptions still reach the caller.
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        Return dstSQLAuditorReport

    End Function

End Class
