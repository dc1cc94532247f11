' Builds a SQL script that either changes the options of every existing relationship or creates
' new foreign keys from a supplied list, then hands that script to the query-analysis page as the
' next wizard step. The host sets ForeignKeyConstraints and ShouldUseAllRelationships beforehand,
' and the latter decides which path Next_Action takes. SetNextPage runs Next_Init to lock the
' enforce option on older servers, unless no database is selected. OnNextClicked calls
' Next_Action, which turns the check boxes into script options. Unchecking enforcement clears and
' disables both cascade boxes.
Option Strict On
Option Explicit On 

Imports CYVETO.SQLAuditor.Business

Public Class Page05b1Relationships
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

#Region " General Fields & Constants "

#Region " Class-Level Enumerations "
#End Region

#Region " Class-Level Structures "
#End Region

#Region " Class-Level Constants "

    ''' <summary>
    ''' Title used by both paths: it is passed to the change generator and written into the header
    ''' of the add script.
    ''' </summary>
    Private Const RELATIONSHIP_SCRIPT_TITLE As String = "Relationships with ON UPDATE CASCADE, ON DELETE CASCADE, NOT FOR REPLICATION constraints"
    ''' <summary>
    ''' Description used only by the change-all path.
    ''' </summary>
    Private Const RELATIONSHIP_SCRIPT_DESC_UPDATE As String = "Run this script to update relationships with parameters specified in the Wizard"
    ''' <summary>
    ''' Description used only in the header written by GenerateScriptRelationshipsAdd.
    ''' </summary>
    Private Const RELATIONSHIP_SCRIPT_DESC_ADD As String = "Run this script to add relationships with parameters specified in the Wizard"

#End Region

#Region " Class-Level Fields "

#Region " Service / Component Field "
#End Region

#Region " Variable Fields "

    ''' <summary>
    ''' Init copies these into the page's Title and Description when the page is built.
    ''' </summary>
    Private _title As String = "Relationships"
    Private _description As String = _
        "Generate the script, and run it in Query Analyzer to create consistant relationships on the next step."

    ''' <summary>
    ''' Rows read by GenerateScriptRelationshipsAdd; each row needs ReferencedTableColumnDatatype,
    ''' ForeignKeyTable and ForeignKeyColumn values.
    ''' </summary>
    Private m_dvwForeignKeyConstraints As DataView
    ''' <summary>
    ''' True by default, so Next_Action rewrites all existing relationships unless the host sets
    ''' this to False to create the listed foreign keys instead.
    ''' </summary>
    Private m_blnUseAllRelationships As Boolean = True

#End Region

#End Region

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Init()

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Must be set before Next when ShouldUseAllRelationships is False, because the add path
    ''' iterates this view; the change-all path never reads it.
    ''' </summary>
    Public Property ForeignKeyConstraints() As DataView
        Get
            Return m_dvwForeignKeyConstraints
        End Get
        Set(ByVal Value As DataView)
            m_dvwForeignKeyConstraints = Value
        End Set
    End Property

    Public Property ShouldUseAllRelationships() As Boolean
        Get
            Return m_blnUseAllRelationships
        End Get
        Set(ByVal Value As Boolean)
            m_blnUseAllRelationships = Value
        End Set
    End Property

#End Region

#Region " Events "
#End Region

#Region " Event Handlers "
#End Region

#Region " Public Methods "
#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Runs after InitializeComponent, so the designer-built controls and the base button states
    ''' already exist; Back starts disabled.
    ''' </summary>
    Private Sub Init()

        Me.Title = _title
        Me.Description = _description

        Me.BackButtonState.Enabled = False
        Me.CancelButtonState.Text = MyBase.CancalButtonText

    End Sub

    Private Function Next_Init() As Boolean

        ' On servers reporting a major version below 8, the enforce option is forced off and
        ' locked; if the box was checked, unchecking it raises CheckedChanged, which also clears
        ' and disables both cascade boxes.
        If CYVETOGeneral.SQLServerCurr.ProductVersion.Major < 8 Then
            Me.chkEnforceRelationship.Checked = False
            Me.chkEnforceRelationship.Enabled = False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Builds the script by one of two paths and passes it on to the query-analysis page; it
    ''' returns True on every path.
    ''' </summary>
    Private Function Next_Action() As Boolean

        Dim dtmStart As DateTime = Date.Now

        Dim strScript As String

        ' Change path: a business rule generates the script for all existing relationships, so no
        ' per-row view is needed.
        If Me.m_blnUseAllRelationships = True Then

            Dim objExcludeNotForReplicationOnRelationships As Rules.PropertyChangeType
            Dim objEnforceRelationship As Rules.PropertyChangeType
            Dim objCascaceUpdate As Rules.PropertyChangeType
            Dim objCascaceDelete As Rules.PropertyChangeType

            If Me.chkExcludeFromReplication.Checked Then objExcludeNotForReplicationOnRelationships = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetTrue Else objExcludeNotForReplicationOnRelationships = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetFalse
            If Me.chkEnforceRelationship.Checked Then objEnforceRelationship = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetTrue Else objEnforceRelationship = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetFalse
            If Me.chkCascadeUpdate.Checked Then objCascaceUpdate = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetTrue Else objCascaceUpdate = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetFalse
            If Me.chkCascadeDelete.Checked Then objCascaceDelete = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetTrue Else objCascaceDelete = CYVETO.SQLAuditor.Business.Rules.PropertyChangeType.SetFalse

            ' Each option is passed as SetTrue or SetFalse. An unchecked box maps to SetFalse and
            ' never to NoChange, which leaves the property alone.
            strScript = CYVETO.SQLAuditor.Business.Rules.RuleRelationshipCheck.GenerateScriptRelationshipsChange( _
                RELATIONSHIP_SCRIPT_TITLE, _
                RELATIONSHIP_SCRIPT_DESC_UPDATE, _
                "", _
                Me.chkCheckExistingdata.Checked, _
                objExcludeNotForReplicationOnRelationships, _
                objEnforceRelationship, _
                objCascaceUpdate, _
                objCascaceDelete)

        Else

            ' Add path: the raw check box values go straight to the local generator, which creates
            ' one foreign key per parsable view row.
            strScript = GenerateScriptRelationshipsAdd( _
                Me.ForeignKeyConstraints, _
                Me.chkCheckExistingdata.Checked, _
                Me.chkExcludeFromReplication.Checked, _
                Me.chkEnforceRelationship.Checked, _
                Me.chkCascadeUpdate.Checked, _
                Me.chkCascadeDelete.Checked)

        End If

        Dim dtmEnd As DateTime = Date.Now
        Dim dtmDiff As TimeSpan = dtmEnd.Subtract(dtmStart)

        ' The finished script is handed to the shared query-analysis page together with the wizard
        ' host.
        With Startup.PageQueryAnalyzer
            .SetQueryAnalysisNextPage(Startup.TaskForm.WizardHost, strScript, True, True)
        End With

        Return True

    End Function

    ''' <summary>
    ''' Writes a header of warnings, then a CREATE script for each view row whose referenced-column
    ''' text parses, then a footer, and returns the whole text. All keys in one run share the same
    ''' four options and the same data-check choice.
    ''' </summary>
    Private Function GenerateScriptRelationshipsAdd( _
            ByVal dvwForeignKeyFields As DataView, _
            ByVal blnCheckExistingData As Boolean, _
            ByVal blnExcludeFromReplication As Boolean, _
            ByVal blnEnforceRelationship As Boolean, _
            ByVal blnCascadeUpdate As Boolean, _
            ByVal blnCascadeDelete As Boolean _
        ) As String

        Dim objScript As New CYVETO.SQLAuditor.Common.SQLScript
        Dim drvForeignKeyField As DataRowView

        ' The wait cursor covers the whole loop and is set back to the default just before
        ' returning.
        Cursor.Current = Cursors.WaitCursor

        Dim reChangeTable As System.Text.RegularExpressions.Regex
        Dim mclChangeTable As System.Text.RegularExpressions.MatchCollection
        Dim strFKName, strFKTable, strFKColumn As String
        Dim strPKTable, strPKColumn As String
        Dim objFKColumn, objPKColumn As CYVETO.SQLAuditor.Business.Schema.SQLSchemaColumn
        Dim objRelation As CYVETO.SQLAuditor.Business.Schema.SQLSchemaRelation

        'Script Header
        Dim strWarnings() As String = {"** The referenced and referencing columns in the foreign key must be the same data type."}
        ' Either cascade option adds a second warning, growing the array from one element to two
        ' before the header is written.
        If blnCascadeUpdate Or blnCascadeDelete Then
            ReDim Preserve strWarnings(strWarnings.GetUpperBound(0) + 1)
            strWarnings(1) = "** If Error Encountered, no changes have been made:" & vbCrLf _
                & "**" & vbCrLf _
                & "** Usually this is because the relationship cannot be created." & vbCrLf _
                & "** The error will be:" & vbCrLf _
                & "**   Introducing FOREIGN KEY constraint '<constraintname>' on " & vbCrLf _
                & "**   table '<tablename>' may cause cycles or multiple cascade paths." & vbCrLf _
                & "**   Specify ON DELETE NO ACTION or ON UPDATE NO ACTION, or modify other" & vbCrLf _
                & "**   FOREIGN KEY constraints." & vbCrLf _
                & "**" & vbCrLf _
                & "** This is a SQL Server Limitation (from Books Online):" & vbCrLf _
                & "**   The 'ON UPDATE CASCADE' or 'ON DELETE CASCADE' clauses cannot" & vbCrLf _
                & "**   be added to all relationships because a table cannot appear more than" & vbCrLf _
                & "**   one time in a list of all the cascading referential actions that are" & vbCrLf _
                & "**   started by either a DELETE or an UPDATE statement." & vbCrLf _
                & "**" & vbCrLf _
                & "** More information:" & vbCrLf _
                & "**   http://support.microsoft.com/default.aspx?scid=kb;en-us;321843"
        End If
        objScript.AppendHeader(RELATIONSHIP_SCRIPT_TITLE, RELATIONSHIP_SCRIPT_DESC_ADD, strWarnings, True)

        For Each drvForeignKeyField In dvwForeignKeyFields

            'Script Body

            reChangeTable = New System.Text.RegularExpressions.Regex("^(?<table_name>.+)\.(?<column_name>.+)\u0020\((?<datatype>\w+)")
            mclChangeTable = reChangeTable.Matches(drvForeignKeyField("ReferencedTableColumnDatatype").ToString)

            ' Rows whose text does not match the pattern add nothing to the script body.
            If mclChangeTable.Count > 0 Then
                If mclChangeTable(0).Success Then

                    strPKTable = mclChangeTable(0).Groups("table_name").Value
                    strPKColumn = mclChangeTable(0).Groups("column_name").Value

                    strFKTable = drvForeignKeyField("ForeignKeyTable").ToString
                    strFKColumn = drvForeignKeyField("ForeignKeyColumn").ToString

                    ' Name built from both ends of the key, e.g. table OrderLines, column OrderID
                    ' referencing Orders.ID gives FK_OrderLines_OrderID_Orders_ID.
                    strFKName = "FK_" & strFKTable & "_" & strFKColumn & "_" & strPKTable & "_" & strPKColumn

                    objRelation = New Business.Schema.SQLSchemaRelation( _
                        CYVETOGeneral.gstrCnnStrAccessAuditorData, _
                        String.Format("SELECT * FROM [qrySchemaRelationColumnListReferencing] WHERE [RelationName] = '{0}'", String.Empty), _
                        String.Format("SELECT * FROM [qrySchemaRelationColumnListReferenced] WHERE [RelationName] = '{0}'", String.Empty))

                    ' Name, tables and owners are set directly from the parsed row; owners come
                    ' from the current database's table collection, so both table names must be
                    ' found there.
                    objRelation.Name = strFKName
                    objRelation.ReferencedTableName = strPKTable
                    objRelation.TableName = strFKTable
                    objRelation.ReferencedTableOwner = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(strPKTable).Owner
                    objRelation.TableOwner = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(strFKTable).Owner

                    ' The four options come straight from the check boxes, so they apply
                    ' identically to every key created in this run.
                    objRelation.IsChecked = blnEnforceRelationship
                    objRelation.IsUpdateCascade = blnCascadeUpdate
                    objRelation.IsDeleteCascade = blnCascadeDelete
                    objRelation.IsExcludedFromReplication = blnExcludeFromReplication

                    ' Exactly one referencing and one referenced column are added, so each
                    ' generated key covers a single column pair.
                    objFKColumn = New Business.Schema.SQLSchemaColumn(CYVETOGeneral.gstrCnnStrAccessAuditorData)
                    objFKColumn.Name = strFKColumn
                    objFKColumn.ObjectName = strFKTable
                    objRelation.Columns.Add(objFKColumn)

                    objPKColumn = New Business.Schema.SQLSchemaColumn(CYVETOGeneral.gstrCnnStrAccessAuditorData)
                    objPKColumn.Name = strPKColumn
                    objPKColumn.ObjectName = strPKTable
                    objRelation.ColumnsReferenced.Add(objPKColumn)

                    ' Each key is preceded in the script by a comment and a print statement naming
                    ' it.
                    objScript.AppendComment("Table: [" & strFKTable & "], Foreign Key: [" & strFKName & "]", False)
                    objScript.AppendPrintStatement("Creating Foreign Key: " & strFKName)

                    ' The check-existing-data box decides whether the create script validates rows
                    ' already in the tables.
                    If blnCheckExistingData Then
                        objScript.Append(objRelation.Script(Business.Schema.SQLScriptType.Create, Business.Schema.SQLSchemaRelationCheckType.CheckDataIntegrityOnCreate))
                    Else
                        objScript.Append(objRelation.Script(Business.Schema.SQLScriptType.Create, Business.Schema.SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                    End If

                End If
            End If

        Next

        'Summary Print Messages
        '--------------------------------
        If blnCascadeUpdate Then
            ' Each summary line reports the view's full row count.
            objScript.AppendPrintStatement(String.Format("{0} CASCADE UPDATE Relationships added.", dvwForeignKeyFields.Count))
        End If

        If blnCascadeDelete Then
            objScript.AppendPrintStatement(String.Format("{0} CASCADE DELETE Relationships added.", dvwForeignKeyFields.Count))
        End If

        ' Closes the script opened by AppendHeader before the text is returned.
        objScript.AppendFooter()

        Cursor.Current = Cursors.Default

        Return objScript.ToString

    End Function

    ''' <summary>
    ''' Cascade options depend on enforcement: unchecking it clears and disables both cascade boxes,
    ''' while checking it only re-enables them and leaves them unchecked.
    ''' </summary>
    Private Sub chkEnforceRelationship_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkEnforceRelationship.CheckedChanged

        If chkEnforceRelationship.Checked Then
            chkCascadeUpdate.Enabled = True
            chkCascadeDelete.Enabled = True
        Else
            chkCascadeUpdate.Checked = False
            chkCascadeUpdate.Enabled = False
            chkCascadeDelete.Checked = False
            chkCascadeDelete.Enabled = False
        End If

    End Sub

#End Region

#Region " Overrides "

    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        ' With no database selected there is no server whose version could be read.
        Return CYVETO.SQLAuditor.Common.Configuration.IsNoDatabaseSelected OrElse Me.Next_Init()
    End Function

    ''' <summary>
    ''' Base handling runs first, then the script is built and passed on; the result of Next_Action
    ''' does not change what happens next.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        If Me.Next_Action() Then
        End If

    End Sub

    ''' <summary>
    ''' After the base handling, Back always lands on the job selection page.
    ''' </summary>
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        e.TargetPage = Startup.Page04JobSelection
    End Sub

#End Region

End Class
