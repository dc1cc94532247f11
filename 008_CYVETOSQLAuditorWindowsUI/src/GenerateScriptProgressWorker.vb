' Builds one SQL script from a list of audit rules while a modal progress form reports progress.
' Start creates the worker, gives it the rules and a ProgressForm, and blocks on ShowDialog. Run,
' the IProgressWorker entry point, appends script text for qualifying rules to the shared
' ScriptBuilder and checks m_isCanceled, which Cancel sets. Start reads the builder and the flag
' once the dialog closes, so Rules and ProgressForm must be set before Run or Cancel.
Imports CYVETO.Framework.WindowsUI.Threading

Public Class GenerateScriptProgressWorker : Implements IProgressWorker
  Friend Rules As System.Collections.ArrayList
  Friend ScriptBuilder As System.Text.StringBuilder
  Private ProgressForm As ProgressForm
  Private m_isCanceled As Boolean
  ''' <summary>
  ''' Fixed at 20; this is the progress position Cancel reports.
  ''' </summary>
  Private m_startPosition As Integer

  Public Sub New()
    ScriptBuilder = New System.Text.StringBuilder
    m_isCanceled = False
    m_startPosition = 20
  End Sub

  Public ReadOnly Property IsCancelled() As Boolean
    Get
      Return m_isCanceled
    End Get
  End Property

  ''' <summary>
  ''' Run checks the flag only before each rule, so a rule already being scripted finishes. The
  ''' button is disabled to stop repeated cancel requests.
  ''' </summary>
  Public Sub Cancel() Implements IProgressWorker.Cancel
    m_isCanceled = True
    If Not ProgressForm Is Nothing Then
      CType(ProgressForm.CancelButton, Windows.Forms.Button).Enabled = False
      ChangeProgress("Processing is cancelling...", m_startPosition)
    End If
  End Sub

  Public ReadOnly Property Description() As String Implements IProgressWorker.Description
    Get
      Return "Generating scripts..."
    End Get
  End Property

  Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

  Public Sub Reset() Implements IProgressWorker.Reset
  End Sub

  Public Function Run() As Boolean Implements IProgressWorker.Run
    Dim count As Integer = 0
    Dim rule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase

    For Each rule In Rules
      If IsCancelled Then
        Exit For
      End If

      ' This counts every rule, scripted or not, so the percentage tracks position in the whole
      ' list: the 2nd of 3 rules gives Math.Round(66.67) = 67.
      count += 1
      If rule.GeneratedResultType = Common.EGeneratedRuleResult.Script AndAlso rule.Status = Common.ERuleStatus.RedCross Then
        ChangeProgress(String.Format("{0}% completed - Generating script for [{1}]...", Math.Round(count * 100 / Rules.Count, 0), rule.RuleTitle), CInt(Math.Round((count * 100) / Rules.Count, 0)))

        ' The rule ID is padded to two digits, so 7 becomes "07". The header gets 30 dashes and
        ' the footer 32.
        ScriptBuilder.AppendLine(String.Format("Print 'Begin of rule {0} {1}'", rule.RuleIntID.ToString.PadLeft(2, "0"c), "-".PadLeft(30, "-"c)))
        ScriptBuilder.Append(rule.ScriptGenerate())
        ScriptBuilder.AppendLine(String.Format("Print 'End of rule {0} {1}'", rule.RuleIntID.ToString.PadLeft(2, "0"c), "-".PadLeft(32, "-"c)))
      End If
    Next
    Return Not IsCancelled
  End Function

  Private Sub ChangeProgress(ByVal title As String, ByVal position As Integer)
    ' Positions above 100 are clamped to 100.
    RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(title, CInt(IIf(position > 100, 100, position))))
  End Sub

  Public Shared Function Start(ByVal ruleArray As System.Collections.ArrayList, ByRef isCancelled As Boolean) As String
    Dim worker As New GenerateScriptProgressWorker
    worker.Rules = ruleArray
    Dim progressForm As New ProgressForm(worker, True, True)
    progressForm.ShowTimeTaken = True
    progressForm.CancelEnabled = True
    progressForm.ShowInTaskbar = False
    progressForm.ConfirmOnCancel = True
    worker.ProgressForm = progressForm
    worker.ProgressForm.ShowDialog()

    ' After a cancel, the text built so far is still returned, and the ByRef flag tells the
    ' caller.
    isCancelled = worker.IsCancelled
    Return worker.ScriptBuilder.ToString
  End Function

End Class
