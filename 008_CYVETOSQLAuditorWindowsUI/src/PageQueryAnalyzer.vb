' Shows a generated SQL script on a wizard page and lets the user copy it to the clipboard or open
' it in the external query tool. SetQueryAnalysisNextPage brings the page in: it records the page
' that was active, switches to this page, picks the title variant and loads the script text. Back
' returns to that recorded page and Next goes to the finishing page. The copy and run handlers are
' wired to task form events in Init. RunScript writes the script to a temp file and builds the
' tool's command line from the working connection string. Option Compare Text makes the plain
' string comparisons here case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.WindowsUI.WizardForms

Public Class PageQueryAnalyzer
    Inherits ContentWizardPage

#Region "Variable Declarations"

    ''' <summary>
    ''' SetTitle uses this title and description pair when isScript is True.
    ''' </summary>
    Private _title As String = "Script"
    Private _description As String = "The next step is to run this script." + _
        Environment.NewLine + "Click [Copy] to copy this script to the clipboard."


    ''' <summary>
    ''' SetTitle uses this pair when isScript is False, for scripts that only show related
    ''' information.
    ''' </summary>
    Private _titleForInformation As String = "Information"
    Private _descriptionForInformation As String = "The next step is to run this script to show related information." + _
        Environment.NewLine + "Click [Copy] to copy this script to the clipboard."

    ''' <summary>
    ''' Holds the page that was active before SetQueryAnalysisNextPage switched here. OnBackClicked
    ''' targets it, and Page_Enter disables Back while it is Nothing.
    ''' </summary>
    Friend LastPage As FuelAdvance.Components.Windows.Wizards.WizardPage
    ''' <summary>
    ''' Holds the isConfirmReloadSchema flag passed in by the caller of SetQueryAnalysisNextPage.
    ''' </summary>
    Friend ConfirmReloadSchema As Boolean

#End Region

#Region "Constructor "

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

#End Region

#Region "Method"

    Private Sub Init()

        SetTitle(True)

        CancelButtonState.Text = "Close"

        ' The handlers are attached once per instance, from the constructor, so the task form's
        ' Copy and Run events reach this page's RunScript and CopyScript.
        AddHandler Startup.TaskForm.CopyScriptEvent, AddressOf CopyScript
        AddHandler Startup.TaskForm.QueryAnalyzerScriptEvent, AddressOf RunScript
    End Sub

    ''' <summary>
    ''' Always returns True, so SetQueryAnalysisNextPage always takes its navigation branch.
    ''' </summary>
    Private Function Next_Init() As Boolean
        Return True
    End Function

    Private Sub SetTitle(ByVal isScript As Boolean)
        If isScript Then
            Me.Title = _title
            Me.Description = _description
        Else
            Me.Title = _titleForInformation
            Me.Description = _descriptionForInformation
        End If
    End Sub

    ''' <summary>
    ''' Falls back to the shared Startup.TaskForm when no wizard form has been assigned.
    ''' </summary>
    Protected Overrides ReadOnly Property WizardForm() As WizardForms.WizardForm
        Get
            If m_wizardForm Is Nothing Then
                Return Startup.TaskForm
            Else
                Return m_wizardForm
            End If
        End Get
    End Property

    Public Function SetQueryAnalysisNextPage(ByRef e As FuelAdvance.Components.Windows.Wizards.WizardHostControl, _
                                             ByVal scriptText As String, ByVal isScript As Boolean, _
                                             ByVal isConfirmReloadSchema As Boolean) As Boolean

        If Next_Init() = True Then
            ' The current page must be captured before ActivePage is replaced; otherwise LastPage
            ' would hold this page and Back would go nowhere.
            LastPage = e.ActivePage
            e.ActivePage = Me
            SetTitle(isScript)
            txtScript.Text = scriptText
            ConfirmReloadSchema = isConfirmReloadSchema
            ' Assumes the parent form is a TaskForm. It turns the wizards menu off while the
            ' script is shown.
            CType(Me.ParentForm, TaskForm).SetWizardsMenuState(False)
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "Overrides Method"

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        ' Hides the extra button that Page_Enter showed, so it does not carry over to the next
        ' page.
        Startup.TaskForm.SetAdditionalButtonVisible(False)
        e.TargetPage = Startup.PageQueryFinishing
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        Startup.TaskForm.SetAdditionalButtonVisible(False)
        e.TargetPage = LastPage
    End Sub

    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()
        Startup.TaskForm.SetAdditionalButtonVisible(True)
        Me.BackButtonState.Enabled = Not (LastPage Is Nothing)
    End Sub

    Public Sub SetLastPage(ByRef page As FuelAdvance.Components.Windows.Wizards.WizardPage)
        LastPage = page
    End Sub

#End Region

#Region "Interface Event"

    Private Sub CopyScript()
        Try
            ' Passing True keeps the text on the clipboard after the application exits.
            System.Windows.Forms.Clipboard.SetDataObject(Me.txtScript.Text, True)
            SqlAuditorMessageBox.Show("The Script was copied to the Clipboard.")

        Catch ex As Exception
            SqlAuditorMessageBox.ShowError("Copy script to clipboard error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes and escapes inner quotes with a backslash; backslashes
    ''' before a quote or at the end are doubled. Nothing becomes an empty pair. For example,
    ''' ab"c becomes "ab\"c" and pa\ becomes "pa\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        If value Is Nothing Then value = String.Empty
        ' Doubles any backslashes in front of a quote and then escapes the quote. For example,
        ' a\"b becomes a\\\"b.
        Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(value, "(\\*)""", "$1$1\""")
        ' Doubles trailing backslashes so they cannot escape the closing quote that is added next.
        escaped = System.Text.RegularExpressions.Regex.Replace(escaped, "(\\+)$", "$1$1")
        Return """" & escaped & """"
    End Function

    Private Sub RunScript()

        If Configuration.IsNoDatabaseSelected Then
            SqlAuditorMessageBox.ShowError("You cannot run the sricpt in No Database mode which is for browsing application only.")
            Exit Sub
        End If

        Dim cnnStringArguments As Text.StringBuilder = New Text.StringBuilder


        ' If TEMP is unset, this returns Nothing, which still equals String.Empty under VB string
        ' comparison, so the startup folder is used.
        Dim tmpFileName As String = Environment.GetEnvironmentVariable("TEMP")
        Dim isNT As String, Server As String, UserName As String, Password As String, DatabaseName As String

        Dim cnnString As CYVETO.Framework.Data.ConnectionString = New CYVETO.Framework.Data.ConnectionString(WorkingDatabaseSettings.CnnString)
        isNT = cnnString.PropertyValue("Integrated Security", String.Empty)
        UserName = cnnString.PropertyValue("User ID", String.Empty)
        Password = cnnString.PropertyValue("Password", String.Empty)
        Server = cnnString.PropertyValue("Data Source", String.Empty)
        DatabaseName = cnnString.PropertyValue("Initial Catalog", String.Empty)

        If tmpFileName = String.Empty Then
            tmpFileName = System.Windows.Forms.Application.StartupPath
        End If
        ' The name is fixed, so each run replaces the previous file; it is deleted first and then
        ' rewritten.
        tmpFileName += "\NorreTorScript.sql"

        If System.IO.File.Exists(tmpFileName) = True Then
            System.IO.File.Delete(tmpFileName)
        End If
        ' WriteLine adds a line break after the script, and Close flushes the file before the tool
        ' reads it.
        Dim w As New System.IO.StreamWriter(tmpFileName)
        w.WriteLine(Me.txtScript.Text)
        w.Close()

        ' With server srv, database db and integrated security on a 2005 server, the arguments
        ' become -S "srv" -d "db" -E followed by the quoted script path.
        cnnStringArguments.Append("-S ")
        cnnStringArguments.Append(QuoteArgument(Server))
        cnnStringArguments.Append(" -d ")
        cnnStringArguments.Append(QuoteArgument(DatabaseName))
        cnnStringArguments.Append(" ")

        ' This comparison is case-insensitive. SSPI, True or Yes selects -E; any other value sends the
        ' user name and password.
        If isNT.ToUpper = "SSPI" OrElse isNT.ToUpper = "TRUE" OrElse isNT.ToUpper = "YES" Then
            cnnStringArguments.Append("-E")
        Else
            cnnStringArguments.Append("-U ")
            cnnStringArguments.Append(QuoteArgument(UserName))
            cnnStringArguments.Append(" -P ")
            cnnStringArguments.Append(QuoteArgument(Password))
        End If

        ' The -f switch is added for every server version except SQLServer2005.
        If clsLocalDataHandling.GetSQLServerVersion(WorkingDatabaseSettings.CnnString) <> Global.Microsoft.ApplicationBlocks.Data.SqlHelper.SQLServerVersion.SQLServer2005 Then
            cnnStringArguments.Append(" -f")
        End If

        cnnStringArguments.Append(" ")
        cnnStringArguments.Append(QuoteArgument(tmpFileName))

        Try
            Dim ISQLFileName As String = clsLocalDataHandling.ISQLFileName

            Dim processInfo As New System.Diagnostics.ProcessStartInfo

            processInfo.Arguments = cnnStringArguments.ToString

            processInfo.FileName = ISQLFileName
            ' With UseShellExecute False, FileName is started directly as an executable, so a bad
            ' path raises Win32Exception.
            processInfo.UseShellExecute = False

            'Execute the new query processes using the connection strings data.
            System.Diagnostics.Process.Start(processInfo)

        Catch ex As System.ComponentModel.Win32Exception
            'We catch this to avoid an unhandled exception from throwing if ISQL cannot be found.
            MsgBox("Query Analyzer could not be found. Please set the location of Query Analyzer in the Tools>Options", MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub txtScript_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScript.KeyDown
        Dim intCtrl As Integer

        ' Ctrl+A selects the whole script so it can be copied by hand.
        If e.Control AndAlso e.KeyCode = Keys.A Then
            intCtrl = 1
        Else
            intCtrl = 0
        End If

        If intCtrl Then txtScript.SelectAll()
    End Sub

#End Region


End Class
