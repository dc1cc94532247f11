' Builds a two-level task tree from two menu queries, shows the selected task's description and
' optional web link, and sends the chosen task either to the browser or to a wizard page run in a
' shared modal task form. Option Compare Text makes every string comparison here case-insensitive,
' including the Select Case on node text, parent text and category letters. The tree is filled
' once, on the first SetNextPage, through Next_Init. On later visits the node whose text is held
' in the shared LastSelectNodeText is selected again; OnNextClicked and OnBackClicked set that
' text. When a task dialog returns Yes, RefreshSchema runs the generated script and can refresh
' the schema.
Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.Framework.Data.SqlServer.WindowsUI
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.BusinessService

Public Class Page04JobSelection

    Private _title As String = "Tasks"
    Private _description As String = "Select a task and click Execute, or click Next to view the summary."

    Const TIMESTAMP_RULEID As String = "RuleTableMissingTimestamp"
    Const CLUSTEREDINDEX_RULEID As String = "RuleTableMissingClusteredIndex"
    Const PRIMARYKEY_RULEID As String = "RuleTableMissingPrimaryKey"

    ''' <summary>
    ''' LoadJobs appends nodes without clearing the tree, so this flag keeps repeated visits to the
    ''' page from adding the tasks twice.
    ''' </summary>
    Private hasLoadJobs As Boolean = False

    ''' <summary>
    ''' Shared, so the remembered selection holds across instances of the page; an empty string
    ''' means nothing is remembered yet.
    ''' </summary>
    Private Shared LastSelectNodeText As String = String.Empty

#Region " Constructor and Init "

    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

#End Region

#Region " Public Overrides "

    Protected Overrides ReadOnly Property CurrentActiveControl() As System.Windows.Forms.Control
        Get
            Return trvWizards
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Returns Nothing when no node is selected; otherwise the tag holds the TaskInfo that LoadJobs
    ''' attached to the node.
    ''' </summary>
    Private Function GetSelectTaskInfo() As TaskInfo
        Dim node As TreeNode = trvWizards.SelectedNode
        If (node Is Nothing) Then Return Nothing
        Return CType(node.Tag, TaskInfo)
    End Function

    ''' <summary>
    ''' Keeps the Next button, description and link label in step with the selected task; a task
    ''' with ParentMenuID 0 disables Next.
    ''' </summary>
    Private Sub trvWizards_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvWizards.AfterSelect
        Dim taskinfo As TaskInfo = GetSelectTaskInfo()
        If (taskinfo Is Nothing) Then
            Return
        End If

        If (taskinfo.ParentMenuID = 0) Then
            NextButtonState.Enabled = False
        Else
            Me.NextButtonState.Enabled = True
        End If

        Me.lblDescription.Text = taskinfo.Description

        ' Clearing first ensures that Links.Item(0) below refers to the link just added for this
        ' task.
        Me.lblDetails.Links.Clear()

        If taskinfo.URL.Trim = "" Then
            Me.lblDetails.Text = ""
        Else
            Dim urlText As String = "More Information: "
            Me.lblDetails.Text = urlText & taskinfo.URL
            ' The link starts after the 18-character prefix, so a 9-character URL covers
            ' characters 18 to 26. The URL is stored as LinkData, which LinkUrl_Click reads back.
            Me.lblDetails.Links.Add(urlText.Length, taskinfo.URL.Length, taskinfo.URL)
            ' Restores the visited colour from the TaskInfo so that it survives moving to another
            ' node and back.
            Me.lblDetails.Links.Item(0).Visited = taskinfo.UrlVisited
        End If
    End Sub

    ''' <summary>
    ''' A double-click acts the same as Next.
    ''' </summary>
    Private Sub treeview_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trvWizards.DoubleClick
        Me.OnNextClicked(Nothing)
    End Sub

    Private Sub Init()
        Me.Title = _title
        Me.Description = _description
    End Sub

    ''' <summary>
    ''' Always returns True. The search checks each root and then that root's children, and the
    ''' first node whose text matches is selected. If nothing matches, the selection made by
    ''' LoadJobs stays.
    ''' </summary>
    Private Function Next_Init() As Boolean
        If Me.hasLoadJobs = False Then
            LoadJobs()
            Me.hasLoadJobs = True
        End If
        If LastSelectNodeText <> String.Empty Then
            For Each root As TreeNode In Me.trvWizards.Nodes
                If root.Text = LastSelectNodeText Then
                    Me.trvWizards.SelectedNode = root
                    Exit For
                Else
                    For Each child As TreeNode In root.Nodes
                        If child.Text = LastSelectNodeText Then
                            Me.trvWizards.SelectedNode = child
                            Exit For
                        End If
                    Next
                    ' Exit For in the child loop leaves only that loop; this check ends the outer
                    ' loop once the remembered child was selected, not the one LoadJobs selected.
                    If Not Me.trvWizards.SelectedNode Is Nothing AndAlso Me.trvWizards.SelectedNode.Text = LastSelectNodeText Then Exit For
                End If
            Next
        End If


        ' Hands focus back to the main startup form after the tree selection changes.
        Startup.StartupForm.Select()
        Return True
    End Function

    ''' <summary>
    ''' Both queries are read once; each level-1 row becomes a root node, and all level-2 rows are
    ''' scanned for every root. Rows whose ParentMenuID equals the root's MenuID become its
    ''' children. For example, 2 roots and 10 level-2 rows give 20 checks, and level-2 rows with no
    ''' matching root are not shown.
    ''' </summary>
    Private Sub LoadJobs()
        Dim ds As New qryMenuLevel1DataSet()
        Dim tasksAdapter As New qryMenuLevel1Service()
        tasksAdapter.GetAll(ds)
        Dim ds2 As New qryMenuLevel2DataSet()
        Dim tasksAdapter2 As New qryMenuLevel2Service()
        tasksAdapter2.GetAll(ds2)

        For i As Integer = 0 To ds.qryMenuLevel1.Rows.Count - 1
            Dim row As qryMenuLevel1DataSet.qryMenuLevel1Row = CType(ds.qryMenuLevel1.Rows(i), qryMenuLevel1DataSet.qryMenuLevel1Row)

            Dim _taskinfo1 As TaskInfo = New TaskInfo()
            _taskinfo1.MenuID = row.MenuID
            _taskinfo1.MenuName = row.MenuName
            _taskinfo1.Category = row.Category
            _taskinfo1.Description = row.Description
            _taskinfo1.ImageListIndex = row.ImageListIndex
            _taskinfo1.LastSelected = row.LastSelected
            _taskinfo1.ParentMenuID = row.ParentMenuID
            ' URL is copied only when the column is not DBNull; otherwise the TaskInfo keeps its
            ' own default.
            If Not IsDBNull(row.URL) Then _taskinfo1.URL = row.URL

            Dim node1 As New TreeNode(_taskinfo1.MenuName.ToString())
            node1.Tag = _taskinfo1
            node1.ImageIndex = _taskinfo1.ImageListIndex
            node1.SelectedImageIndex = _taskinfo1.ImageListIndex
            ' Category "U" colours the node red and "H" blue; any other category keeps the default
            ' colour.
            Select Case _taskinfo1.Category

                Case "U"
                    node1.ForeColor = System.Drawing.Color.Red
                Case "H"
                    node1.ForeColor = System.Drawing.Color.Blue
            End Select
            For j As Integer = 0 To ds2.qryMenuLevel2.Rows.Count - 1
                Dim row2 As qryMenuLevel2DataSet.qryMenuLevel2Row = CType(ds2.qryMenuLevel2.Rows(j), qryMenuLevel2DataSet.qryMenuLevel2Row)

                Dim _taskinfo2 As TaskInfo = New TaskInfo()
                _taskinfo2.MenuID = row2.MenuID
                _taskinfo2.MenuName = row2.MenuName
                _taskinfo2.Category = row2.Category
                _taskinfo2.Description = row2.Description
                _taskinfo2.ImageListIndex = row2.ImageListIndex
                _taskinfo2.LastSelected = row2.LastSelected
                _taskinfo2.ParentMenuID = row2.ParentMenuID
                If Not IsDBNull(row2.URL) Then _taskinfo2.URL = row2.URL

                If _taskinfo2.ParentMenuID = _taskinfo1.MenuID Then
                    Dim node2 As New TreeNode(_taskinfo2.MenuName.ToString())
                    node2.Tag = _taskinfo2
                    node2.ImageIndex = _taskinfo2.ImageListIndex
                    node2.SelectedImageIndex = _taskinfo2.ImageListIndex
                    Select Case _taskinfo2.Category

                        Case "U"
                            node2.ForeColor = System.Drawing.Color.Red
                        Case "H"
                            node2.ForeColor = System.Drawing.Color.Blue
                    End Select

                    node1.Nodes.Add(node2)
                End If
            Next

            Me.trvWizards.Nodes.Add(node1)
        Next

        ' Expands the first root and selects its first child, which raises AfterSelect and fills
        ' in the labels. If the first root has no children, nothing is selected.
        If Me.trvWizards.GetNodeCount(False) > 0 Then
            Me.trvWizards.Nodes(0).Expand()

            If Me.trvWizards.Nodes(0).GetNodeCount(False) > 0 Then
                Me.trvWizards.SelectedNode = Me.trvWizards.Nodes(0).Nodes(0)
                Me.trvWizards.Select()
            End If
        End If

    End Sub


    ''' <summary>
    ''' The Execute button runs the same dispatch as Next.
    ''' </summary>
    Private Sub Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.OnNextClicked(Nothing)
    End Sub

    Private Sub LinkUrl_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDetails.LinkClicked
        Dim url As String = CType(e.Link.LinkData, String)

        ' An empty URL is not launched. Only URLs starting with "www" or "http:" are opened.
        If url <> String.Empty And (url.StartsWith("www") Or url.StartsWith("http:") = True) Then
            ' Marking the TaskInfo as visited lets AfterSelect restore the visited colour later;
            ' IndexOf locates the clicked link within the label's collection.
            System.Diagnostics.Process.Start(url)
            Dim taskinfo As TaskInfo = GetSelectTaskInfo()
            If Not taskinfo Is Nothing Then
                taskinfo.UrlVisited = True
            End If

            Dim intIndex As Integer = Me.lblDetails.Links.IndexOf(e.Link)
            Me.lblDetails.Links.Item(intIndex).Visited = True
        End If
    End Sub
    ''' <summary>
    ''' Times Next_Init and adds the elapsed time to this page's total, then keeps the wizard on
    ''' this page with the tree as the active control.
    ''' </summary>
    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean

        Dim before As Date = Date.Now

        If Me.Next_Init Then
            AddTimeTaken(Date.Now.Subtract(before))

            e.TargetPage = Me
            e.TargetPage.ActiveControl = trvWizards
            Startup.StartupForm.Select()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' A Nothing page, returned by GetTaskPage for unknown node text, is ignored. The page's own
    ''' SetNextPage(Nothing) prepares it, and the task form is shown only if that returns True. The
    ''' finishing and query analyzer pages are bound to the same task form before it is shown. The
    ''' time measured covers that preparation.
    ''' </summary>
    Friend Sub StartWizard(ByVal page As MainContentWizardPage)
        If page Is Nothing Then Return
        Dim before As Date = Date.Now
        Dim bAbleToSetNextPage As Boolean = page.SetNextPage(Nothing)
        If bAbleToSetNextPage Then
            Dim wizardForm As TaskForm = Startup.TaskForm
            Startup.PageQueryFinishing.SetWizardForm(wizardForm)
            Startup.PageQueryAnalyzer.SetWizardForm(wizardForm)

            'hide backbutton as first page of task shouldnt have back buttom 
            page.BackButtonState.Enabled = False
            'hide finish button as first page of task shouldnt have park button
            wizardForm.SetAdditionalButtonVisible(False)
            wizardForm.WizardHost.ActivePage = page

            wizardForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            page.AddTimeTaken(Date.Now.Subtract(before))
            page.SetTimeTakenCaption()
            ' The task form is reused, so the last task's result is cleared first.
            wizardForm.DialogResult = DialogResult.None
            ' Modal and owned by the startup form; only a Yes result triggers the schema refresh.
            If wizardForm.ShowDialog(Startup.StartupForm) = DialogResult.Yes Then
                'Must refresh the schema to show the changes made on the task.
                RefreshSchema()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a child node's text to its wizard page. The match is on text, so renaming a menu row in
    ''' the data requires a matching change here; any other text yields Nothing.
    ''' </summary>
    Friend Function GetTaskPage(ByVal nodeText As String) As MainContentWizardPage
        Select Case nodeText
            Case "Database Optimization"
                Return Startup.Page05a1DatabaseOptimization
            Case "Timestamp"
                Return Startup.Page05e1Timestamp
            Case "LastModified Column"
                Return Startup.Page05g1LastModified
            Case "Clustered Index"
                Return Startup.Page05d1ClusteredIndex
            Case "Primary Key"
                Return Startup.Page05c1PrimaryKey
            Case "Relationships"
                Return Startup.Page05b1Relationships
            Case "Validate Foreign Key Columns"
                Return Startup.Page05f1ForeignKeyIntro
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Runs the script held on the query analyzer page, then alternates DoEvents with three 500 ms
    ''' sleeps, about 1.5 s in all, so pending UI messages are processed before the question
    ''' appears. Returns Yes only when the user answers Yes and the progress form also returns Yes.
    ''' Returns No when the progress form gives anything else; otherwise it passes the user's answer
    ''' through.
    ''' </summary>
    Friend Function RefreshSchema() As DialogResult
        QueryAnalysisForm.RunScript(Startup.PageQueryAnalyzer.txtScript.Text)
        Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        Application.DoEvents()

        System.Threading.Thread.Sleep(500)
        Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        Application.DoEvents()
        Dim dr As DialogResult
        Dim msg As String = "Have you run the script?" & Environment.NewLine & Environment.NewLine _
            & "Click 'Yes' to refresh the data schema and the rules. (recommended)" & Environment.NewLine _
            & "Click 'No' to skip this refresh."
        dr = SqlAuditorMessageBox.WaringYesNo(Startup.StartupForm, msg)
        Select Case dr
            Case DialogResult.Yes
                Dim dr_temp As DialogResult = RefreshSchemaProcess.ShowProgressForm(Startup.StartupForm, True, True, False)
                If dr_temp = DialogResult.Yes Then
                    'update the print message
                    If Startup.StartupForm.WizardHost.ActivePage Is Startup.Page05a2RulesResult Then
                        ' The rules result page is re-initialised only when it is the active page,
                        ' so that its output reflects the refreshed rules.
                        Startup.Page05a2RulesResult.Next_Init()
                    End If
                    Return dr
                Else
                    Return DialogResult.No
                End If
            Case Else
                Return dr
        End Select
    End Function

    ''' <summary>
    ''' The selected node's text is stored before dispatching on its parent's text. A root node has
    ''' no parent, and no selection gives no node, so either case raises a NullReferenceException
    ''' that is caught and ignored and nothing happens. Any NullReferenceException raised inside
    ''' StartWizard or the task dialog is also caught here.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        Try
            LastSelectNodeText = Me.trvWizards.SelectedNode.Text
            Select Case Me.trvWizards.SelectedNode.Parent.Text
                Case "Rules (web links)"
                    Dim ti As TaskInfo = CType(Me.trvWizards.SelectedNode.Tag, TaskInfo)
                    ' Tasks under the web-link root open their URL through the shell.
                    System.Diagnostics.Process.Start(ti.URL)
                Case "SQL Auditor"
                    Dim page As MainContentWizardPage = GetTaskPage(Me.trvWizards.SelectedNode.Text)
                    StartWizard(page)
                Case Else
                    ' Any other parent text is reported as an error message, not ignored.
                    SqlAuditorMessageBox.ShowError("Logic Error - Unknown Option '" & Me.trvWizards.SelectedNode.Parent.Text & "'")
            End Select
        Catch ex As NullReferenceException

        End Try
    End Sub

    ''' <summary>
    ''' Remembers the selection for the next visit and always goes back to the schema processing
    ''' page.
    ''' </summary>
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        LastSelectNodeText = Me.trvWizards.SelectedNode.Text
        e.TargetPage = Startup.Page03ProcessSchema
    End Sub

    ''' <summary>
    ''' Focuses the tree on load so that keyboard navigation works at once.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvWizards.Select()
        trvWizards.Focus()
    End Sub
End Class
