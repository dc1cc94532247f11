' A form kept out of the taskbar that offers a Copy button and a Query Analyzer button and passes
' their clicks on to subscribers as CopyScriptEvent and QueryAnalyzerScriptEvent. The constructor
' turns off confirmWhenClosing and the wizards menu and hides both buttons. Load_Init then hides
' the version label and fixes the size.
Option Compare Text

Imports CYVETO.Framework.WindowsUI

Public Class TaskForm

    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

    ''' <summary>
    ''' This runs after InitializeComponent, so btnCopy and btnQueryAnalyzer already exist when
    ''' SetAdditionalButtonVisible uses them.
    ''' </summary>
    Private Sub Init()
        Me.ShowInTaskbar = False

        Me.confirmWhenClosing = False

        Me.SetWizardsMenuEnabled(False)
        Me.SetAdditionalButtonVisible(False)

    End Sub

    Protected Overrides Sub Load_Init()
        MyBase.Load_Init()
        Me.SetVersionLabelVisible(False)
        ' This is set after the base Load_Init, so it replaces any size set there.
        Me.Size = New System.Drawing.Size(648, 539)

    End Sub

#Region " Public Method and Property "
    ''' <summary>
    ''' Only the Copy button follows the argument. The Query Analyzer button is hidden whichever
    ''' value is passed.
    ''' </summary>
    Public Sub SetAdditionalButtonVisible(ByVal visible As Boolean)
        Me.btnCopy.Visible = visible
        'ILO-193
        'the query analyzer button should not be visible in the main window.
        Me.btnQueryAnalyzer.Visible = False
    End Sub

    Public Sub ResetAddtionalButton()
        Me.btnCopy.Text = "&Copy"
        Me.btnQueryAnalyzer.Text = "&Query Analyzer..."
        Me.btnQueryAnalyzer.Width = 120
        Me.SetAdditionalButtonVisible(False)
    End Sub

    Public Event CopyScriptEvent As TaskEventHandler
    Public Event QueryAnalyzerScriptEvent As TaskEventHandler

#End Region

#Region " Event Handler "

    Private Sub Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        RaiseEvent CopyScriptEvent()
    End Sub

    Private Sub QueryAnalyzer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQueryAnalyzer.Click
        RaiseEvent QueryAnalyzerScriptEvent()
    End Sub

#End Region

End Class
