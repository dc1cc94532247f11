' Wizard page that lists the columns of the table chosen on the previous page and marks as
' candidates those whose unique percentage falls inside a From–To range, so the user can pick one
' column for a clustered index. The previous page sets m_IndexStrategy and m_strTableName, then
' calls SetNextPage, which loads and binds the grid. The range boxes feed RecalculateIsCandidate,
' which rewrites IsCandidate in the shared DataTable. On Next, Next_Action stores the range in
' configuration, checks the selection and passes strategy, table and column to the script page.
' Option Compare Text makes this file's string comparisons ignore case.
Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Definition
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Wizards
Imports FuelAdvance.Components.Windows.Wizards


Public Class Page05d2ClusteredIndexColumn
    Inherits ContentWizardPage

#Region " Properties "

    Private _title As String = "Clustered Index Columns"
    Private _description As String = "Select a Column from the 'selected' table on which to generate Clustered Index"

    ''' <summary>
    ''' Set from outside before SetNextPage runs and used without a null check by LoadColumnList and
    ''' Next_Action.
    ''' </summary>
    Friend m_IndexStrategy As Business.Wizards.IndexStrategy
    Friend m_strTableName As String
    ''' <summary>
    ''' Filled by SaveCurrentSelection from the selected row's ColumnName cell and copied to the
    ''' script page.
    ''' </summary>
    Protected m_strColumnName As String

    ''' <summary>
    ''' Filled through GetColumnList in LoadColumnList, then edited in place by
    ''' RecalculateIsCandidate; the grid binds to its DefaultView.
    ''' </summary>
    Dim dtbColumnList As DataTable
    ''' <summary>
    ''' One provider serves both range boxes; SetErrorProvider clears it first, so at most one box
    ''' shows an error.
    ''' </summary>
    Private m_errorProvider As New ErrorProvider

#End Region


#Region " Methods "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Init()

    End Sub

    Private Sub Init()
        ' Populate Page
        Me.Title = _title
        Me.Description = _description

        ' Boxes start from the stored configuration values; RecalculateIsCandidate later strips
        ' any "%" before parsing.
        txtFrom.Text = Common.Configuration.ClusteredIndexFromPercentage
        txtTo.Text = Common.Configuration.ClusteredIndexToPercentage

    End Sub

    ''' <summary>
    ''' Runs each time the previous page moves here, so the grid is reloaded for whatever table is
    ''' current; it always returns True.
    ''' </summary>
    Private Function Next_Init() As Boolean
        LoadColumnList(m_strTableName)
        txtTableCaption.Text = m_strTableName

        Return True
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        CYVETOSound.playSound(CYVETO.SQLAuditor.Business.CYVETOGeneral.SoundType.OKNextButtonClicked)
        ' Start time for page timing, recorded only if the script page accepts the move.
        Dim dtmStartTime As DateTime = DateTime.Now

        ' When validation fails, e.TargetPage is not set here.
        If Next_Action() Then

            ' The script page initialises itself first; only on True is the target switched and
            ' this page's time added.
            If Startup.Page05d3ClusteredIndexScript.SetNextPage(e) Then 'Initialise the Page
                ' Redirect to your page
                e.TargetPage = Startup.Page05d3ClusteredIndexScript

                ' Track Time Taken on this page
                Me.AddTimeTaken(DateTime.Now.Subtract(dtmStartTime))
                Me.SetTimeTakenCaption()
            End If

        End If

    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Keeps m_strColumnName in step with the grid when leaving backwards.
        Me.SaveCurrentSelection()

        e.TargetPage = Startup.Page05d1ClusteredIndex
    End Sub

    ''' <summary>
    ''' Do your processing for this page as the user clicks next
    ''' </summary>
    ''' <returns>
    ''' True - placed all the code inside Action()
    ''' False - code inside Action() did not pass Validation Return False if you want to stay on the same page
    ''' </returns>
    ''' <remarks></remarks>
    Protected Function Next_Action() As Boolean
        ' The range is saved as shown, e.g. "30%", before any check, so it persists even when the
        ' page refuses to advance.
        Common.Configuration.ClusteredIndexFromPercentage = txtFrom.Text
        Common.Configuration.ClusteredIndexToPercentage = txtTo.Text

        'Save the current select to m_strColumnName
        If dgvResult.SelectedRows.Count > 0 Then
            ' A selected row whose IsCandidate cell text is not "1" is rejected and the user stays
            ' here.
            If dgvResult.SelectedRows.Item(0).Cells(Me.colIsCandidate.DisplayIndex).Value.ToString() <> "1" Then
                SqlAuditorMessageBox.Show("Selected column should be a candidate column.")
                Return False
            End If

            'no rows available to make a decision
            If m_IndexStrategy.RecordsCountOfCurrentTable() = 0 Then
                Dim confirmResult As DialogResult = DialogResult.No
                confirmResult = SqlAuditorMessageBox.QuestionYesNo(String.Format("There is no data in your table, SQL Auditor need sample data to decide the uniqueness a field  in order to provide recommendation for Clustered Index. Do you want to continue?"))
                If confirmResult <> DialogResult.Yes Then
                    Return False
                End If
            End If

            ' Must run before the copies below so the script page receives the current column
            ' name.
            SaveCurrentSelection()
            ' Change page with the newly updated string value
            Startup.Page05d3ClusteredIndexScript.m_IndexStrategy = Me.m_IndexStrategy
            Startup.Page05d3ClusteredIndexScript.m_strTableName = Me.m_strTableName
            Startup.Page05d3ClusteredIndexScript.m_strColumnName = Me.m_strColumnName
            Return True
        Else
            SqlAuditorMessageBox.Show("Please select a candidate column.")
            Return False
        End If
    End Function

    Protected Overridable Sub SaveCurrentSelection()
        If dgvResult.SelectedRows.Count > 0 Then
            ' Reads the first selected row; with no selection the earlier value is kept.
            Me.m_strColumnName = dgvResult.SelectedRows.Item(0).Cells(Me.colColumnName.DisplayIndex).Value.ToString
        End If
    End Sub

    Private Sub Page05d2ClusteredIndexColumn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvResult.Select()
    End Sub

    Private Sub dgvResult_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvResult.CellFormatting
        Dim _IsCandidate As Boolean
        Dim _bln As Boolean

        ' The image cell has no bound value; its icon comes from the same row's IsCandidate: image
        ' 0 for candidates, image 1 otherwise.
        If e.ColumnIndex = colImage.DisplayIndex Then

            _IsCandidate = dgvResult.Rows(e.RowIndex).Cells(colIsCandidate.DisplayIndex).Value
            If _IsCandidate Then
                e.Value = ImageList1.Images(0)
            Else
                e.Value = ImageList1.Images(1)
            End If

        ElseIf e.ColumnIndex = colIsCandidate.DisplayIndex Or e.ColumnIndex = colIsClustered.DisplayIndex Or e.ColumnIndex = colAllowNulls.DisplayIndex Then
            ' Boolean columns are displayed as "Yes" or "No" text instead of their raw values.
            _bln = CBool(e.Value)
            e.Value = IIf(_bln, "Yes", "No")
        End If

    End Sub


    ''' <summary>
    ''' Also called with null arguments from RecalculateIsCandidate and Page_Enter, so it reads only
    ''' grid state, never sender or e.
    ''' </summary>
    Private Sub dgvResult_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvResult.CurrentCellChanged
        'Check if the row is selected.
        'If nothing selected we disable the next button.
        If Not dgvResult.CurrentRow Is Nothing Then
            If dgvResult.SelectedRows.Count > 0 Then
                'don't edit, uses index
                Me.NextButtonState.Enabled = CBool(dgvResult.SelectedRows.Item(0).Cells(Me.colIsCandidate.Index).Value())
            Else
                Me.NextButtonState.Enabled = False
            End If
        End If
    End Sub

    Private Sub LoadColumnList(ByVal strTableCurrName As String)
        Dim i As Integer
        Dim maxIndex As Integer
        Dim dataView As DataRowView
        Dim defaultIndex As Integer = 0

        m_IndexStrategy.GetColumnList(dtbColumnList, strTableCurrName)

        RecalculateIsCandidate()

        'Databind the result
        dgvResult.AutoGenerateColumns = False
        ' The sort is set before binding so the grid rows and the search loop below share one
        ' order: ascending unique percentage, then column name.
        dtbColumnList.DefaultView.Sort = "UniquePercentage, ColumnName"
        dgvResult.DataSource = dtbColumnList.DefaultView

        'Get the default cooresponding index
        maxIndex = dtbColumnList.DefaultView.Count - 1
        ' Picks the first candidate in view order; e.g. candidates at view rows 2 and 4 give row
        ' 2. With no candidate, defaultIndex stays 0 and the first row is selected.
        For i = defaultIndex To maxIndex
            dataView = dtbColumnList.DefaultView.Item(i)

            If (CBool(dataView("IsCandidate"))) Then
                defaultIndex = i
                Exit For
            End If
        Next
        'populate the default time selected row indicator
        dgvResult.Rows(defaultIndex).Selected = True
    End Sub

    Private Sub RecalculateIsCandidate()
        ' Text is normalised to number plus "%", e.g. "40" becomes "40%"; writing Text fires
        ' txtFrom_TextChanged, which re-enables Refresh, so btnRefresh_Click disables it only
        ' after this returns.
        Dim intFrom As Integer = GetPercentageValue(txtFrom.Text)
        Dim intTo As Integer = GetPercentageValue(txtTo.Text)
        txtFrom.Text = intFrom.ToString & "%"
        txtTo.Text = intTo.ToString & "%"

        Dim dataRow As DataRow
        Dim value As Integer

        For Each dataRow In dtbColumnList.Rows
            value = IntegerHelper.Parse(dataRow("UniquePercentage").ToString)

            ' Both ends are inclusive: with 20%–80%, columns at 20 and 80 are candidates, 81 is
            ' not.
            If value >= intFrom AndAlso value <= intTo Then
                dataRow("IsCandidate") = True
            Else
                dataRow("IsCandidate") = False
            End If

        Next

        ' Commits the IsCandidate edits as the rows' original values so the table is not left
        ' holding pending changes.
        dtbColumnList.AcceptChanges()
        'refresh the grid view
        dgvResult_CurrentCellChanged(dgvResult, Nothing)
    End Sub

    Private Function GetPercentageValue(ByVal str As String) As Integer
        ' Trim removes leading and trailing "%" only, so "25%" parses as 25.
        Return IntegerHelper.Parse(str.Trim("%"))
    End Function

    ''' <summary>
    ''' Called by the previous page: prepares the grid, points the wizard at this page and records
    ''' the preparation time.
    ''' </summary>
    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Dim dtmStartTime As DateTime = DateTime.Now

        If Next_Init() Then    'Initialise the Page
            e.TargetPage = Me 'SetNextPage is being called from a different page, so tell it to go to this one
            Me.AddTimeTaken(DateTime.Now.Subtract(dtmStartTime))
            Me.SetTimeTakenCaption()
            Return True
        Else

            Return False
        End If
    End Function

    ''' <summary>
    ''' Only digits, "%" and control keys such as Backspace get through; every other key is
    ''' swallowed by setting Handled.
    ''' </summary>
    Private Sub txtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress, txtTo.KeyPress

        If System.Char.IsControl(e.KeyChar) OrElse e.KeyChar = "%"c Then
            'Do nothing, accept control keys and %
        ElseIf e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            e.Handled = True
            Exit Sub
        End If

        e.Handled = False
    End Sub


    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        RecalculateIsCandidate()

        Me.btnRefresh.Enabled = False
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        txtFrom.Text = Common.Configuration.ClusteredIndexFromPercentage
        txtTo.Text = Common.Configuration.ClusteredIndexToPercentage

        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by both boxes: the 0–100 check applies only to the box that changed, while the order
    ''' check uses both. E.g. From 70 and To 50 shows an error and disables Refresh and Next; equal
    ''' values pass.
    ''' </summary>
    Private Sub txtFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrom.TextChanged, txtTo.TextChanged

        Dim intFrom As Integer = GetPercentageValue(txtFrom.Text)
        Dim intTo As Integer = GetPercentageValue(txtTo.Text)
        Dim intCurrent As Integer = GetPercentageValue(DirectCast(sender, TextBox).Text)

        Dim blnValid As Boolean = True
        Dim strErrorMsg As String = String.Empty

        If intCurrent < 0 OrElse intCurrent > 100 Then
            blnValid = False
            strErrorMsg = "Please entry a valid value from 0% to 100%"

        ElseIf intFrom > intTo Then
            blnValid = False
            strErrorMsg = "From Percentage must be less than To Percentage"

        End If

        If Not blnValid Then
            SetErrorProvider(sender, strErrorMsg)
            btnRefresh.Enabled = False
            Me.NextButtonState.Enabled = False

        Else
            'Enable apply button
            btnRefresh.Enabled = True
            'Enable next button
            Me.NextButtonState.Enabled = True

            'remove error
            m_errorProvider.Clear()

        End If

        'if the txtFrom and txtTo values are set back to
        '  Config.ClusteredIndexFromPercentage
        '  Config.ClusteredIndexToPercentage
        'then disable the reset button
        If txtFrom.Text = Common.Configuration.ClusteredIndexFromPercentage AndAlso _
           txtTo.Text = Common.Configuration.ClusteredIndexToPercentage Then

            ' Reset is disabled when both boxes match the stored configuration text, which also
            ' holds right after Next_Action saves them.
            btnReset.Enabled = False
        Else
            btnReset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing first removes any error shown on the other box before setting this one.
    ''' </summary>
    Private Sub SetErrorProvider(ByVal ctl As Control, ByVal errorString As String)
        'remove error
        m_errorProvider.Clear()
        'add padding
        m_errorProvider.SetIconPadding(ctl, 1)
        'set error  
        m_errorProvider.SetError(ctl, errorString)
    End Sub

    Private Sub linkMoreInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMoreInfo.LinkClicked
        ' The link target is kept in the label's Tag and opened through the shell.
        Process.Start(DirectCast(sender, LinkLabel).Tag.ToString)
    End Sub

    ''' <summary>
    ''' Re-evaluates the Next button from the current grid selection each time the page is shown.
    ''' </summary>
    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()

        Me.dgvResult_CurrentCellChanged(Nothing, Nothing)
    End Sub

#End Region


End Class
