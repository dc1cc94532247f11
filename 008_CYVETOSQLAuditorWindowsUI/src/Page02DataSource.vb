' Lets the user pick the sample database, their own SQL Server database or no database, and set
' the connection and command timeouts, before the wizard moves on to schema processing. Init loads
' the choice, the connection strings and the timeouts from the shared Configuration object, and
' radio-button clicks write the choice back to it. The Build button opens the OLE DB data link
' dialog, and UpdateConnectionString moves a Pooling entry out of Extended Properties in the
' result. On Next, ValidateAndSaveConnectionString checks the connection, fills
' WorkingDatabaseSettings and the CYVETOGeneral globals, and creates the data analysis instance;
' if that fails, a warning balloon is shown. Option Compare Text makes the = and <> string
' comparisons below case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.Utilities

Imports System.Threading

Imports Microsoft.ApplicationBlocks.Data

Imports FuelAdvance.Components.Windows.Wizards


#Region " Custom Namespaces "
Imports CYVETO.Framework.Data
#End Region


Partial Public Class Page02DataSource

    Inherits MainContentWizardPage

    ''' <summary>
    ''' Init copies these into the page's Title and Description.
    ''' </summary>
    Private _title As String = "Choose a Data Source"
    Private _description As String = _
      "Which SQL Server database do you want to analyse? Use the UDL wizard to create a connection string."

#Region " Members "

    ''' <summary>
    ''' Created on the first SetErrorProvider call and shared by every validation message; it is
    ''' cleared on each radio click and at the start of each IsConnectionValid.
    ''' </summary>
    Private connStringErrorProvider As ErrorProvider
    ''' <summary>
    ''' Key used to read, rewrite or remove the Extended Properties entry in UpdateConnectionString.
    ''' </summary>
    Private extentedPropertyName As String = "Extended Properties"
    ''' <summary>
    ''' Created on the first SetBalloon call and reused afterwards; ClearBalloon hides it when the
    ''' page is left.
    ''' </summary>
    Private balloon As ToolTip
#End Region

#Region " Construction "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must run after InitializeComponent because it writes to the designer's controls.
        Init()
    End Sub

#End Region

#Region "Common Routine"

    Private Sub Init()
        Title = _title
        Description = _description

        SetConnectionString()

        txtCnnString.Text = Configuration.ConnectionString

        SetTimeout()

        radSampleDatabase.Checked = Configuration.IsSampleDatabaseSelected
        radMyDatabase.Checked = Configuration.IsMyDatabaseSelected
        radNoDatabase.Checked = Configuration.IsNoDatabaseSelected

        ' Called with Nothing arguments because the handler ignores them; this enables the
        ' controls that match the loaded choice and writes that choice back to Configuration.
        radSampleDatabase_Click(Nothing, Nothing)
    End Sub

    Private Sub SetTimeout()
        txtTimeOut.Text = Configuration.ConnectionTimeout.ToString()
        txtCmdTimeout.Text = Configuration.CommandTimeout.ToString()
    End Sub

    Private Sub SetConnectionString()
        txtSampleCnnString.Text = Configuration.SampleDatabaseConnectionString
    End Sub

    ''' <summary>
    ''' The icon sits bottom-right of the control with 8 pixels of padding, and it blinks only when
    ''' the message differs from the one already shown.
    ''' </summary>
    Private Sub SetErrorProvider(ByVal ctl As Control, ByVal message As String)
        If connStringErrorProvider Is Nothing Then
            connStringErrorProvider = New ErrorProvider()
        End If
        connStringErrorProvider.SetIconAlignment(ctl, ErrorIconAlignment.BottomRight)
        connStringErrorProvider.SetIconPadding(ctl, 8)
        connStringErrorProvider.BlinkStyle = ErrorBlinkStyle.BlinkIfDifferentError
        connStringErrorProvider.SetError(ctl, message)
    End Sub

    Private Sub ClearErrorProvider()
        If Not connStringErrorProvider Is Nothing Then
            connStringErrorProvider.Clear()
        End If
    End Sub

    Private Sub btnBuild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuild.Click

        ' DataLinks is the OLE DB Data Link dialog; the ADODB connection carries the connection
        ' string into it and back out.
        Dim links As New MSDASC.DataLinks
        Dim conn As New ADODB.Connection
        Dim Provider As String = "SQLOLEDB"

        Dim builder As New ConnectionStringBuilder(txtCnnString.Text)

        ' A string without a provider gets SQLOLEDB, so the dialog opens on the SQL Server OLE DB
        ' provider.
        If builder.Provider = String.Empty Then
            builder.Provider = Provider
        End If

        ' Timeout value has changed
        builder.ConnectTimeout = IntegerHelper.Parse(txtTimeOut.Text, 5)

        'This should use txtCnnString.Text or the builder's connection 
        'string to check the connection, otherwise, if the connection string has the construct 
        'Database=, then builder.DatabaseName would be null and the test would fail.
        If Not VerifyConnectionProcess.VerifyConnection(builder.ConnectionString, False, False) = String.Empty Then
            ' A non-empty result from VerifyConnection is an error message; in that case any
            ' existing provider is replaced with SQLOLEDB. The check runs without showing
            ' progress.
            builder.Provider = Provider
        End If

        With conn
            .Mode = ADODB.ConnectModeEnum.adModeReadWrite
            .ConnectionString = builder.ConnectionString
            .ConnectionTimeout = IntegerHelper.Parse(txtTimeOut.Text)
        End With


        ' Set hwnd to avoid parent window loses focus
        links.hWnd = Handle.ToInt32()

        ' PromptEdit returns True only when the user confirms the dialog; only then are the edited
        ' string and timeout copied back to the page.
        If links.PromptEdit(conn) Then
            UpdateConnectionString(conn.ConnectionString)
            txtTimeOut.Text = conn.ConnectionTimeout.ToString()
        End If
    End Sub

    Private Sub ConnectCompletedEvent(ByVal err As ADODB.Error, ByRef status As ADODB.EventStatusEnum, ByVal e As ADODB.ConnectionEvents)


    End Sub

#End Region

#Region "Configure Button for Sample Database"
    Private Sub btnSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfigureSampleDatabase.Click
        Using dlg As New ConfigureSampleDatabaseForm
            ' Processes pending window messages so the page repaints before the modal dialog
            ' opens.
            Application.DoEvents()
            ' Only on OK is the sample text box reloaded from
            ' Configuration.SampleDatabaseConnectionString.
            If dlg.ShowDialog(StartupForm) = DialogResult.OK Then
                SetConnectionString()
            End If
        End Using
    End Sub
#End Region

#Region " Database changed "

    ''' <summary>
    ''' Shared by all three radio buttons. It enables only the text box and button of the chosen
    ''' option, then records the choice in Configuration.
    ''' </summary>
    Private Sub radSampleDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSampleDatabase.Click, radMyDatabase.Click, radNoDatabase.Click

        txtSampleCnnString.Enabled = radSampleDatabase.Checked
        btnConfigureSampleDatabase.Enabled = radSampleDatabase.Checked

        txtCnnString.Enabled = radMyDatabase.Checked
        btnBuild.Enabled = radMyDatabase.Checked

        ClearErrorProvider()

        ' Only the flag of the checked option is set to True here; the other flags are not written
        ' by this method.
        If radSampleDatabase.Checked Then
            Configuration.IsSampleDatabaseSelected = True
        ElseIf radMyDatabase.Checked Then
            Configuration.IsMyDatabaseSelected = True
        Else
            Configuration.IsNoDatabaseSelected = True
        End If

    End Sub

    Private Sub lnkPoolingInfo_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkPoolingInfo.LinkClicked
        ' The link's Tag holds the target passed to Process.Start.
        System.Diagnostics.Process.Start(lnkPoolingInfo.Tag.ToString())
    End Sub

#End Region

#Region " Reset Button "

    Private Sub btnResetDefaultValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Restores the default timeouts in Configuration, then reloads both text boxes from it.
        Configuration.ResetTimeoutDefault()

        SetTimeout()
    End Sub

#End Region

#Region " Update Connection String with pooling=false "
    ''' <summary>
    ''' Example: if Extended Properties holds "Pooling=false;X=1", Pooling=false becomes a top-level
    ''' property and only X=1 stays in Extended Properties. If nothing is left, the Extended
    ''' Properties entry is removed. A Pooling entry with an empty value is left where it is.
    ''' </summary>
    Private Sub UpdateConnectionString(ByVal connString As String)
        ' Receives the connection string and tries to manipulate it, so the user will
        ' not see 'Pooling=false' in the UDL connection string in order to avoid user confusion.

        Dim cs As ConnectionString = New ConnectionString(connString)

        ' Surrounding double quotes are stripped so the value can be split on semicolons.
        Dim extProperties As String = cs.PropertyValue(Me.extentedPropertyName, String.Empty).Trim(""""c)
        If extProperties <> String.Empty Then
            Dim ep As CommonStringDictionary = New CommonStringDictionary(extProperties, ";"c)
            Dim key As String = "Pooling"
            Dim propPooling As String = ep.GetValue(key, String.Empty)
            If propPooling <> String.Empty Then
                cs.PropertySet(key, ep.GetValue(key, String.Empty))
                Dim value As String = ep.GetValue(key)
                ep.Remove(key)  'Remove Pooling.
                If ep.ToString() = "" Then  'Remove Extended Properties.
                    cs.PropertyRemove(Me.extentedPropertyName)
                Else
                    cs.PropertySet(Me.extentedPropertyName, ep.ToString())
                End If
                txtCnnString.Text = cs.ConnectionString + String.Format("{0}={1}", key, value)
                txtCnnString.Focus()
            End If
        End If
        ' Leading and trailing spaces and semicolons are trimmed, and the result is what gets
        ' stored in Configuration.ConnectionString.
        txtCnnString.Text = cs.ConnectionString.Trim(" "c).Trim(";"c)
        Configuration.ConnectionString = txtCnnString.Text
        txtCnnString.Focus()
    End Sub

#End Region

#Region " Validation code "

    ''' <summary>
    ''' Runs on clicks of radMyDatabase and radSampleDatabase, alongside radSampleDatabase_Click. It
    ''' also stores the chosen option's text box string in Configuration.
    ''' </summary>
    Private Sub DatabaseChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radMyDatabase.Click, radMyDatabase.Click, radSampleDatabase.Click
        If radSampleDatabase.Checked Then
            Configuration.IsSampleDatabaseSelected = radSampleDatabase.Checked
            Configuration.SampleDatabaseConnectionString = txtSampleCnnString.Text
        ElseIf radMyDatabase.Checked Then
            Configuration.IsMyDatabaseSelected = radMyDatabase.Checked
            Configuration.ConnectionString = txtCnnString.Text
        Else
            Configuration.IsNoDatabaseSelected = radNoDatabase.Checked
        End If

    End Sub

    ''' <summary>
    ''' Do all the validation here
    ''' </summary>
    Private Function ValidateAndSaveConnectionString() As Boolean

        ' Save the timeout values
        Configuration.CommandTimeout = IntegerHelper.Parse(txtCmdTimeout.Text)
        ' Both timeouts are saved before any check, so they persist even if validation fails.
        Configuration.ConnectionTimeout = IntegerHelper.Parse(txtTimeOut.Text)

        ' Holds the chosen connection string as typed; the no-database branch returns before using
        ' it.
        Dim strCnnStringNatural As String
        If radSampleDatabase.Checked Then
            Configuration.IsSampleDatabaseSelected = radSampleDatabase.Checked

            'Working Schema Settings
            strCnnStringNatural = Configuration.SampleDatabaseConnectionString
        ElseIf radMyDatabase.Checked Then
            Configuration.IsMyDatabaseSelected = radMyDatabase.Checked
            Configuration.ConnectionString = txtCnnString.Text

            'Working Schema Settings
            strCnnStringNatural = txtCnnString.Text
        Else
            ' The no-database path disables the wizards menu, uses the default connection string
            ' and sets up the auditor data server. It returns True without testing any connection.
            StartupForm.SetWizardsMenuState(False)
            Configuration.IsNoDatabaseSelected = True

            'Working Schema Settings
            WorkingDatabaseSettings.CnnString = Configuration.ConnectionStringDefaultValue

            CYVETOGeneral.gstrCnnStrAccessAuditorData = Configuration.CnnStrAccessAuditorData
            If CYVETOGeneral.SQLServerCurr Is Nothing Then
                ' The schema server is created only once and reused on later visits.
                CYVETOGeneral.SQLServerCurr = New SQLSchemaServer(Configuration.CnnStrAccessAuditorData)
            End If
            Return True
        End If

        CYVETOGeneral.gstrCnnStrAccessAuditorData = Configuration.CnnStrAccessAuditorData
        Dim builder As ConnectionStringBuilder = New ConnectionStringBuilder(strCnnStringNatural)
        ' The provider is blanked before the string is verified and stored.
        builder.Provider = String.Empty

        builder.ConnectTimeout = Configuration.ConnectionTimeout

        If IsConnectionValid(builder) Then
            ' The match is case-insensitive under Option Compare Text; the sample database gets
            ' Pooling=False.
            If builder.DatabaseName = Configuration.SAMPLES_DB_NAME Then
                builder.Pooling = False
            End If
            ' A missing data source defaults to "(local)", and the completed string is saved back
            ' to the Configuration entry of the chosen option.
            If builder.DataSource = String.Empty Then
                builder.DataSource = "(local)"
                If radSampleDatabase.Checked Then
                    Configuration.SampleDatabaseConnectionString = builder.ConnectionString
                ElseIf radMyDatabase.Checked Then
                    Configuration.ConnectionString = builder.ConnectionString
                End If
            End If

            ' The working settings get the string before the machine-name substitution below, so
            ' they keep "." or "(local)" as written.
            WorkingDatabaseSettings.CnnString = builder.ConnectionString
            WorkingDatabaseSettings.CommandTimeout = Configuration.CommandTimeout
            WorkingDatabaseSettings.ConnectionTimeout = Configuration.ConnectionTimeout

            'Set the local computer name into the data source
            If builder.DataSource.StartsWith(".") Then
                ' Example: on machine PC1, ".\SQLEXPRESS" becomes "PC1\SQLEXPRESS" and "." becomes
                ' "PC1".
                builder.DataSource = My.Computer.Name + IIf(builder.DataSource.Length > 1, builder.DataSource.Substring(1), String.Empty)
            ElseIf builder.DataSource.ToLower().StartsWith("(local)") Then
                ' ToLower makes the prefix test case-insensitive; Substring(7) skips "(local)", so
                ' "(local)\INST" becomes "PC1\INST".
                builder.DataSource = My.Computer.Name + IIf(builder.DataSource.Length > 7, builder.DataSource.Substring(7), String.Empty)
            End If

            ' The version query uses the machine-name form of the string; IsSQLServer2005 is True
            ' only for the SQLServer2005 value.
            Dim databaseVersion As SqlHelper.SQLServerVersion = clsLocalDataHandling.GetSQLServerVersion(builder.ConnectionString)
            Configuration.IsSQLServer2005 = (databaseVersion = SqlHelper.SQLServerVersion.SQLServer2005)

            If CYVETOGeneral.SQLServerCurr Is Nothing Then
                CYVETOGeneral.SQLServerCurr = New SQLSchemaServer(Configuration.CnnStrAccessAuditorData)
                ' The schema is reset only when the server object has just been created.
                CYVETOGeneral.SQLServerCurr.Databases.ResetSchema()
            End If

            'onsite: 02.05.2007   
            ' if in a remote machine, on a network level, the datasource should follow MachineName\InstanceName,
            ' link server doesnt support (local)
            DataAnalysis.DataAnalysisManager.CreateInstance(builder.DataSource, builder.DatabaseName)

            Return True
        End If

        ' Reached when IsConnectionValid fails; that method has already placed the error icon.
        Return False
    End Function

    ''' <summary>
    ''' Checks run in order: empty string, missing database name, then a live check. The first
    ''' failure puts an error icon on the relevant text box and returns False.
    ''' </summary>
    Private Function IsConnectionValid(ByVal objConnectionString As ConnectionStringBuilder, Optional ByVal showProgress As Boolean = True) As Boolean

        Dim returnValue As Boolean = False

        ClearErrorProvider()

        Dim errMsg As String
        If objConnectionString.ConnectionString = String.Empty Then
            ' The error goes on the sample text box when the sample option is checked, otherwise
            ' on the custom text box.
            SetErrorProvider(CType(IIf(radSampleDatabase.Checked, Me.txtSampleCnnString, Me.txtCnnString), Control), "Connection String is not specified.")
            Return False
        End If

        If objConnectionString.DatabaseName = String.Empty Then
            SetErrorProvider(CType(IIf(radSampleDatabase.Checked, Me.txtSampleCnnString, Me.txtCnnString), Control), "Database is not specified.")
            Return False
        Else
            'Connection String is correct

            errMsg = VerifyConnectionProcess.VerifyConnection(objConnectionString.ConnectionString, showProgress, True)
            returnValue = (errMsg = String.Empty)
            If (errMsg <> String.Empty) Then
                ' This test uses radMyDatabase instead of radSampleDatabase; for the two options
                ' that reach this point, the target box is the same.
                SetErrorProvider(CType(IIf(radMyDatabase.Checked, Me.txtCnnString, Me.txtSampleCnnString), Control), errMsg)
                Return False
            Else
                Return True
            End If
        End If

    End Function

    Private Function VerifyConnectionString(ByVal connString As String) As String
        VerifyConnectionString = VerifyConnectionProcess.VerifyConnection(connString, True, True)
    End Function

#End Region

#Region "Common Routine"

    ''' <summary>
    ''' Showing empty text closes any visible balloon, and setting Active to False stops the
    ''' tooltips until SetBalloon reactivates them.
    ''' </summary>
    Private Sub ClearBalloon()
        If Not balloon Is Nothing Then
            balloon.RemoveAll()
            balloon.Show(String.Empty, ParentForm)
            balloon.Active = False
        End If
    End Sub

    ''' <summary>
    ''' isTooltip True gives a plain tooltip and False a balloon. onlyCheckEmptySampleDBConnString
    ''' True skips the live connection check and only warns about a missing sample string.
    ''' </summary>
    Private Sub SetBalloon(ByVal isTooltip As Boolean, ByVal onlyCheckEmptySampleDBConnString As Boolean)
        If balloon Is Nothing Then
            balloon = New ToolTip
            balloon.ShowAlways = False
            balloon.ToolTipIcon = ToolTipIcon.Warning
            balloon.AutomaticDelay = 100
            balloon.InitialDelay = 0
            balloon.ReshowDelay = 100
            balloon.AutoPopDelay = 5000
            balloon.UseFading = True
            balloon.ToolTipTitle = "Configure sample database"
        End If

        balloon.IsBalloon = Not isTooltip
        balloon.Active = True

        Dim offsetLen As Int32 = 40

        If radSampleDatabase.Checked Then
            If txtSampleCnnString.Text = String.Empty Then
                'Does not have sample cnn string connection
                Dim strMsgTip As String = "Click 'Configure' and create the sample database".PadRight(60, " "c)
                ' The text is padded to 60 characters. It is placed at the horizontal center of
                ' the Configure button, 20 pixels above its vertical center.
                balloon.Show(strMsgTip, ParentForm, CInt(btnConfigureSampleDatabase.Left + btnConfigureSampleDatabase.Width / 2), CInt(btnConfigureSampleDatabase.Top + btnConfigureSampleDatabase.Height / 2 - 20))
                balloon.SetToolTip(btnConfigureSampleDatabase, strMsgTip)
                Exit Sub
            ElseIf Not onlyCheckEmptySampleDBConnString Then
                ' Verifies the sample string without a progress display; a non-empty result is the
                ' error text.
                Dim strCnnStrError As String = VerifyConnectionProcess.VerifyConnection(txtSampleCnnString.Text, False, True)
                If strCnnStrError <> String.Empty Then
                    'Display error dialog
                    strCnnStrError = CYVETO.SQLAuditor.Common.StringHelper.FormattingStringForToolTipText(strCnnStrError, 60, True)
                    ' The error is wrapped at 60 characters and shown offsetLen (40) pixels below
                    ' the button's center, so it sits lower than the empty-string hint.
                    balloon.SetToolTip(btnConfigureSampleDatabase, strCnnStrError)
                    balloon.Show(strCnnStrError, ParentForm, CInt(btnConfigureSampleDatabase.Left + btnConfigureSampleDatabase.Width / 2), CInt(btnConfigureSampleDatabase.Top + btnConfigureSampleDatabase.Height / 2 + offsetLen))
                    Exit Sub
                End If
            End If
        End If

        ' Example: a count of 1 gives "1 rule has timed out...", and 3 gives "3 rules have timed
        ' out...".
        If CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 0 Then
            balloon.SetToolTip(txtTimeOut, String.Format("{0} rule{1} {2} timed out during the latest Rule Processing, it is recommened to increase the timeout value", CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber, IIf(CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 1, "s", String.Empty), IIf(CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 1, "have", "has"), Environment.NewLine))
        Else

        End If
    End Sub
#End Region

#Region " Timeout validation code "

    ''' <summary>
    ''' Accepts only digits and control characters such as Backspace in both timeout boxes; any
    ''' other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub DigitalTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeOut.KeyPress, txtCmdTimeout.KeyPress
        Select Case True
            Case Char.IsControl(e.KeyChar), _
                    e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c
                e.Handled = False

            Case Else ' Prevent input
                e.Handled = True

        End Select

    End Sub

#End Region

#Region " Base members "

    ''' <summary>
    ''' Elapsed time is added to the next page only when validation succeeds and
    ''' Page03ProcessSchema.SetNextPage accepts the move. Every other path falls through to a
    ''' tooltip-style warning that includes the live sample-string check.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        Dim startTime As DateTime = DateTime.Now

        If ValidateAndSaveConnectionString() Then

            If Startup.Page03ProcessSchema.SetNextPage(e) Then
                e.TargetPage = Startup.Page03ProcessSchema

                Startup.Page03ProcessSchema.AddTimeTaken(DateTime.Now.Subtract(startTime))
                Startup.Page03ProcessSchema.SetTimeTakenCaption()
                Exit Sub
            End If

        End If

        'Show warning Balloon
        SetBalloon(True, False)
    End Sub

#Region " Back button clicked "

    ''' <summary>
    ''' On Back button clicked, will go back to Welcome page
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        ' Going back to the Welcome page makes the version label visible again and reports the
        ' time taken.
        MyBase.OnBackClicked(e)

        Dim startTime As DateTime = DateTime.Now

        StartupForm.SetVersionLabelVisible(True)

        e.TargetPage = Startup.Page01Welcome

        StartupForm.SetTimeTakenCaption(DateTime.Now.Subtract(startTime))
    End Sub


#End Region

    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()

        ' On entry only a missing sample connection string is warned about; no connection is
        ' attempted.
        SetBalloon(False, True)
    End Sub

    Protected Overrides Sub Page_Leave(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.Page_Leave(sender, e)
        ' Hides any balloon left over from this page.
        ClearBalloon()
    End Sub

#End Region


End Class
