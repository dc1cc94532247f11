' Serves as the abstract base for audit rules: it holds rule metadata, user options, vote counts
' and run timing on top of RuleBase. Subclasses write findings into tblReport through the
' InsertReportRow overloads during ReportGenerate. The default ScriptGenerate then reads the rows
' for this RuleID back and prints them as a fixed-width table inside a SQL script.
' GetSQLScriptBuilder ties each script builder to GeneratedResultType. Vote keeps the in-memory
' vote counters in step with the cached vote store.
Option Compare Text

Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.Common
Imports System.Data.SqlClient
Imports CYVETO.SQLAuditor.Common

Namespace Rules
Public MustInherit Class SQLAuditorRuleBase
    Inherits RuleBase

#Region "Base Classes"
    Private mIsUnitTest As Boolean = False
    ''' <summary>
    ''' Reads and writes the strRuleID field that report inserts and GetReportTable use to tag and
    ''' filter rows.
    ''' </summary>
    Public Property RuleID() As String
        Get
            Return strRuleID
        End Get
        Set(ByVal Value As String)
            strRuleID = Value
        End Set
    End Property
    Public Property RuleTitle() As String
        Get
            Return mstrRuleTitle
        End Get
        Set(ByVal Value As String)
            mstrRuleTitle = Value
        End Set
    End Property

    Public Property RuleDescription() As String
        Get
            Return mstrRuleDescription
        End Get
        Set(ByVal Value As String)
            mstrRuleDescription = Value
        End Set
    End Property
    Public Property ScriptActionDescription() As String
        Get
            Return mstrScriptActionDescription
        End Get
        Set(ByVal Value As String)
            mstrScriptActionDescription = Value
        End Set
    End Property
    Public Property ReasonURL() As String
        Get
            Return mstrReasonURL
        End Get
        Set(ByVal Value As String)
            mstrReasonURL = Value
        End Set
    End Property
    Public Property CategoryName() As String
        Get
            Return mstrCategoryName
        End Get
        Set(ByVal Value As String)
            mstrCategoryName = Value
        End Set
    End Property
    Public Property CategoryID() As Integer
        Get
            Return mintCategoryID
        End Get
        Set(ByVal Value As Integer)
            mintCategoryID = Value
        End Set
    End Property
    Public Property IsUnitTest() As Boolean
        Get
            Return mIsUnitTest
        End Get
        Set(ByVal Value As Boolean)
            mIsUnitTest = Value
        End Set
    End Property

    Private mblnSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mblnSelected
        End Get
        Set(ByVal Value As Boolean)
            mblnSelected = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to Script, so a new rule reports IsRunScript True and its script builders receive
    ''' True.
    ''' </summary>
    Private mGeneratedResultType As EGeneratedRuleResult = EGeneratedRuleResult.Script
    Private mblnProcess As Boolean = False
#End Region

#Region "Script Options"


    Public Overridable ReadOnly Property WizardDescription() As String
        Get
            Return String.Empty
        End Get
    End Property

    Public Property GeneratedResultType() As EGeneratedRuleResult
        Get
            Return mGeneratedResultType
        End Get
        Set(ByVal Value As EGeneratedRuleResult)
            mGeneratedResultType = Value
        End Set
    End Property

    Public Property IsProcessed() As Boolean
        Get
            Return mblnProcess
        End Get
        Set(ByVal Value As Boolean)
            mblnProcess = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the Script type counts here; ScriptWithoutBackup and Report both give False.
    ''' </summary>
    Public ReadOnly Property IsRunScript() As Boolean
        Get
            Return (GeneratedResultType = EGeneratedRuleResult.Script)
        End Get
    End Property



    ''' <summary>
    ''' Any type except Report counts as a wizard run, so Script and ScriptWithoutBackup both give
    ''' True.
    ''' </summary>
    Public ReadOnly Property IsRunWizard() As Boolean
        Get
            Return (GeneratedResultType <> EGeneratedRuleResult.Report)
        End Get
    End Property

    Public Overridable ReadOnly Property WillConnectSQLServer() As Boolean
        Get
            Return False
        End Get
    End Property

    Private m_unselectedReasonID As Integer = 0
    ''' <summary>
    ''' Returns the numeric value of the current RuleAgreementState.
    ''' </summary>
    Public ReadOnly Property UnselectedReasonID() As Int32
        Get
            Return RuleAgreementState
        End Get
    End Property

    Private m_ruleIntID As Integer = 0
    Public Property RuleIntID() As Int32
        Get
            Return m_ruleIntID
        End Get
        Set(ByVal Value As Int32)
            m_ruleIntID = Value
        End Set
    End Property
#End Region


#Region "Rule Option overrides must add rule to rule options combo"


    ''' <summary>
    ''' Most rules support both script and report output, so the default is True.
    ''' </summary>
    Public Overridable ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True 'most rules support script and report output
        End Get
    End Property

    'Checked by SQLAuditor ante script or wizard executed 
    Public Overridable ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal Value As Boolean)
            m_Enabled = Value
        End Set
    End Property
    Public Property OrderIndex() As Integer
        Get
            Return m_OrderIndex
        End Get
        Set(ByVal Value As Integer)
            m_OrderIndex = Value
        End Set
    End Property

    ReadOnly Property RuleOption() As RuleOptionBase
        Get
            Return m_ruleOption
        End Get
    End Property

    ''' <summary>
    ''' Option loading and saving succeed by default and reset does nothing; rules with options
    ''' override all three.
    ''' </summary>
    Public Overridable Function LoadRuleOptions() As Boolean
        Return True
    End Function

    Public Overridable Function SaveRuleOptions() As Boolean
        Return True
    End Function

    Public Overridable Sub ResetRuleOptions()
        'nothing to do
    End Sub

#End Region


#Region "Agreement status"


    ''' <summary>
    ''' Counts only the five vote categories; SelectedTimes and ImplementTimes are tracked
    ''' separately.
    ''' </summary>
    Public ReadOnly Property TotalTimes() As Integer
        Get
            Return AgreeTimes + DisagreeTimes + TooHardToImplementTimes + IgnoreTimes + DontUnderstandTimes
        End Get
    End Property

    Private m_totalTimes As Integer = 0

    Public Property SelectedTimes() As Integer
        Get
            Return m_selectedTimes
        End Get
        Set(ByVal Value As Integer)
            m_selectedTimes = Value
        End Set
    End Property
    Private m_selectedTimes As Integer = 0

    Public Property ImplementTimes() As Integer
        Get
            Return m_implementTimes
        End Get
        Set(ByVal Value As Integer)
            m_implementTimes = Value
        End Set
    End Property
    Private m_implementTimes As Integer = 0

    Public Property IsImplemented() As Boolean
        Get
            Return m_isImplemented
        End Get
        Set(ByVal Value As Boolean)
            m_isImplemented = Value
        End Set
    End Property
    Private m_isImplemented As Boolean = False

    Public Property AgreeTimes() As Integer
        Get
            Return m_agreeTimes
        End Get
        Set(ByVal Value As Integer)
            m_agreeTimes = Value
        End Set
    End Property
    Private m_agreeTimes As Integer = 0

    Public Property DisagreeTimes() As Integer
        Get
            Return m_disagreeTimes
        End Get
        Set(ByVal Value As Integer)
            m_disagreeTimes = Value
        End Set
    End Property
    Private m_disagreeTimes As Integer = 0

    Public Property TooHardToImplementTimes() As Integer
        Get
            Return m_tooHardToImplementTimes
        End Get
        Set(ByVal Value As Integer)
            m_tooHardToImplementTimes = Value
        End Set
    End Property
    Private m_tooHardToImplementTimes As Integer = 0

    Public Property IgnoreTimes() As Integer
        Get
            Return m_ignoreTimes
        End Get
        Set(ByVal Value As Integer)
            m_ignoreTimes = Value
        End Set
    End Property
    Private m_ignoreTimes As Integer = 0

    Public Property DontUnderstandTimes() As Integer
        Get
            Return m_DontUnderstand
        End Get
        Set(ByVal Value As Integer)
            m_DontUnderstand = Value
        End Set
    End Property
    Private m_DontUnderstand As Integer = 0

    Public Property RuleAgreementState() As ERuleAgreement
        Get
            Return m_ruleAgreementState
        End Get
        Set(ByVal Value As ERuleAgreement)
            m_ruleAgreementState = Value
        End Set
    End Property
    Private m_ruleAgreementState As ERuleAgreement = ERuleAgreement.NoVote

    ''' <summary>
    ''' Returns a fraction from 0 to 1, not a percentage. NoVote gives -1 before any count is
    ''' checked, and zero votes gives 0. For example, 3 agrees out of 12 total votes gives 0.25.
    ''' </summary>
    Public ReadOnly Property RuleAgreementPercent() As Double
        Get
            If RuleAgreementState = ERuleAgreement.NoVote Then Return -1
            If TotalTimes = 0 Then Return 0 'No vote
            Return (AgreeTimes * 1.0 / TotalTimes)
        End Get
    End Property

    ''' <summary>
    ''' Uses the same -1 and 0 rules as the agreement figure. For example, 2 implementations out of
    ''' 8 selections gives 0.25.
    ''' </summary>
    Public ReadOnly Property RuleImplementationPercent() As Double
        Get
            If RuleAgreementState = ERuleAgreement.NoVote Then Return -1
            If SelectedTimes = 0 Then Return 0
            Return (ImplementTimes * 1.0 / SelectedTimes)
        End Get
    End Property

    ''' <summary>
    ''' For a positive contact ID, the stored vote decides the action: a first vote is inserted, and
    ''' a changed vote is updated, with the old category's counter reduced unless the old vote was
    ''' NotCurrentlyImplemented. For any contact ID, the state is then set and the new category's
    ''' counter is raised. For example, changing from Disagree to Agree lowers DisagreeTimes by 1
    ''' and raises AgreeTimes by 1, so TotalTimes stays the same.
    ''' </summary>
    Public Sub Vote(ByVal contactID As Int32, ByVal ruleAgreement As ERuleAgreement, ByVal Comments As String)

        Dim oldAgreement As ERuleAgreement
        If contactID > 0 Then
            oldAgreement = RuleVoteCachedDataBusiness.GetLastVote(RuleIntID, contactID)
            If oldAgreement = ERuleAgreement.NoVote Then
                'Do not voter for this rule before, then add 
                RuleVoteCachedDataBusiness.InsertVote(RuleIntID, contactID, ruleAgreement, Comments)
            Else
                ' Leaving here on a repeated identical vote stops it from being counted twice and
                ' leaves the state untouched.
                If ruleAgreement = oldAgreement Then
                    Exit Sub
                End If
                ' A NotCurrentlyImplemented vote never raised a counter, so nothing is subtracted
                ' before the update.
                If oldAgreement = ERuleAgreement.NotCurrentlyImplemented Then
                    RuleVoteCachedDataBusiness.UpdateVote(RuleIntID, contactID, ruleAgreement, Comments)
                Else

                    'Minus 1 for last vote 
                    If oldAgreement = ERuleAgreement.Agree Then
                        AgreeTimes -= 1
                    ElseIf oldAgreement = ERuleAgreement.Disagree Then
                        DisagreeTimes -= 1
                    ElseIf oldAgreement = ERuleAgreement.TooHardToImplement Then
                        TooHardToImplementTimes -= 1
                    ElseIf oldAgreement = ERuleAgreement.Ignore Then
                        IgnoreTimes -= 1
                    ElseIf oldAgreement = ERuleAgreement.DontUnderstand Then
                        DontUnderstandTimes -= 1
                    End If
                    RuleVoteCachedDataBusiness.UpdateVote(RuleIntID, contactID, ruleAgreement, Comments)
                End If
            End If
        End If
        ' This line is also reached for a contact ID of zero or less, so such votes change the
        ' in-memory state and counts without touching the store. NoVote and
        ' NotCurrentlyImplemented set the state but raise no counter.
        RuleAgreementState = ruleAgreement
        'Add current vote 
        If ruleAgreement = ERuleAgreement.Agree Then
            AgreeTimes += 1
        ElseIf ruleAgreement = ERuleAgreement.Disagree Then
            DisagreeTimes += 1
        ElseIf ruleAgreement = ERuleAgreement.TooHardToImplement Then
            TooHardToImplementTimes += 1
        ElseIf ruleAgreement = ERuleAgreement.Ignore Then
            IgnoreTimes += 1
        ElseIf ruleAgreement = ERuleAgreement.DontUnderstand Then
            DontUnderstandTimes += 1
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the contact has a stored vote other than NoVote. For a contact ID of zero
    ''' or less, no Return runs, so the function gives Boolean's default, False.
    ''' </summary>
    Public Function ChangeVote(ByVal contactID As Int32) As Boolean
        If contactID > 0 Then
            Dim oldAgreement As ERuleAgreement = RuleVoteCachedDataBusiness.GetLastVote(RuleIntID, contactID)
            If oldAgreement = ERuleAgreement.NoVote Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

#End Region

#Region "Process Time Taken"
    Public Property ProcessTimeTaken() As Integer
        Get
            Return m_timeTaken
        End Get
        Set(ByVal Value As Integer)
            m_timeTaken = Value
        End Set
    End Property
    Private m_timeTaken As Integer = 0

    Public ReadOnly Property ProcessTimeTakenString() As String
        Get
            'Convert ProcessTimeValue to MM:SS format
            If m_timeTaken = -1 Then
                Return "-"
            Else
                ' Treats the value as seconds. For example, 125 gives (125 - 5) / 60 = 2 and a
                ' remainder of 5, so the result is "02:05". Minutes are not capped, so 6000 gives
                ' "100:00".
                Return String.Format("{0}:{1}", ((m_timeTaken - (m_timeTaken Mod 60)) / 60).ToString.PadLeft(2, "0"), (m_timeTaken Mod 60).ToString.PadLeft(2, "0"))
            End If
        End Get
    End Property

    Public Property HTMLMessageWhyScriptCantAlwaysRun() As String
        Get
            Return m_htmlScriptLimitation
        End Get
        Set(ByVal Value As String)
            m_htmlScriptLimitation = Value
        End Set
    End Property
    Private m_htmlScriptLimitation As String = String.Empty
    ''' <summary>
    ''' (Read Only) ONLY Return the first Url begin with "http://",  THERE CAN BE ONLY ONE
    ''' </summary>
    Public ReadOnly Property ScriptLimitationKBUrl() As String
        Get
            Dim urlStartIndex As Integer
            Dim stringBegin As String = "http://"
            urlStartIndex = Me.HTMLMessageWhyScriptCantAlwaysRun.ToLower().IndexOf(stringBegin)
            If urlStartIndex >= 0 Then
                Dim urlText As String = Me.HTMLMessageWhyScriptCantAlwaysRun.Substring(urlStartIndex)
                Dim urlParts() As String = urlText.Split(New String() {" ", Environment.NewLine}, StringSplitOptions.None)
                Return urlParts(0)
            Else
                Return String.Empty
            End If
        End Get
    End Property
#End Region

    Private m_needToRefreshSchemaBeforeGenerateScript As Boolean = False
    Public Property NeedToRefreshSchemaBeforeGenerateScript() As Boolean
        Get
            Return Me.m_needToRefreshSchemaBeforeGenerateScript
        End Get
        Set(ByVal Value As Boolean)
            Me.m_needToRefreshSchemaBeforeGenerateScript = Value
        End Set
    End Property

    Public ReadOnly Property NeedToRefreshSchemaString() As String
        Get
            Return "Please run the script for this rule individually - you may need to refresh schema before run the script."
        End Get
    End Property

#Region "Style 1"
    Public Sub New()
        ' Every rule starts with an empty report result, so callers can read it before any report
        ' has run.
        Me.RuleReportGeneratedResult = New ReportGenerateResult
    End Sub
    Protected Function GetSQLScriptBuilder() As SQLScript
        ' The builder's flag is False only for ScriptWithoutBackup and True for every other result
        ' type.
        Return New SQLScript(GeneratedResultType <> EGeneratedRuleResult.ScriptWithoutBackup)
    End Function

    Private m_Enabled As Boolean = False
    ''' <summary>
    ''' Rules start disabled, with an order index of -1 until one is assigned.
    ''' </summary>
    Private m_OrderIndex As Integer = -1

    Public Function GetReportTable() As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportDataTable
        ' The shared connection string is set only when it is still empty, so a value configured
        ' earlier is kept.
        If CommonFactory.ConnectionString = String.Empty Then
            CommonFactory.ConnectionString = CYVETO.SQLAuditor.Common.Configuration.CnnStringForNorreTorData2002
        End If

        Dim reportService As tblReportService
        Dim mtblReport As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet
        reportService = New tblReportService
        mtblReport = New CYVETO.SQLAuditor.RAD.Data.tblReportDataSet
        ' Each call fills a fresh dataset with only the rows tagged with this rule's RuleID.
        reportService.GetByRuleID(mtblReport, Me.RuleID)

        Return mtblReport.tblReport
    End Function

    'Output report result base on tblReport, it will be call be rulebase after run report   
    Public Overrides Function ReportGenerate() As ReportGenerateResult

    End Function
    Public Overloads Overrides Function ScriptGenerate() As String
        ' The default titles are "Table Name" for the name column and "Description" for the
        ' summary column.
        Return ScriptGenerate("Description")
    End Function
    Public Overloads Function ScriptGenerate(ByVal descriptTitle As String) As String
        Return ScriptGenerate("Table Name", descriptTitle)
    End Function

    'Output script base on tblReport
    Public Overloads Function ScriptGenerate(ByVal nameTitle As String, ByVal descriptTitle As String) As String
        Dim sqlScript As SQLScript = GetSQLScriptBuilder()

        sqlScript.AppendHeader(Me.RuleTitle, ScriptActionDescription, Nothing, True)
        Dim rptTable As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportDataTable = Me.GetReportTable()


        '- Calculate the column width
        Dim nameColWidth As Int32 = 0
        Dim summaryColWidth As Int32 = 0
        Dim tblReportRow As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportRow
        For Each tblReportRow In rptTable
            If tblReportRow.Name.Length > nameColWidth Then
                nameColWidth = tblReportRow.Name.Length
            End If
            If tblReportRow.Summary.Length > summaryColWidth Then
                summaryColWidth = tblReportRow.Summary.Length
            End If
        Next
        ' Each column is at least as wide as its title, so a short or empty report still lines up
        ' under the header.
        If nameColWidth < nameTitle.Length Then
            nameColWidth = nameTitle.Length
        End If
        If summaryColWidth < descriptTitle.Length Then
            summaryColWidth = descriptTitle.Length
        End If

        ' Two spaces of padding separate the name column from the summary.
        nameColWidth = nameColWidth + 2

        ' The doubled braces stay literal. A width of 12 gives "{0,-12}{1,-24}", which pads
        ' summaries to 24 characters; longer summaries are printed in full.
        Dim lineFormat As String = String.Format("{{0,-{0}}}{{1,-24}}", nameColWidth)
        ' The longest summary sets only the dash line's length. For example, a name column of 12
        ' and a longest summary of 50 give 62 dashes.
        Dim lineLength As Int32 = nameColWidth + summaryColWidth


        '- Header
        sqlScript.AppendPrintStatement(String.Format(lineFormat, nameTitle, descriptTitle))

        ' Padding a single dash with dashes produces a rule exactly lineLength characters long.
        sqlScript.AppendPrintStatement("-".PadLeft(lineLength, "-"))

        '- Content
        Dim tblReportRowView As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportRow
        For Each tblReportRowView In rptTable
            sqlScript.AppendPrintStatement(String.Format(lineFormat, tblReportRowView.Name, tblReportRowView.Summary))
        Next

        '- Footer
        sqlScript.AppendPrintStatement("-".PadLeft(lineLength, "-"))
        ' The footer says "Table" or "Tables" only when the name title contains "table" in any
        ' case. The plural needs more than one row, so zero rows print "Total 0 Table".
        If (nameTitle.ToLower.IndexOf("table") >= 0) Then
            sqlScript.AppendPrintStatement(String.Format("Total {0} Table{1}", rptTable.Rows.Count, IIf(rptTable.Rows.Count > 1, "s", String.Empty)))
        Else
            sqlScript.AppendPrintStatement(String.Format("Total {0}", rptTable.Rows.Count))
        End If


        Return sqlScript.ToString()
    End Function
    Protected Friend Sub SetUnregisteredMessage()
        ' Writes a single tblReport row that marks this rule as disabled, leaving ObjectID and
        ' Name unset.
        Dim connection As OleDbConnection = New OleDbConnection(CYVETO.SQLAuditor.Business.CYVETOGeneral.gstrCnnStrAccessAuditorData)
        Dim sql As String = "INSERT INTO tblReport (CategoryID, Summary, RuleID) " & _
                                     "VALUES (?, ?, ?)"
        Dim command As OleDbCommand = New OleDbCommand(sql, connection)

        Try
            With command.Parameters
                ' OleDb binds "?" placeholders by position, so these Add calls must stay in the
                ' same order as the column list; the parameter names are not used for matching.
                .Add("@CategoryID", CategoryID)
                .Add("@Summary", "This rule is disabled in the unregistered version of SQL Auditor.")
                .Add("@RuleID", RuleID)
            End With

            connection.Open()
            command.ExecuteNonQuery()
        Finally
            ' The connection is closed even when opening or the insert throws.
            connection.Close()
        End Try
    End Sub

#End Region

#Region "Base methods"
    ''' <summary>
    ''' Opens a new connection to the working database on each call and returns the first column of
    ''' the first row. The Finally block closes the connection after the value is read or an error
    ''' occurs.
    ''' </summary>
    Protected Function ExecuteScalarOnCurrentSQLServer(ByVal sql As String) As Object
        '- Create connection
        Dim connection As SqlConnection = New SqlConnection(WorkingDatabaseSettings.CnnString)
        Dim command As SqlCommand = New SqlCommand(sql, connection)

        '- Execute statement
        Try
            connection.Open()
            Return command.ExecuteScalar()
        Finally
            connection.Close()
        End Try
    End Function

    Protected Function IsSystemStoreProcedure(ByVal StoreProcedureName As String) As Boolean
        'Not handling < SS-2005...
        If Not CYVETO.SQLAuditor.Common.Configuration.IsSQLServer2005 Then
            Return False
        End If

        Dim listALLSystemStoreProcedures As String() = My.Resources.SQLAuditorBusinessResource.SystemStoredProcedureNames.Split(","c)

        For Each item As String In listALLSystemStoreProcedures
            ' The resource list is split on commas, and each entry is trimmed and lowercased
            ' before comparing, so " sp_Who " matches "sp_who".
            If item.ToLower.Trim = StoreProcedureName.ToLower.Trim Then
                Return True
            End If
        Next

        Return False

    End Function

    Protected Function IsSQLDeployImplementedTable(ByVal table As CYVETO.SQLAuditor.Business.Schema.SQLSchemaTable) As Boolean


        ' The match ignores case, so any casing of _zsDataVersion is treated as this kind of
        ' table.
        If table.Name.ToLower = "_zsDataVersion".ToLower Then
            Return True
        End If

        Return False

    End Function
#Region "InsertNewrecord"
    Protected Function GetBlankReportRow() As tblReportDataSet.tblReportRow
        ' The data table is created on first use, and the row it returns is new and not yet added
        ' to that table.
        If tblReport Is Nothing Then
            tblReport = New tblReportDataSet.tblReportDataTable
        End If

        Return tblReport.NewtblReportRow
    End Function

    Protected Function InsertReportRow(ByVal row As tblReportDataSet.tblReportRow) As Boolean

        ' Passes the row's fields to the local data store and returns whatever that insert
        ' reports.
        Return clsLocalDataHandling.InsertReportNewRecord( _
             row.ObjectID(), row.Name(), _
             row.CategoryID(), row.Summary(), _
             row.RuleID(), row.ParentName(), _
             row.ObjectName())
    End Function

    Protected Function InsertReportRow(ByVal ObjectID As String, ByVal Name As String, ByVal Summary As String, ByVal ParentName As String, ByVal ObjectName As String) As Boolean
        Dim rowReport As tblReportDataSet.tblReportRow

        rowReport = GetBlankReportRow()
        ' The object ID arrives as a string and is converted to Int32, so a non-numeric value
        ' throws before anything is inserted.
        rowReport.ObjectID = CType(ObjectID, Int32)
        rowReport.Name = Name
        ' Category and rule ID always come from this rule, so every row is tagged for
        ' GetReportTable to find later.
        rowReport.CategoryID = CategoryID
        rowReport.Summary = Summary
        rowReport.RuleID = RuleID
        rowReport.ParentName = ParentName
        rowReport.ObjectName = ObjectName

        Return InsertReportRow(rowReport)
    End Function

    Protected Function InsertReportRow(ByVal ObjectID As String, ByVal Name As String, ByVal Summary As String) As Boolean
        ' Parent and object names default to empty strings.
        Return InsertReportRow(ObjectID, Name, Summary, String.Empty, String.Empty)
    End Function
    Protected Function InsertReportRow(ByVal Name As String, ByVal Summary As String) As Boolean
        ' Rows without an object use the ID "0".
        Return InsertReportRow("0", Name, Summary)
    End Function
#End Region

#End Region

End Class

End Namespace
