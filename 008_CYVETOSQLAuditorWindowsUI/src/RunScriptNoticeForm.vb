Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules

Partial Public Class RunScriptNoticeForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Private m_ruleNumber As Integer = 0
    Private m_rules As ArrayList = Nothing

    Public Sub New()
        InitializeComponent()
        ' Only the designer columns show, bound through DataPropertyName.
        dgvSkippedRules.AutoGenerateColumns = False
        Me.Text = String.Format("Process All (rules with scripts) - {0} {1}", _
                    Application.ProductName, New Version(Application.ProductVersion).ToString(2))
    End Sub

    Public Property Title() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
        End Set
    End Property

    Public Property GenericRuleNumber() As Integer
        Get
            Return m_ruleNumber
        End Get
        Set(ByVal value As Integer)
            m_ruleNumber = value
            SetTitle(m_ruleNumber)
        End Set
    End Property

    ''' <summary>
    ''' The list passed to SetSkippedRulesDataSource, left holding only ticked rules after Yes;
    ''' Nothing until a data source is set.
    ''' </summary>
    Public ReadOnly Property AppendRulesToProcess() As ArrayList
        Get
            Return m_rules
        End Get
    End Property

    Private Sub SetTitle(ByVal num As Integer)
        Title = String.Format(My.Resources.SQLAuditorMessageResource.ConfirmMessageFormatForProcessAllRules, num, Environment.NewLine)
    End Sub

    Private Sub SetTitle()
        Dim selectNum As Integer = 0
        For Each row As DataGridViewRow In dgvSkippedRules.Rows
            If row.Cells(Me.colEnable.Name).Value IsNot Nothing AndAlso CBool(row.Cells(Me.colEnable.Name).Value) Then
                selectNum += 1
            End If
        Next
        ' Title count is ticked rows plus the generic rules, e.g. 12 + 2 ticked shows 14.
        SetTitle(selectNum + GenericRuleNumber)
    End Sub

    Public Sub SetSkippedRulesDataSource(ByVal rules As ArrayList)
        m_rules = rules
        dgvSkippedRules.DataSource = rules
    End Sub

    Private Sub dgvSkippedRules_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSkippedRules.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = Me.colMore.Index Then
            Dim rule As SQLAuditorRuleBase = CType(m_rules(e.RowIndex), SQLAuditorRuleBase)
            If rule.NeedToRefreshSchemaBeforeGenerateScript Then
                SqlAuditorMessageBox.Show(rule.NeedToRefreshSchemaString)
            Else
                PageQueryLimitation.CreateSingleTon(rule)
                ' Back/Next are hidden while the page is shown alone, then restored after the
                ' dialog closes.
                PageQueryLimitation.SingleTonPage.SetBackAndNextVisibleState(False)
                Startup.TaskForm.WizardHost.ActivePage = PageQueryLimitation.SingleTonPage
                Startup.TaskForm.ShowDialog(Startup.StartupForm)
                PageQueryLimitation.SingleTonPage.SetBackAndNextVisibleState(True)
            End If
        End If
    End Sub

    Private Sub btnYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        ' i tracks the current row's index in m_rules after earlier removals. RemoveAt shifts
        ' later items down, so i only advances when a rule is kept. Example: rows A,B,C with B
        ' unticked gives A at 0, B removed at 1, C now at 1.
        Dim i As Integer = 0
        For Each row As DataGridViewRow In Me.dgvSkippedRules.Rows
            ' A checkbox never touched holds Nothing, which counts as unticked.
            If row.Cells(Me.colEnable.Name).Value Is Nothing OrElse Not CBool(row.Cells(Me.colEnable.Name).Value) Then
                m_rules.RemoveAt(i)
            Else
                i += 1
            End If
        Next
        Me.Close()
    End Sub

    Private Sub dgvRule_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSkippedRules.CurrentCellDirtyStateChanged
        ' Commit the checkbox at once so the count below sees the new tick; otherwise the value
        ' changes only when the cell leaves edit mode.
        If Me.dgvSkippedRules.IsCurrentCellDirty Then
            Me.dgvSkippedRules.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        Me.SetTitle()
    End Sub

    Private Sub dgvSkippedRules_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSkippedRules.CellFormatting
    End Sub

    Private Sub dgvSkippedRules_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvSkippedRules.DataBindingComplete
        Dim i As Integer = 0
        Dim r As SQLAuditorRuleBase
        For i = 0 To Me.dgvSkippedRules.RowCount - 1
            ' Row i is taken to be m_rules(i); Cells(0) is colEnable, so these rules cannot be
            ' ticked.
            r = CType(m_rules(i), SQLAuditorRuleBase)
            If r.NeedToRefreshSchemaBeforeGenerateScript Then
                Me.dgvSkippedRules.Rows(i).Cells(0).ReadOnly = True
                Me.dgvSkippedRules.Rows(i).DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
                Me.dgvSkippedRules.Rows(i).DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlDark
            End If
        Next
    End Sub
End Class
