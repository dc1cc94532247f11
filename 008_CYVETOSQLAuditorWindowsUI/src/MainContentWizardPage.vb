' Supplies shared behaviour for wizard pages hosted in NewMainForm. On creation it sets the logo
' and hooks PageLeaving to an overridable Page_Leave. On load it sets the Cancel caption and focus
' from overridable properties, and on entry it rebuilds the status bar and window title from the
' current configuration. The host form comes from SetWizardForm, or from Startup.StartupForm until
' that is called, and button enablement is suspended and restored in pairs through state that all
' pages share. Under Option Compare Text, the string equality tests below ignore case.
Option Compare Text

Imports System.Runtime.InteropServices
Imports CYVETO.Framework.Utilities
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports System.ComponentModel
Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Common


Partial Public Class MainContentWizardPage

#Region "Draw the Dividing Line"
    ''' <summary>
    ''' Only in the designer, a red guide line is drawn 123 pixels from the top across the full
    ''' width; at run time nothing extra is painted.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If Me.DesignMode Then
            Using myPen As New Pen(System.Drawing.Color.Red)
                e.Graphics.DrawLine(myPen, 0, 123, Me.Width, 123)
            End Using
        End If
    End Sub
#End Region

    Protected Sub MyResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The OnResizing hook runs only once the page sits on a parent form and ResizeRedraw is
        ' set; the cast throws if that parent is not a NewMainForm.
        If Not Me.ParentForm Is Nothing Then
            Dim dform As NewMainForm
            dform = CType(Me.ParentForm, NewMainForm)
            If Me.ResizeRedraw Then
                Me.OnResizing()
            End If
        End If
    End Sub

    Protected Overridable Sub OnResizing()
    End Sub

    ''' <summary>
    ''' By default the wizard may move on; pages override this and return False to stay.
    ''' </summary>
    Public Overridable Function SetNextPage(ByVal e As WizardButtonClickedEventArgs) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' These are Shared, so one saved set of button states serves every page; each
    ''' DisableOriginalButtons call must be matched by RecoverOriginalButtons before the next, or
    ''' the saved values become False.
    ''' </summary>
    Private Shared m_cancelEnabled As Boolean
    Private Shared m_backEnabled As Boolean
    Private Shared m_nextEnabled As Boolean

    Public Overridable Sub DisableOriginalButtons()
        m_cancelEnabled = Me.CancelButtonState.Enabled
        m_backEnabled = Me.BackButtonState.Enabled
        m_nextEnabled = Me.NextButtonState.Enabled

        Me.CancelButtonState.Enabled = False
        Me.BackButtonState.Enabled = False
        Me.NextButtonState.Enabled = False
    End Sub

    Public Overridable Sub RecoverOriginalButtons()
        Me.CancelButtonState.Enabled = m_cancelEnabled
        Me.BackButtonState.Enabled = m_backEnabled
        Me.NextButtonState.Enabled = m_nextEnabled
    End Sub

    Private Sub init()
        'Change Main Logo
        Me.ApplicationLogo = My.Resources.SQLAuditorMessageResource.CYVETOSmallLogo
        ' Routes the base PageLeaving event to the overridable Page_Leave, so subclasses respond
        ' to leaving by overriding it.
        AddHandler Me.PageLeaving, AddressOf Me.Page_Leave
    End Sub
    Protected Overridable ReadOnly Property CancalButtonText() As String
        Get
            Return "Close"
        End Get
    End Property
    Protected Overridable ReadOnly Property CurrentActiveControl() As Control
        Get
            Return Nothing
        End Get
    End Property
    Protected Overrides ReadOnly Property WizardForm() As WizardForm
        Get
            ' Falls back to the application startup form until SetWizardForm supplies a host.
            If m_wizardForm Is Nothing Then
                Return Startup.StartupForm
            Else
                Return m_wizardForm
            End If
        End Get
    End Property
    Public Sub SetWizardForm(ByVal wizard As WizardForm)
        m_wizardForm = wizard
    End Sub

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption comes from the overridable CancalButtonText, which is Close unless a page
        ' overrides it; a control returned by CurrentActiveControl then receives focus.
        Me.CancelButtonState.Text = CancalButtonText()
        If Not Me.CurrentActiveControl Is Nothing Then
            Me.CurrentActiveControl.Select()
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        init()
    End Sub
    Protected m_wizardForm As WizardForm

#Region "EventHandler"
    Protected Overrides Sub Page_Enter()
        Dim newWizard As NewMainForm = CType(WizardForm, NewMainForm)

        ' And does not short-circuit, so IsNoDatabaseSelected is evaluated even on the welcome and
        ' data source pages, but the mode message appears only on the other pages.
        If Not Me Is Startup.Page01Welcome And Not Me Is Startup.Page02DataSource And CYVETO.SQLAuditor.Common.Configuration.IsNoDatabaseSelected() Then
            Dim statusMessage As String = "Browse application only in No Database Mode    "

            ' Create status panel.
            newWizard.TheStatusBar.ShowPanels = True

            'That means the Status is not show completely. it needs display the tips to tell the user the session information. Cause it is a bug, so do it here. 
            Dim i As Integer = 0
            ' Panels are counted and added until two exist: one existing panel gets one more, none
            ' gets two; the layout of panels 0 and 1 is set only when panels were added.
            For Each sbp As StatusBarPanel In newWizard.TheStatusBar.Panels
                i = i + 1
            Next

            If i < 2 Then
                For index As Integer = 1 To 2 - i
                    newWizard.TheStatusBar.Panels.Add(New StatusBarPanel)
                Next index

                newWizard.TheStatusBar.Panels(0).Alignment = HorizontalAlignment.Left
                newWizard.TheStatusBar.Panels(0).AutoSize = StatusBarPanelAutoSize.Spring
                newWizard.TheStatusBar.Panels(1).Alignment = HorizontalAlignment.Center
                newWizard.TheStatusBar.Panels(1).AutoSize = StatusBarPanelAutoSize.Contents
            End If
            ' Panel 0 copies the bar's own text, because the bar shows its panels instead of its
            ' Text while ShowPanels is on.
            newWizard.TheStatusBar.Panels(0).Text = newWizard.TheStatusBar.Text
            newWizard.TheStatusBar.Panels(1).Text = statusMessage
        Else
            newWizard.TheStatusBar.ShowPanels = False
        End If

        newWizard.TheStatusBar.SizingGrip = Me.Resizable

        If Configuration.CurrentConnectionString = String.Empty Then
            newWizard.Text = String.Format("{0} {1}", Application.ProductName, New Version(Application.ProductVersion).ToString(2))
        Else
            Dim connBuilder As ConnectionStringBuilder
            Dim targetDbServer As String

            connBuilder = New ConnectionStringBuilder(Configuration.CurrentConnectionString)

            targetDbServer = connBuilder.DataSource
            ' A data source of "." means the local server; database Sales on "." gives a title
            ' starting "Sales on (Local) - ".
            If targetDbServer = "." Then
                targetDbServer = "(Local)"
            End If
            newWizard.Text = String.Format("{0} on {1} - {2} {3}", connBuilder.DatabaseName, targetDbServer, Application.ProductName, New Version(Application.ProductVersion).ToString(2))

        End If
    End Sub

    Protected Overridable Sub Page_Leave(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        ' Next and Back both play the same OKNextButtonClicked sound.
        CYVETO.SQLAuditor.Business.CYVETOSound.playSound(CYVETOGeneral.SoundType.OKNextButtonClicked)
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        CYVETO.SQLAuditor.Business.CYVETOSound.playSound(CYVETOGeneral.SoundType.OKNextButtonClicked)
    End Sub
#End Region

End Class
