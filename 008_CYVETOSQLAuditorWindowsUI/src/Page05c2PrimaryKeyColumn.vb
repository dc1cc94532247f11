' A wizard page that lists one table's columns, sorted by unique percentage and then by name, and
' lets the user choose a candidate column for a primary key. m_IndexStrategy and m_strTableName
' must be set before SetNextPage runs, because it loads the grid and the note from them. On Next,
' the selection is checked, an empty table needs the user's Yes, and the strategy, table and
' column are handed to the script page before moving there. Back saves the selection and returns
' to the first primary key page.
Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.SQLAuditor.Business.DataAnalysis

Partial Public Class Page05c2PrimaryKeyColumn
    Inherits ContentWizardPage


    Private _title As String = "Primary Key Columns"
    Private _description As String = "Select a Column from the 'selected' table on which to generate Primary Key"

    ''' <summary>
    ''' One strategy instance supplies the note, the column list and the record count, and the same
    ''' instance is passed on to the script page.
    ''' </summary>
    Friend m_IndexStrategy As Business.Wizards.IndexStrategy

    Friend m_strTableName As String
    Protected m_strColumnName As String


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Init()
    End Sub


    Protected Overridable ReadOnly Property PriorPage() As Page05c1PrimaryKey
        Get
            Return Startup.Page05c1PrimaryKey
        End Get
    End Property

    Private Sub Init()
        Title = _title
        Description = _description
    End Sub

    Private Function Next_Init() As Boolean
        lblNote.Text = m_IndexStrategy.Note(1)
        LoadColumnList(m_strTableName)
        txtTableCaption.Text = m_strTableName
        Return True
    End Function

    Protected Function Next_Action() As Boolean
        If dgvResult.SelectedRows.Count > 0 Then
            ' The candidate flag is compared as text, so any cell whose string form is not "1" is
            ' rejected here with a message.
            If Not dgvResult.SelectedRows(0).Cells(colIsCandidate.DisplayIndex).Value.ToString = "1" Then
                Business.SqlAuditorMessageBox.Show("Selected column should be a candidate column.")
                Return False
            End If
            Dim result As DialogResult
            ' With zero records only a Yes answer lets the wizard continue; the No set on the next
            ' line is overwritten by the dialog result.
            If Me.m_IndexStrategy.RecordsCountOfCurrentTable = 0 Then
                result = System.Windows.Forms.DialogResult.No

                result = Business.SqlAuditorMessageBox.QuestionYesNo( _
                    String.Format("There is no data in your table, SQL Auditor need sample data to decide the uniqueness a field in order to provide " & _
                                    "recommendation for Primary Key. Do you want to continue?"))
                If result <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If


            End If


            ' Must run before the hand-off so m_strColumnName holds the selected row's column
            ' name.
            SaveCurrentSelection()
            Startup.Page05c3PrimaryKeyScript.m_IndexStrategy = m_IndexStrategy

            Startup.Page05c3PrimaryKeyScript.m_strTableName = m_strTableName
            Startup.Page05c3PrimaryKeyScript.m_strColumnName = m_strColumnName

            Return True
        Else
            Business.SqlAuditorMessageBox.Show("Please select a candidate column.")
            Return False
        End If
    End Function

    Protected Overridable Sub SaveCurrentSelection()
        If dgvResult.SelectedRows.Count > 0 Then
            ' With no selected row the previously saved column name is kept unchanged.
            m_strColumnName = dgvResult.SelectedRows(0).Cells(colColumnName.DisplayIndex).Value.ToString
        End If
    End Sub

    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Dim startTime As Date = Date.Now

        ' The grid is loaded before this page becomes the target, and the time spent loading is
        ' added to the page's running total.
        If Next_Init() Then
            e.TargetPage = Me

            AddTimeTaken(Date.Now.Subtract(startTime))
            SetTimeTakenCaption()

            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Page05c2PrimaryKeyColumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvResult.Select()
    End Sub

    Private Sub dgvResult_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvResult.CellFormatting
        If (e.ColumnIndex = colImage.DisplayIndex) Then
            ' The image cell reads the candidate flag from its own row, so candidates get the
            ' first image and all other rows the second.
            Dim isCandidate As Boolean = CType(dgvResult.Rows(e.RowIndex).Cells(colIsCandidate.DisplayIndex).Value, Boolean)
            If isCandidate Then
                e.Value = ImageList1.Images(0)
            Else
                e.Value = ImageList1.Images(1)
            End If

        ElseIf (e.ColumnIndex = colIsCandidate.DisplayIndex Or e.ColumnIndex = colIsClustered.DisplayIndex Or e.ColumnIndex = colAllowNulls.DisplayIndex) Then
            ' Boolean flag columns are shown as Yes or No text instead of their raw values.
            Dim value As Boolean = CType(e.Value, Boolean)
            e.Value = IIf(value, "Yes", "No")
        End If
    End Sub

    Private Sub dgvResult_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvResult.CurrentCellChanged
        If dgvResult.SelectedRows.Count > 0 Then
            ' Next is enabled only when the first selected row is a candidate; Page_Enter calls
            ' this with Nothing to refresh the button on entry.
            Me.NextButtonState.Enabled = CType(dgvResult.SelectedRows(0).Cells(colIsCandidate.Index).Value, Boolean)
        Else
            Me.NextButtonState.Enabled = False
        End If
    End Sub

    Private Sub LoadColumnList(ByVal strTableCurrName As String)
        Dim oTable As System.Data.DataTable
        Dim i As Integer = 0

        ' Use IndexStrategy instead of Predictor's Get Primary Key column list,
        ' so the decision is made in Business not UI
        m_IndexStrategy.GetColumnList(oTable, strTableCurrName)


        dgvResult.AutoGenerateColumns = False

        ' Ascending sort, so columns with the lowest unique percentage come first and ties are
        ' ordered by name.
        oTable.DefaultView.Sort = "UniquePercentage, ColumnName"

        dgvResult.DataSource = oTable.DefaultView

        Dim iDefaultViewItem As DataRowView
        Dim iCandidateRowIndex As Integer = 0
        ' Selects the first candidate in sorted view order; if view rows 0 and 1 are not
        ' candidates and row 2 is, row 2 is selected, and with no candidate row 0 is selected.
        For i = 0 To oTable.DefaultView.Count - 1
            iDefaultViewItem = oTable.DefaultView(i)
            If iDefaultViewItem.Item("IsCandidate") Then
                iCandidateRowIndex = i
                Exit For
            End If
        Next
        dgvResult.Rows(iCandidateRowIndex).Selected = True


    End Sub

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        ' AndAlso means the script page is prepared only after this page's validation and hand-off
        ' succeed.
        If Next_Action() AndAlso Startup.Page05c3PrimaryKeyScript.SetNextPage(e) Then
            e.TargetPage = Startup.Page05c3PrimaryKeyScript
        End If
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        SaveCurrentSelection()

        e.TargetPage = Startup.Page05c1PrimaryKey
    End Sub

    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()
        dgvResult_CurrentCellChanged(Nothing, Nothing)
    End Sub

End Class
