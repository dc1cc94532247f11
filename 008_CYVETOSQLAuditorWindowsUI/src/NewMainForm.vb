' Builds the application's main wizard window and assembles its whole menu strip in code.
' Construction runs InitializeComponent, then Init, RestructMenuItems, CreateWizardsMenu and
' LoadLinks in that order, and the final menu positions depend on that order. Menu clicks go to
' wizard pages, links loaded from a database query, a modal report or options dialog, mail and web
' launches, and an external unit-test runner. Closing is governed by two flags that the Closing
' handler checks, with CloseForm asking the user. Option Compare Text makes every = and <> string
' comparison in the file case-insensitive.
Option Compare Text
Option Strict On
Option Explicit On

Imports CYVETO.Framework.WindowsUI.Threading
Imports CYVETO.Framework.Data.SqlServer.WindowsUI.xControls
Imports CYVETO.Framework.Data.SqlServer.WindowsUI.DialogForms
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.CYVETOGeneral
Imports CYVETO.Framework.Data.SqlServer.WindowsUI
Imports CYVETO.Framework.Data
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports CYVETO.SQLAuditor.RAD

Public Class NewMainForm
    Inherits WizardForm

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these items even though they are created
    ''' in RestructMenuItems, because assigning a WithEvents field hooks its handlers. Items given
    ''' an EventHandler in their constructor must not also get a Handles clause, or the handler
    ''' would run twice per click.
    ''' </summary>
    Protected WithEvents mFileViewLastReport As ToolStripMenuItem
    Protected WithEvents mTools As ToolStripMenuItem
    Protected WithEvents mToolsOption As ToolStripMenuItem
    Protected WithEvents mHelpOnlineUserGuide As ToolStripMenuItem
    Protected WithEvents mHelpMakeASuggestion As ToolStripMenuItem
    Protected WithEvents mHelpReportABug As ToolStripMenuItem
    Protected WithEvents mHelpAbouteXtremeEmail As ToolStripMenuItem
    Protected WithEvents mWizard As ToolStripMenuItem
    Protected WithEvents mWizardRelationShips As ToolStripMenuItem
    Protected WithEvents mWizardPrimaryKey As ToolStripMenuItem
    Protected WithEvents mWizardClusteredIndex As ToolStripMenuItem
    Protected WithEvents mWizardTimestamp As ToolStripMenuItem
    Protected WithEvents mWizardLastModified As ToolStripMenuItem
    Protected WithEvents mWizardValidateForeignKeyColumns As ToolStripMenuItem
    Protected WithEvents mLink As ToolStripMenuItem
    Protected WithEvents mProcessAll As ToolStripMenuItem
    Protected mReport As ToolStripMenuItem
    Protected WithEvents mReport01 As ToolStripMenuItem
    Protected WithEvents mReport02 As ToolStripMenuItem


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Init()

    End Sub

#Region "New Member variables"
    Private m_hasAddedIcons As Boolean = False
    Private Shared hasAddHandlerForProcessAllRule As Boolean
    ''' <summary>
    ''' Maps each Rules menu caption to its URL. LoadLinks fills it and OpenLink reads it, using the
    ''' clicked item's Text as the key.
    ''' </summary>
    Private databaseLinks As Specialized.NameValueCollection
#End Region

#Region "New Methods Member variables"

    Private Sub Init()
        'Modify applicaiton title
        Me.Text = String.Format("{0} {1}", Application.ProductName, New Version(Application.ProductVersion).ToString(2))
        ' Must run after InitializeComponent, because it reads ImageList1 and menuStrip1.
        RestructMenuItems()

        'Modify Knowledge Base URL
        Me.menuFuncProvider.KnowledgeBaseUrl = "http://www.auditorvendor.example/cyveto/KB/KBResult.aspx?searchOn=Products&searchFor=CYVETO SQL Auditor"

        ' The base form's Cancel button is routed to CancelButton_Click, which has no Handles
        ' clause.
        AddHandler Me.CancelClicked, AddressOf Me.CancelButton_Click

    End Sub

    ''' <summary>
    ''' Fills the empty menuStrip1 with File, Wizards, Rules, Tools, Reports and Help, and wires the
    ''' handlers that have no Handles clause.
    ''' </summary>
    Private Sub RestructMenuItems()
        Dim mFile As New ToolStripMenuItem("&File")
        mFileViewLastReport = New ToolStripMenuItem("&View Last Report", Me.ImageList1.Images(0))
        mProcessAll = New ToolStripMenuItem("&Process All", Me.ImageList1.Images(9), New EventHandler(AddressOf ProcessAllMenuItem_Click))
        mFile.DropDownItems.Add(mFileViewLastReport)
        mFile.DropDownItems.Add(mProcessAll)
        mFile.DropDownItems.Add(New ToolStripSeparator)
        mFile.DropDownItems.Add(New ToolStripMenuItem("E&xit", Me.ImageList1.Images(18), New EventHandler(AddressOf Close_Form)))

        mTools = New ToolStripMenuItem("&Tools")
        mToolsOption = New ToolStripMenuItem("&Options...", Me.ImageList1.Images(8))
        mTools.DropDownItems.Add(mToolsOption)
        mTools.DropDownItems.Add(New ToolStripMenuItem("Run &Unit Tests", Me.ImageList1.Images(23), New EventHandler(AddressOf runUnitTestsMenuItem_Click)))

        mReport = New ToolStripMenuItem("&Reports")
        mReport01 = New ToolStripMenuItem("Rule Usage Report &1", Me.ImageList1.Images(10), New EventHandler(AddressOf GotoReport))
        mReport02 = New ToolStripMenuItem("Rule Usage Report &2", Me.ImageList1.Images(10), New EventHandler(AddressOf GotoReport))
        mReport.DropDownItems.Add(mReport01)
        mReport.DropDownItems.Add(mReport02)

        Dim mHelp As New ToolStripMenuItem("&Help")
        mHelpOnlineUserGuide = New ToolStripMenuItem("Online &User Guide", Me.ImageList1.Images(19), New EventHandler(AddressOf mHelpOnlineUserGuide_Click))
        mHelpMakeASuggestion = New ToolStripMenuItem("Make a &Suggestion", Me.ImageList1.Images(21), New EventHandler(AddressOf mHelpMakeASuggestion_Click))
        mHelpReportABug = New ToolStripMenuItem("Report a &Bug", Me.ImageList1.Images(22), New EventHandler(AddressOf mHelpReportABug_Click))
        mHelpAbouteXtremeEmail = New ToolStripMenuItem("&About", Me.ImageList1.Images(17), New EventHandler(AddressOf aboutMenuItem_Click))
        mHelp.DropDownItems.Add(mHelpOnlineUserGuide)
        mHelp.DropDownItems.Add(New ToolStripMenuItem("&Knowledge Base", Me.ImageList1.Images(20), New EventHandler(AddressOf mHelpKnowledgeBase_Click)))
        mHelp.DropDownItems.Add(mHelpMakeASuggestion)
        mHelp.DropDownItems.Add(mHelpReportABug)
        mHelp.DropDownItems.Add(New ToolStripSeparator)
        mHelp.DropDownItems.Add(mHelpAbouteXtremeEmail)

        ' Leaves the strip as File, Tools, Reports, Help. The two calls below then insert at fixed
        ' indexes, so they must keep this order.
        Me.menuStrip1.Items.AddRange(New ToolStripItem() {mFile, mTools, mReport, mHelp})
        CreateWizardsMenu()
        LoadLinks()
    End Sub

#Region "Create Wizards Menu and Links Menu"

    ''' <summary>
    ''' Shared by both report items, which pass themselves as sender. An unrecognised sender does
    ''' nothing.
    ''' </summary>
    Protected Sub GotoReport(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender Is Me.mReport01 Then
            System.Diagnostics.Process.Start(My.Resources.SQLAuditorMessageResource.RuleUsageReport01URL)
        ElseIf sender Is Me.mReport02 Then
            System.Diagnostics.Process.Start(My.Resources.SQLAuditorMessageResource.RuleUsageReport02URL)
        End If
    End Sub

    ''' <summary>
    ''' Inserting at index 1 places Wizards directly after File. Overridable, so a subclass can
    ''' build a different Wizards menu in the same slot.
    ''' </summary>
    Protected Overridable Sub CreateWizardsMenu()
        mWizard = New ToolStripMenuItem("&Wizards")
        mWizardRelationShips = New ToolStripMenuItem("Relationships", Me.ImageList1.Images(2), New EventHandler(AddressOf OpenWizard))
        mWizardPrimaryKey = New ToolStripMenuItem("Primary Key", Me.ImageList1.Images(3), New EventHandler(AddressOf OpenWizard))
        mWizardClusteredIndex = New ToolStripMenuItem("Clustered Index", Me.ImageList1.Images(4), New EventHandler(AddressOf OpenWizard))
        mWizardTimestamp = New ToolStripMenuItem("Timestamp", Me.ImageList1.Images(5), New EventHandler(AddressOf OpenWizard))
        mWizardLastModified = New ToolStripMenuItem("LastModified Column", Me.ImageList1.Images(6), New EventHandler(AddressOf OpenWizard))
        mWizardValidateForeignKeyColumns = New ToolStripMenuItem("Validate Foreign Key Columns", Me.ImageList1.Images(7), New EventHandler(AddressOf OpenWizard))
        mWizard.DropDownItems.Add(mWizardRelationShips)
        mWizard.DropDownItems.Add(mWizardPrimaryKey)
        mWizard.DropDownItems.Add(mWizardClusteredIndex)
        mWizard.DropDownItems.Add(mWizardTimestamp)
        mWizard.DropDownItems.Add(mWizardLastModified)
        mWizard.DropDownItems.Add(mWizardValidateForeignKeyColumns)
        Me.menuStrip1.Items.Insert(1, mWizard)
    End Sub

    ''' <summary>
    ''' Shows or hides the whole Wizards menu, rather than disabling it, and applies the same flag
    ''' to Process All's Enabled state.
    ''' </summary>
    Public Sub SetWizardsMenuEnabled(ByVal enabled As Boolean)
        Me.mWizard.Visible = enabled
        SetProcessAllRuleMenuEnabled(enabled)
    End Sub

    Public Sub SetProcessAllRuleMenuEnabled(ByVal enabled As Boolean)
        Me.mProcessAll.Enabled = enabled
    End Sub


    ''' <summary>
    ''' Runs the menu query and keeps only rows whose trimmed Category equals "H". Because of Option
    ''' Compare Text, "h" matches too. It then adds one Rules item per distinct MenuName.
    ''' </summary>
    Private Sub LoadLinks()
        databaseLinks = New Specialized.NameValueCollection
        Dim cmpPos As Integer
        Dim theqryMenuLevel2DataSet As CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet
        Dim theqryMenuLevel2Service As CYVETO.SQLAuditor.RAD.BusinessService.qryMenuLevel2Service
        Dim intReturnCode As Integer
        Dim theqryMenuLevel2Row As CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet.qryMenuLevel2Row
        Dim strTmpLinkName As String
        Dim newMenuItem As ToolStripMenuItem

        'Assign connection details for AdminForm if not done before
        If CYVETO.SQLAuditor.RAD.Common.CommonFactory.ConnectionString = String.Empty Then
            CYVETO.SQLAuditor.RAD.Common.CommonFactory.ConnectionString = CYVETO.SQLAuditor.Common.Configuration.CnnStrAccessAuditorData
        End If

        theqryMenuLevel2DataSet = New CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet
        theqryMenuLevel2Service = New CYVETO.SQLAuditor.RAD.BusinessService.qryMenuLevel2Service
        intReturnCode = theqryMenuLevel2Service.GetAll(theqryMenuLevel2DataSet)
        For cmpPos = 0 To theqryMenuLevel2DataSet.qryMenuLevel2.Rows.Count - 1
            theqryMenuLevel2Row = CType(theqryMenuLevel2DataSet.qryMenuLevel2.Rows(cmpPos), CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet.qryMenuLevel2Row)
            ' NameValueCollection keys compare case-insensitively by default, so names differing
            ' only in case also become one entry.
            If theqryMenuLevel2Row.Category.Trim = "H" Then
                ' If a MenuName repeats, NameValueCollection keeps one key and the last URL.
                databaseLinks.Set(theqryMenuLevel2Row.MenuName, theqryMenuLevel2Row.URL)
            End If
        Next
        ' Each item's Text is its lookup key in OpenLink, so changing the caption after creation
        ' would break the link.
        Me.mLink = New ToolStripMenuItem("Rules")
        For Each strTmpLinkName In databaseLinks.Keys
            newMenuItem = New ToolStripMenuItem()
            newMenuItem.Text = strTmpLinkName
            newMenuItem.Image = Me.ImageList1.Images(1)
            AddHandler newMenuItem.Click, AddressOf OpenLink
            Me.mLink.DropDownItems.Add(newMenuItem)
        Next
        ' Index 2 falls after Wizards, which CreateWizardsMenu has already inserted. The result is
        ' File, Wizards, Rules, Tools, Reports, Help.
        Me.menuStrip1.Items.Insert(2, Me.mLink)
    End Sub

#Region "Blank menu items"

    Private Function GetABlankMenuItem() As MenuItem
        Return New MenuItem("-")
    End Function

    Private Function GetABlankToolStripMenuItem() As ToolStripMenuItem
        Return New ToolStripMenuItem
    End Function

#End Region

#Region "Start Wizard to force user do rules"

    ''' <summary>
    ''' The clicked item's caption is the key GetTaskPage uses to pick a page. Renaming a wizard
    ''' item in CreateWizardsMenu therefore changes which page, if any, is found.
    ''' </summary>
    Private Sub OpenWizard(ByVal sender As Object, ByVal e As EventArgs)
        Dim wizAsign As ToolStripMenuItem, tmpWizMainContentWizardPage As MainContentWizardPage

        wizAsign = CType(sender, ToolStripMenuItem)

        tmpWizMainContentWizardPage = Startup.Page04JobSelection.GetTaskPage(wizAsign.Text)

        'Used in wizard but need to remove with unit test
        gWizardFromPageRulesResult = True

        ' The global flag is set before StartWizard so that the started wizard sees it.
        Startup.Page04JobSelection.StartWizard(tmpWizMainContentWizardPage)

    End Sub

    Private Sub OpenLink(ByVal sender As Object, ByVal e As EventArgs)
        Dim linkString As ToolStripMenuItem, tmpLink As String
        linkString = CType(sender, ToolStripMenuItem)
        ' A missing key yields Nothing, and in VB Nothing compares equal to String.Empty, so the
        ' launch below is skipped in that case.
        tmpLink = databaseLinks(linkString.Text)
        If tmpLink <> String.Empty Then
            ' Pending window messages are processed before handing the URL to the shell.
            System.Windows.Forms.Application.DoEvents()
            System.Diagnostics.Process.Start(tmpLink)
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "Overriden form handlers"

#Region "Do Rule result form handlers"

    Private Sub runUnitTestsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RunUnitTest()
    End Sub

#End Region

#End Region

#Region "Menu Items Event Handlers"

    Private Sub aboutMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        CYVETO.SQLAuditor.Common.Registration.ShowRegistrationAbout()
    End Sub

    Private Sub mHelpOnlineUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.auditorvendor.example/cyveto/SQLAuditor/UserGuide.aspx")
    End Sub

    Private Sub mHelpKnowledgeBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenKnowledgeBase()
    End Sub

    Private Sub mHelpMakeASuggestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("mailto:info@auditorvendor.example?subject=SUGGESTION: " & Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2))
    End Sub

    Private Sub mHelpReportABug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(String.Format("mailto:info@auditorvendor.example?subject=BUG: {0}&body=%0D%0A(Note: It would really help if you attached the related script generated by CYVETO SQL Auditor)", _
                                         Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2)))
    End Sub

    ''' <summary>
    ''' Reached through the Handles clause on the WithEvents field. The excluded-tables string is
    ''' prepared before the report opens. The Using block disposes the modal report once it closes.
    ''' </summary>
    Private Sub mFileViewLastReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFileViewLastReport.Click
        If clsLocalDataHandling.IsReportAvailable = True Then
            clsLocalDataHandling.SetExcludedTablesString()
            Using reportForm As New ReportForm
                reportForm.ShowInTaskbar = False
                reportForm.ShowDialog(Me)
            End Using
        Else
            SqlAuditorMessageBox.Show("The current database has not been processed. Please process the Database then generate the 'Database Optimization' report.")
        End If
    End Sub
    Private Event processAllRuleEvent As EventHandler


    ''' <summary>
    ''' Forwards the click, with its original sender and arguments, to the rules-result page's
    ''' processing routine.
    ''' </summary>
    Private Sub ProcessAllMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Startup.Page05a2RulesResult.ProcessScriptsForAllRule(sender, e)
    End Sub

#End Region

#Region "Close and Minimize to system tray functionality"

    ''' <summary>
    ''' confirmWhenClosing decides whether the Closing handler asks the user. cancelCloseNow, when
    ''' set, makes the next close attempt be cancelled once and is then reset.
    ''' </summary>
    Protected confirmWhenClosing As Boolean = True
    Protected cancelCloseNow As Boolean = False

    ''' <summary>
    ''' The startup form closes normally and so still prompts. Any other instance first clears
    ''' confirmWhenClosing, so its Close skips the exit question.
    ''' </summary>
    Protected Overridable Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me Is Startup.StartupForm Then
            Me.Close()
        Else
            Me.cancelCloseNow = False

            If Me.confirmWhenClosing Then
                Me.confirmWhenClosing = False
            End If

            Me.Close()
        End If

    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SmallFooterLogoVisible = False
        Me.Size = New Size(648, 515)
        Load_Init()
    End Sub

    ''' <summary>
    ''' cancelCloseNow takes precedence over the prompt. Otherwise the prompt runs only while
    ''' confirmWhenClosing is True, and a No answer cancels the close.
    ''' </summary>
    Private Sub MainForm_Close(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If cancelCloseNow Then
            e.Cancel = True
            cancelCloseNow = False
        Else
            If confirmWhenClosing Then
                e.Cancel = Not CloseForm()
            End If
        End If
    End Sub

    Private Sub Close_Form(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True on Yes, after playing the close sound and clearing confirmWhenClosing so a
    ''' second Closing event does not ask again. Any other answer returns False, which keeps the
    ''' form open.
    ''' </summary>
    Protected Overridable Function CloseForm() As Boolean
        If SqlAuditorMessageBox.WaringYesNo(String.Format("Do you want to exit {0}?", Application.ProductName)) = DialogResult.Yes Then
            CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationClose)
            cancelCloseNow = False
            If confirmWhenClosing Then
                confirmWhenClosing = False
            End If
            Return True
        Else
            cancelCloseNow = False
            Return cancelCloseNow
        End If
    End Function

#End Region

#Region "Initialize Wizard"
    ''' <summary>
    ''' Starts with every Wizards item disabled, whatever the processing state.
    ''' </summary>
    Protected Overridable Sub Load_Init()
        Me.SetWizardsMenuState(False)
    End Sub

    Public ReadOnly Property CanResizable() As Boolean
        Get
            ' True only for the two sizable border styles. Fixed, none and fixed tool-window
            ' styles give False.
            Return Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Or Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        End Get
    End Property

    Public ReadOnly Property TheStatusBar() As System.Windows.Forms.StatusBar
        Get
            Return Me.ctlStatusBar
        End Get
    End Property

    Public Shadows Sub SetVersionLabelVisible(ByVal visible As Boolean)
        Me.versionStatusCtrl.Visible = visible
    End Sub


    Public Sub SetCurrentWizardPage(ByRef page As FuelAdvance.Components.Windows.Wizards.WizardPage)
        Me.WizardHost.ActivePage = page
    End Sub

    ''' <summary>
    ''' Passed unchanged as the Alarm event's argument, and it is Nothing until something assigns
    ''' it.
    ''' </summary>
    Friend pageArgs As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs
    Public Event Alarm As ExecuteEventHandler

    Private Sub Execute_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Alarm(pageArgs)
    End Sub

    ''' <summary>
    ''' Every item in the Wizards drop-down must be a ToolStripMenuItem. A separator would make the
    ''' loop's implicit cast throw InvalidCastException.
    ''' </summary>
    Public Sub SetWizardsMenuState(ByVal enabled As Boolean)
        Dim isProcessed As Boolean = CYVETOGeneral.RuleCollection.HasBeenProcessed
        Dim oMenu As ToolStripMenuItem
        For Each oMenu In Me.mWizard.DropDownItems
            ' Items are enabled only when both the argument and HasBeenProcessed are True.
            oMenu.Enabled = enabled And isProcessed
        Next
    End Sub

    Public Sub SetSizingGrip(ByVal visible As Boolean)
        Me.ctlStatusBar.SizingGrip = visible
    End Sub

#End Region

    Friend Shared IsRunUnitTest As Boolean = False
    ''' <summary>
    ''' Runs a chain of checks before launching the external test runner: the sample database must
    ''' be the selected source, the working database must be the sample and have schema timing data,
    ''' the connection must verify, and the user must agree when the schema was not refreshed.
    ''' </summary>
    Friend Shared Sub RunUnitTest()

        Dim mSQLStatus As String

        If Not CYVETO.SQLAuditor.Common.Configuration.IsSampleDatabaseSelected Then
            ' cannot run test for not using Sample Database
            Dim msg As String = String.Format("You can only run unit tests on the sample [{0}] database.{1}" & _
                "Detail: Please go back to 'Choose a Data Source' screen, select 'Sample Database' as your data source' and try again.", SAMPLES_DB_NAME, Environment.NewLine)
            SqlAuditorMessageBox.ShowError(msg)
            Exit Sub
        End If

        Dim lastrefresh As String = String.Empty


        ' Any exception while reading settings or schema timing leaves lastrefresh empty, which
        ' the check below reports as a missing schema.
        Try
            Dim servername As String = WorkingDatabaseSettings.ServerName
            Dim dbname As String = WorkingDatabaseSettings.DatabaseName

            ' ToLower together with Option Compare Text makes the name match case-insensitive, so
            ' sample and SAMPLE both pass.
            If dbname.ToLower <> CYVETO.SQLAuditor.Common.Configuration.SAMPLES_DB_NAME.ToLower Then
                SqlAuditorMessageBox.ShowError("Cannot run unit without database schema. Please process your database to load schema first. ")
                Return
            Else
                lastrefresh = clsLocalDataHandling.SchemaDatabasesTimeGetAverage(servername, dbname)
            End If
        Catch
            lastrefresh = String.Empty
        End Try


        ' VB's Or evaluates both operands. Either an empty connection string or a missing refresh
        ' time stops the run.
        If WorkingDatabaseSettings.CnnString = "" Or lastrefresh = String.Empty Then
            SqlAuditorMessageBox.ShowError("Cannot run unit without database schema. Please process your database to load schema first. ")
            Return
        End If

        ' An empty status string means the connection verified. Any other text is the failure
        ' detail shown to the user.
        mSQLStatus = VerifyConnectionProcess.VerifyConnection(WorkingDatabaseSettings.CnnString, False, True)
        If mSQLStatus <> String.Empty Then
            Dim msg As String = String.Format("Cannot run Unit Test because connect to the sample database failed. {0}{0}Details: {1}", Environment.NewLine, mSQLStatus)

            SqlAuditorMessageBox.ShowError(msg)
            Exit Sub
        End If

        If Not CYVETO.SQLAuditor.Common.Configuration.HasRefreshSchemaForSampleDatabase Then
            Dim promptMsg As String = _
              String.Format("Warning: Running all the tests should be against the fresh sample data.{0}{0}", Environment.NewLine) + _
              String.Format("You need to refresh the schema, otherwise some unit tests will be skipped (and will show in yellow).{0}{0}", Environment.NewLine) + _
              String.Format("Do you want continue to launch the unit tests anyway?")
            ' Only an explicit No stops the run. Any other answer continues.
            If SqlAuditorMessageBox.WaringYesNo(promptMsg) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        Dim argumentsBuilder As New System.Text.StringBuilder
        Dim strArguments As String

        Dim appname As String = System.IO.Path.GetFileName(Application.ExecutablePath)
        Dim slash1 As String = ""
        Dim slash2 As String = ""
        ' The runner is expected in an NUnit folder under the application base directory, which
        ' normally ends with a path separator.
        Dim nunitStartTarget As String = AppDomain.CurrentDomain.BaseDirectory & slash2 & "NUnit\" & "nunit-gui.exe"
        ' The argument is the quoted path of the executable's file name plus ".nunit". For App.exe
        ' in C:\App\ it is "C:\App\App.exe.nunit", quoted so that spaces in the path survive.
        strArguments = """" & AppDomain.CurrentDomain.BaseDirectory & slash1 & appname & ".nunit"""
        Try
            ' IsRunUnitTest is True only while Process.Start runs, because Finally resets it as
            ' soon as the launch returns or fails.
            IsRunUnitTest = True

            System.Diagnostics.Process.Start(nunitStartTarget, strArguments)
        Catch
            ' A failed launch shows the exact runner path and arguments that were tried.
            SqlAuditorMessageBox.ShowError("Can not run Unit Tests." & Environment.NewLine & nunitStartTarget + " " + strArguments)
        Finally
            IsRunUnitTest = False
        End Try
    End Sub

    Friend Shared Sub OpenKnowledgeBase()
        System.Diagnostics.Process.Start("http://www.auditorvendor.example/cyveto/KB/KBResult.aspx?searchOn=Products&searchFor=CYVETO%20SQL%20Auditor")
    End Sub

    ''' <summary>
    ''' Opens the options form modally and disposes it when the dialog closes.
    ''' </summary>
    Private Sub mToolsOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mToolsOption.Click
        Using optionForm As New NewOptionsForm
            Application.DoEvents()
            optionForm.ShowDialog(Me)
        End Using
    End Sub

End Class
