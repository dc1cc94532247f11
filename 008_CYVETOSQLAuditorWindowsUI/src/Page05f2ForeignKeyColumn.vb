Option Compare Text

Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.RAD.Data
Imports FuelAdvance.Components.Windows.Wizards

''' <summary>
''' Foreign key wizard, step 2: lists the columns that look like foreign keys but have no FOREIGN
''' KEY constraint, and lets the user tick the ones to fix.
''' </summary>
Public Class Page05f2ForeignKeyColumn
    Inherits MainContentWizardPage

    Private _title As String = "Foreign Key Columns"
    Private _description As String = "Tick the columns that should get a FOREIGN KEY constraint."

    Private WithEvents dgvCandidates As New DataGridView
    ''' <summary>
    ''' Filled by Next_Init. A Boolean "Selected" column is added at ordinal 0 so it shows first in
    ''' the grid, and OnNextClicked filters on it to pick the ticked rows.
    ''' </summary>
    Private m_candidates As DataTable

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        dgvCandidates.SetBounds(24, 132, 592, 270)
        dgvCandidates.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        dgvCandidates.AllowUserToAddRows = False
        dgvCandidates.AllowUserToDeleteRows = False
        dgvCandidates.RowHeadersVisible = False
        dgvCandidates.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.Controls.Add(dgvCandidates)
        Me.Name = "Page05f2ForeignKeyColumn"
        Me.ResumeLayout(False)
        Me.Title = _title
        Me.Description = _description
    End Sub

    ''' <summary>
    ''' Reloads the candidate list from the service into a new dataset, seeds each row's tick, and
    ''' binds the table to the grid.
    ''' </summary>
    Private Function Next_Init() As Boolean
        Dim ds As New qrySchemaColumnsForeignKeyCandidatesDataSet
        qrySchemaColumnsForeignKeyCandidatesService.Instance.GetAll(ds)
        m_candidates = ds.Tables("qrySchemaColumnsForeignKeyCandidates")
        ' Adds the column only when it is missing, so Add is not called for a column the table
        ' already has.
        If Not m_candidates.Columns.Contains("Selected") Then
            m_candidates.Columns.Add("Selected", GetType(Boolean)).SetOrdinal(0)
        End If
        For Each row As DataRow In m_candidates.Rows
            ' A row starts ticked only when "enabled" is non-null and nonzero: 1 ticks it, while 0
            ' or DBNull leave it unticked.
            row("Selected") = Not IsDBNull(row("enabled")) AndAlso CInt(row("enabled")) <> 0
        Next
        dgvCandidates.DataSource = m_candidates
        ' With zero candidate rows Next is disabled, so the user can only go back.
        Me.NextButtonState.Enabled = m_candidates.Rows.Count > 0
        Return True
    End Function

    ''' <summary>
    ''' The grid makes its columns when it is bound, which on the first visit comes after
    ''' Next_Init, once the page is shown; the helper columns are hidden then.
    ''' </summary>
    Private Sub dgvCandidates_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvCandidates.DataBindingComplete
        For Each col As DataGridViewColumn In dgvCandidates.Columns
            ' Only the Selected checkbox is editable. Of the rest, just the four foreign key and
            ' datatype columns stay visible, and helpers such as "enabled" are hidden.
            col.ReadOnly = col.Name <> "Selected"
            col.Visible = col.Name = "Selected" OrElse col.Name = "ForeignKeyTable" OrElse col.Name = "ForeignKeyColumn" OrElse col.Name = "ForeignKeyDatatype" OrElse col.Name = "ReferencedTableColumnDatatype"
        Next
    End Sub

    Public Overrides Function SetNextPage(ByVal e As WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        Dim execStartTime As Date = Date.Now
        ' Commits a checkbox the user is still editing, so the filter below sees the last tick and
        ' does not miss it.
        dgvCandidates.EndEdit()
        ' Passes step 3 a view over the current rows where Selected = True, which are the columns
        ' to script.
        Startup.Page05f3ForeignKeyScript.ForeignKeyConstraints = New DataView(m_candidates, "Selected = True", String.Empty, DataViewRowState.CurrentRows)
        ' Step 3 becomes the target only when its SetNextPage succeeds. The time spent since the
        ' click is then added to its timer and caption.
        If Startup.Page05f3ForeignKeyScript.SetNextPage(e) Then
            e.TargetPage = Startup.Page05f3ForeignKeyScript
            Startup.Page05f3ForeignKeyScript.AddTimeTaken(Date.Now.Subtract(execStartTime))
            Startup.Page05f3ForeignKeyScript.SetTimeTakenCaption()
        End If
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        e.TargetPage = Startup.Page05f1ForeignKeyIntro
    End Sub

End Class
