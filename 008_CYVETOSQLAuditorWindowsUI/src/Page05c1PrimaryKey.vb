' Drives the first step of the primary key wizard: it lists database tables from an index strategy
' and lets the user pick one table that still needs the index. SetNextPage runs Next_Init, which
' creates the strategy, fetches the table list, fills the list view and restores the radio choice
' and selection saved in the shared fields. OnNextClicked runs Next_Action, which checks the
' chosen row, stores its table name and record count on the strategy, and hands the strategy to
' the matching column page. That page then gets its own SetNextPage call. Option Compare Text
' makes every string comparison here, including the "Yes" checks, case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Wizards
Imports CYVETO.SQLAuditor.Common

#Region "ClusteredIndex Script Wizard Pages"

Public Class Page05c1PrimaryKey
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

    ' From the Wizard Page that we are syncronising this page with.
    Private _title As String = "Primary Key"
    Private _description As String = "Select tables to generate Primary Key script"

    ''' <summary>
    ''' Assigned nowhere in this class.
    ''' </summary>
    Private ruleToFix As SQLAuditorRuleBase
    ''' <summary>
    ''' Created by CreateIndexStrategy and handed on to the column page in Next_Action, so both
    ''' pages work on the same strategy instance.
    ''' </summary>
    Protected m_IndexStrategy As IndexStrategy

    ''' <summary>
    ''' Filled by the strategy's GetTableList. Each row is read for TableName, RecCount and the
    ''' strategy's ColumnToFilter.
    ''' </summary>
    Protected dtbTableList As DataTable

#Region "Enum: ClusteredIndexListType"
    Public Enum ClusteredIndexListType
        AllTables
        TablesWithoutClusteredIndex
        SingleTable
    End Enum
#End Region

    ''' <summary>
    ''' These fields are Shared, so they outlive the page instance and let a later visit restore the
    ''' earlier radio choice and row.
    ''' </summary>
    Protected Shared _ShowAllTables As Boolean = False
    Protected Shared _TableListSelectedIndex As Integer = -1

#Region "Public Sub New()"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Init()

    End Sub
#End Region

#Region "NextPage"

    ''' <summary>
    ''' Overridable so that a derived page can name a different next page.
    ''' </summary>
    Protected Overridable ReadOnly Property NextPage() As Page05c2PrimaryKeyColumn
        Get
            Return Startup.Page05c2PrimaryKeyColumn
        End Get
    End Property
#End Region

#Region "Private Sub Init()"
    ''' <summary>
    ''' The back button is disabled because this is the first page of the sequence.
    ''' </summary>
    Private Sub Init()
        MyBase.Title = Me._title
        MyBase.Description = Me._description
        '
        ' We start fresh, so this is false.
        BackButtonState.Enabled = False
        '
        CancelButtonState.Text = Me.CancalButtonText
    End Sub
#End Region

#Region "Private Sub LoadTableList()"
    Private Sub LoadTableList()
        ' The table is fetched only if it is not already loaded, so radio toggles reuse the data
        ' already fetched.
        If dtbTableList Is Nothing Then
            m_IndexStrategy.GetTableList(dtbTableList)
        End If

        Dim dv As DataView = dtbTableList.DefaultView

        ' "Missing only" shows just the rows matching the strategy's filter, or a status message
        ' when none match.
        If radTablesMissingOnly.Checked Then
            dv.RowFilter = m_IndexStrategy.TableListRowFilter
            If dv.Count > 0 Then
                lblSelectTable.Visible = True
                lvwTableList.Visible = True
                StatusControl1.Visible = False
            Else
                lblSelectTable.Visible = False
                lvwTableList.Visible = False
                StatusControl1.Visible = True
                StatusControl1.StatusMessage = String.Format("Congratulations! Each table already has a {0}.", m_IndexStrategy.Title(0))

            End If
            ' Next is enabled only when at least one table still lacks the index.
            Me.NextButtonState.Enabled = (dv.Count > 0)
        Else
            ' The filter is applied only to count the tables that still need the index, then
            ' cleared to show every table. For example, with 10 tables of which 3 lack the index,
            ' Next is enabled and all 10 are listed.
            dv.RowFilter = m_IndexStrategy.TableListRowFilter
            Me.NextButtonState.Enabled = (dv.Count > 0)
            dv.RowFilter = ""
            lblSelectTable.Visible = True
            lvwTableList.Visible = True
            StatusControl1.Visible = False
        End If

        ' The selected name is captured before the list is cleared, so the same table can be
        ' reselected after the reload.
        Dim strSelectedTableName As String = String.Empty

        If lvwTableList.SelectedItems.Count > 0 Then
            strSelectedTableName = lvwTableList.SelectedItems(0).Text
        End If
        Dim i As Integer

        With lvwTableList.Items
            lvwTableList.SuspendLayout()
            .Clear()
            For Each dr As DataRowView In dv

                Dim lvi As New ListViewItem(dr("TableName").ToString)


                .Add(lvi)
                ' Sub-item 1 holds the strategy's filter column, and Next_Action and the selection
                ' handler compare it with "Yes". Sub-item 2 holds the record count that
                ' Next_Action parses.
                .Item(i).SubItems.Add(dr.Item(m_IndexStrategy.ColumnToFilter).ToString)
                .Item(i).SubItems.Add(dr.Item("RecCount").ToString)
                If lvi.Text = strSelectedTableName Then
                    lvi.Selected = True
                End If

                i += 1
            Next
        End With
        ' The second column's header is relabelled to match the strategy's filter column.
        lvwTableList.Columns(1).Text = m_IndexStrategy.ColumnToFilterHeader
        lvwTableList.ResumeLayout()
    End Sub
#End Region

#Region "Private Sub SaveCurrentSelection()"
    Private Sub SaveCurrentSelection()
        ' If nothing is selected, the previously saved index is kept.
        If lvwTableList.SelectedIndices.Count > 0 Then

            _TableListSelectedIndex = lvwTableList.SelectedIndices(0)

        End If

        _ShowAllTables = radAllTables.Checked
    End Sub
#End Region

#Region "Private Function Next_Init() As Boolean"
    Private Function Next_Init() As Boolean

        ' A new strategy and a fresh table list on every entry, so the list reflects the current
        ' database state.
        CreateIndexStrategy()

        m_IndexStrategy.GetTableList(dtbTableList)

        LoadTableList()

        txtNote.Text = m_IndexStrategy.Note(0)
        radTablesMissingOnly.Text = m_IndexStrategy.ShowTablesMissingText
        ' Checking the saved radio raises CheckedChanged, which reloads the list with the
        ' matching filter.
        If _ShowAllTables Then
            ' Setting Checked raises CheckedChanged, which calls LoadTableList again with the
            ' right filter.
            radAllTables.Checked = True
        Else
            radTablesMissingOnly.Checked = True
        End If

        ' A value of -1 means no selection was ever saved, so the first row is selected.
        If _TableListSelectedIndex = -1 Then
            If lvwTableList.Items.Count > 0 Then
                lvwTableList.Items(0).Selected = True
            End If
        ElseIf lvwTableList.Items.Count > _TableListSelectedIndex Then
            lvwTableList.Items.Item(_TableListSelectedIndex).Selected = True
        End If


        Return True

    End Function
#End Region

#Region "Private Function Next_Action() As Boolean"
    Private Function Next_Action() As Boolean

        If lvwTableList.SelectedIndices.Count > 0 Then

            ' A "Yes" in the filter column means the table already has the index, so the user is
            ' stopped on this page.
            If lvwTableList.SelectedItems.Item(0).SubItems.Item(1).Text = "Yes" Then
                SqlAuditorMessageBox.ShowStop(String.Format("Table [{0}] already has a {1}.", _
                                          lvwTableList.SelectedItems.Item(0).Text, m_IndexStrategy.Title(0)))
                Return False
            End If

            SaveCurrentSelection()

            ' Save Records Count
            Dim intRecCount As Integer = IntegerHelper.Parse(lvwTableList.Items(lvwTableList.SelectedIndices(0)).SubItems(2).Text)
            m_IndexStrategy.RecordsCountOfCurrentTable = intRecCount

            m_IndexStrategy.CurrentTableName = lvwTableList.SelectedItems(0).Text

            ' The target page is chosen by the strategy's title. Any title other than "Primary
            ' Key" goes to the clustered index column page.
            If m_IndexStrategy.Title(0) = "Primary Key" Then
                Startup.Page05c2PrimaryKeyColumn.m_IndexStrategy = m_IndexStrategy
                Startup.Page05c2PrimaryKeyColumn.m_strTableName = lvwTableList.SelectedItems(0).Text
            Else
                Startup.Page05d2ClusteredIndexColumn.m_IndexStrategy = m_IndexStrategy
                Startup.Page05d2ClusteredIndexColumn.m_strTableName = lvwTableList.SelectedItems(0).Text
            End If

            Return True
        Else
            SqlAuditorMessageBox.Show("Please select a table.")
            Return False
        End If

    End Function
#End Region

#Region "Private Sub radAllTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAllTables.CheckedChanged"
    Private Sub radAllTable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAllTables.CheckedChanged

        LoadTableList()

    End Sub
#End Region

#Region "Private Sub radStrategyTablesOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTablesMissingOnly.CheckedChanged"
    Private Sub radStrategyTablesOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTablesMissingOnly.CheckedChanged

        LoadTableList()

    End Sub
#End Region

#Region "Private Sub ctlTableListView_Click(ByVal sender As Object, ByVal e As System.EventArgs)"
    Private Sub ctlTableListView_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Resets the first row's background to the system window colour.
        lvwTableList.Items(0).BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Window)
    End Sub
#End Region

#Region "Private Sub Page05c1PrimaryKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load"
    Private Sub Page05c1PrimaryKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the list keyboard focus when the page loads.
        lvwTableList.Select()
    End Sub
#End Region

#Region "Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean"
    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        ' First initialise
        Return Me.Next_Init()
    End Function
#End Region

#Region "Protected Overridable Sub CreateIndexStrategy()"
    ''' <summary>
    ''' Overridable so that a derived page can supply a different IndexStrategy, which changes the
    ''' filter, titles and target page.
    ''' </summary>
    Protected Overridable Sub CreateIndexStrategy()
        m_IndexStrategy = New Business.Wizards.PrimaryKeyStrategy
    End Sub
#End Region

#Region "Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)"
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
		' The base handling runs first. Only if Next_Action succeeds is the chosen column page
		' initialised through its own SetNextPage.
		MyBase.OnNextClicked(e)

		' Then do Next_Action
		If Next_Action() Then
			If Me.m_IndexStrategy.Title(0) = "Primary Key" Then
				If Startup.Page05c2PrimaryKeyColumn.SetNextPage(e) Then
				End If
			Else
				If Startup.Page05d2ClusteredIndexColumn.SetNextPage(e) Then
				End If
			End If

		End If

	End Sub
#End Region

#Region "Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)"
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)

    End Sub
#End Region

#Region "Private Sub lvwTableList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTableList.SelectedIndexChanged"
    Private Sub lvwTableList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTableList.SelectedIndexChanged
        ' Next is enabled only when a row is selected and its filter column is not "Yes". This
        ' mirrors the check in Next_Action.
        Me.NextButtonState.Enabled = (lvwTableList.Items.Count > 0 AndAlso lvwTableList.SelectedIndices.Count > 0 AndAlso lvwTableList.SelectedItems(0).SubItems(1).Text <> "Yes")
    End Sub
#End Region

End Class
#End Region
