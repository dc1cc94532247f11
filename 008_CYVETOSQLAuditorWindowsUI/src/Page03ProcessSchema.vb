' Wizard page that either refreshes the database schema or skips the refresh and reuses a schema
' already collected. Before the page is entered, SetNextPage runs SetOptions, which looks up an
' average processing time for the working server and database. An empty time forces Refresh and
' disables the wizards menu; any other value preselects Skip. When Next is clicked, Next_Action
' either runs the refresh progress form and turns its dialog result into a status message, or
' builds a SQLSchemaServer and stores it as the current server. Only when Next_Action returns True
' is the database optimization page prepared and given the elapsed time.
Option Compare Text
Option Strict Off
Option Explicit On 
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.WindowsUI.Threading
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.WindowsUI.FrameworkIntegration
Imports CYVETO.SQLAuditor.Common

Public Class Page03ProcessSchema
    Inherits MainContentWizardPage

    Private _title As String = "Refresh Schema Information"

    Private _description As String = "CYVETO SQL Auditor is ready to collect schema information from your database."

    Public Sub New()
        InitializeComponent()
        Me.Init()
    End Sub

    ''' <summary>
    ''' Runs from the constructor after InitializeComponent, so StatusControl1 already exists when
    ''' its alignment is set here.
    ''' </summary>
    Private Sub Init()
        Me.Title = _title
        Me.Description = _description

        Me.StatusControl1.StatusIconAlign = VerticalAlignment.Bottom
    End Sub

    ''' <summary>
    ''' Returns True only on a refresh that reports Yes, or on the Skip path. Every other refresh
    ''' outcome leaves a failed status message and returns False, so OnNextClicked sets no target
    ''' page.
    ''' </summary>
    Private Function Next_Action() As Boolean

        If optProcess.Checked = True Then

            Dim resRefreshFile As System.Windows.Forms.DialogResult = Nothing

            ' The start time is taken before the progress form is shown, so the elapsed time
            ' covers the whole refresh.
            Dim dtStart As Date = Date.Now
            Me.StatusControl1.StatusMessage = "Refreshing schema..."
            Me.StatusControl1.StatusIsPass = True
            ' The result is read as follows: Yes is success, Cancel is a user cancel, Retry is a
            ' connect timeout, and any other result is a general failure.
            resRefreshFile = RefreshSchemaProcess.ShowProgressForm(Me.ParentForm, True, False, False)
            If resRefreshFile = DialogResult.Yes Then
                Dim dtEnd As Date = Date.Now
                Dim ts As TimeSpan = dtEnd.Subtract(dtStart)
                Me.StatusControl1.StatusIsPass = True
                ' Minutes are whole minutes of the total and Seconds is the remainder: a run of
                ' 1 hour 2 minutes 5 seconds shows "62 minute(s), 5 seconds".
                Me.StatusControl1.StatusMessage = "Completed - " & Math.Floor(ts.TotalMinutes) & " minute(s), " & ts.Seconds & " seconds"

                Me.StatusControl1.Update()
                ' A schema now exists, so Skip is made available and preselected.
                optSkip.Enabled = True
                optSkip.Checked = True

                clsLocalDataHandling.SetExcludedTablesString()

                Return True
            Else
                If resRefreshFile = DialogResult.Cancel Then
                    Me.StatusControl1.StatusIsPass = False
                    Me.StatusControl1.StatusMessage = "You have canceled refresh database."
                    Return False
                Else
                    If resRefreshFile = DialogResult.Retry Then
                        Me.StatusControl1.StatusIsPass = False
                        Me.StatusControl1.StatusMessage = String.Format("Refresh Schema failed - Connect timeout expired, please goto prenious page to increase the timeout value.")
                        Return False
                    Else
                        Me.StatusControl1.StatusIsPass = False
                        Me.StatusControl1.StatusMessage = String.Format("Refresh Schema failed - probably SQLDMO is not installed or has been crashed on this computer")
                        Return False
                    End If
                End If
            End If

        Else
            ' Skip path: no refresh runs. A schema server is built over the auditor data
            ' connection string and published as the current server.
            Dim oSQLSDMO As New SQLSchemaServer(CYVETO.SQLAuditor.Common.Configuration.CnnStrAccessAuditorData)

            Business.CYVETOGeneral.SQLServerCurr = oSQLSDMO

            Return True
        End If 'If optProcess.Checked = True Then
    End Function

    Private Function Next_Init() As Boolean
        SetOptions()
        Return True
    End Function

    ''' <summary>
    ''' The no-database case uses fixed placeholder names and a fixed "10 seconds" estimate, so it
    ''' always takes the non-empty branch below.
    ''' </summary>
    Private Sub SetOptions()
        Dim servername, dbname, timeToProcess As String
        If CYVETO.SQLAuditor.Common.Configuration.IsNoDatabaseSelected Then
            servername = "SQLAuditorServer"
            dbname = "NoDatabase"
            timeToProcess = "10 seconds"
        Else
            servername = WorkingDatabaseSettings.ServerName
            dbname = WorkingDatabaseSettings.DatabaseName
            ' An empty server name shows the error and returns early, so the options, status and
            ' label keep whatever state they already had.
            If servername = String.Empty Then
                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
                sb.Append("The server name on the supplied connection cannot be determined." & System.Environment.NewLine & System.Environment.NewLine)
                sb.Append("Detail:" & System.Environment.NewLine)
                sb.Append("@@SERVERNAME returned NULL." & System.Environment.NewLine)
                sb.Append("This can occur when adding local servers incorrectly with the sp_addserver stored procedure." & System.Environment.NewLine)
                sb.Append("Please ensure your SQL Server is registered correctly by re-registering it through SQL Server Enterprise Manager.")
                CYVETO.SQLAuditor.Business.SqlAuditorMessageBox.ShowErrorMsg(sb.ToString(), Nothing, False)
                Return
            End If
            ' The returned string also serves as a flag: an empty value means no earlier schema
            ' run was recorded for this server and database.
            timeToProcess = clsLocalDataHandling.SchemaDatabasesTimeGetAverage(servername, dbname)
        End If

        ' set the display options

        Dim strMessage As New System.Text.StringBuilder

        ' For example, a stored average of "2 minutes" gives the label "Schema retrieval will take
        ' approximately 2 minutes" and preselects Skip. An empty value shows the fixed 5 to 10
        ' minute text instead.
        If timeToProcess = String.Empty Then
            optSkip.Enabled = False
            optSkip.Checked = False
            optProcess.Checked = True

            timeToProcess = "Schema retrieval can take 5 to 10 minutes for large databases."

            Me.StatusControl1.Visible = False
            Startup.StartupForm.SetWizardsMenuState(False)

            strMessage.Append("Select 'Refresh' to get the latest information or choose 'Skip' to refresh the schema information later.")
        Else
            Me.StatusControl1.Visible = True
            Me.StatusControl1.State = StatusControlStates.Pass
            Me.StatusControl1.StatusIsPass = True
            Me.StatusControl1.StatusMessage = "The schema has already been loaded, you can skip this step." & System.Environment.NewLine & "If you have made changes to your database, please refresh your schema."

            optSkip.Enabled = True
            optSkip.Checked = True

            timeToProcess = "Schema retrieval will take approximately " & timeToProcess
            Startup.StartupForm.SetWizardsMenuState(True)

            strMessage.Append("Select 'Refresh' to get the latest information or choose 'Skip' to use the schema information that has already been collected.")
        End If

        strMessage.Append(System.Environment.NewLine)
        strMessage.Append(timeToProcess)
        lblInfo.Text = strMessage.ToString()
        optSkip.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses the same pattern this page applies to the optimization page: the caller checks
    ''' SetNextPage before making the page its target. Here it always returns True, even after the
    ''' server-name error.
    ''' </summary>
    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

    ''' <summary>
    ''' Joins the names with "+", e.g. server SRV1 and database Sales give "SRV1+Sales".
    ''' </summary>
    Public Shared Function GetServerDatabaseName() As String
        Return String.Format("{0}+{1}", WorkingDatabaseSettings.ServerName, WorkingDatabaseSettings.DatabaseName)
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        ' The elapsed time is measured from the Next click, so it includes the whole refresh, and
        ' is added to the total kept by the optimization page.
        Dim startProcess As Date = Date.Now
        'Do action
        If Next_Action() = True Then

            ' The target page is set only if the optimization page accepts navigation; otherwise
            ' no target page is set here.
            If CYVETO.SQLAuditor.WindowsUI.Startup.Page05a1DatabaseOptimization.SetNextPage(e) = True Then
                e.TargetPage = CYVETO.SQLAuditor.WindowsUI.Startup.Page05a1DatabaseOptimization
                CYVETO.SQLAuditor.WindowsUI.Startup.Page05a1DatabaseOptimization.AddTimeTaken(Date.Now.Subtract(startProcess))
                CYVETO.SQLAuditor.WindowsUI.Startup.Page05a1DatabaseOptimization.SetTimeTakenCaption()
            End If

        End If
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Back always leads to the data source page, whichever option was chosen.
        e.TargetPage = CYVETO.SQLAuditor.WindowsUI.Startup.Page02DataSource
    End Sub

End Class
