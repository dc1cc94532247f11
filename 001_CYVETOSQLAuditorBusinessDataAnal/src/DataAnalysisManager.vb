' Sends rule usage, database statistics and rule votes to a web service and fetches per-rule
' analysis figures, all tied to one server and database name. Each public method first calls the
' overridden IsConnectedToInternet, which also submits the offline queue whenever a connection is
' found. When offline, or when starting a call throws, rule usage and votes are handed to
' RuleUsageQueueManager instead. Online calls are asynchronous: each attaches a private callback
' to a service proxy, and the callback re-raises the result as this class's matching public event.
' The retrieval callback also caches the returned table and copies its counts into matching rules
' of CYVETOGeneral.RuleCollection, while CreateInstance and SingleTonDataAnalysisManager manage
' one shared instance.
Imports CYVETO.SQLAuditor.Business.DataAnalysis.RuleUsageLoggingWebService
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Rules

Public Class DataAnalysisManager
    Inherits DataManager

    Protected m_sqlServerName As String = String.Empty
    Protected m_databaseName As String = String.Empty
    ''' <summary>
    ''' Cache of the last retrieved analysis table; it stays Nothing until a retrieval returns a
    ''' result, and while it is set RetrieveRuleUsageDataTable skips the request unless forced.
    ''' </summary>
    Private m_ruleAnalysisDataTable As RuleAnalysis_V2_DataSet.viewRuleAnalysisDataTable = Nothing

#Region " Web Service "

    '''<summary>
    '''結果返回時觸發
    '''</summary>
    Public Event RetrievedRuleUsageDataSetCompleted As GetRuleAnalysisDataSetWithContactIDCompletedEventHandler

    '''<summary>
    '''完成記錄時觸發
    '''</summary>
    Public Event LogRuleUsageDataCompleted As InsertDatabaseAndRuleUsageCompletedEventHandler

    '''<summary>
    '''完成統計時觸發
    '''</summary>
    Public Event LogDatabaseAndStatsCompleted As InsertDatabaseAndStatsCompletedEventHandler

    '''<summary>
    '''完成投票時觸發
    '''</summary>
    Public Event VoteForSingleRuleCompleted As InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventHandler

    '''<summary>
    '''資料統計記錄完成時執行
    '''</summary>
    Private Sub LogDatabaseAndStatsCallback(ByVal sender As Object, ByVal e As InsertDatabaseAndStatsCompletedEventArgs)

        ' The proxy's event arguments pass through unchanged, so subscribers must check e.Error
        ' and e.Result themselves.
        RaiseEvent LogDatabaseAndStatsCompleted(sender, e)

    End Sub

    '''<summary>
    '''記錄規則使用情況完成時執行
    '''</summary>
    Private Sub LogRuleUsageDataCallback(ByVal sender As Object, ByVal e As InsertDatabaseAndRuleUsageCompletedEventArgs)

        RaiseEvent LogRuleUsageDataCompleted(sender, e)

    End Sub

    '''<summary>
    '''投票完成時執行
    '''</summary>
    Private Sub VoteForSingleRuleCallback(ByVal sender As Object, ByVal e As InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventArgs)

        RaiseEvent VoteForSingleRuleCompleted(sender, e)

    End Sub

    '''<summary>
    '''返回結果時執行
    '''</summary>
    Private Sub GetRuleAnalysisDataSetCallback(ByVal sender As Object, ByVal e As GetRuleAnalysisDataSetWithContactIDCompletedEventArgs)

        ' An error or an empty result leaves both the cache and the rule counts untouched, but the
        ' completed event below is still raised so listeners learn the call finished.
        If (e.Error Is Nothing) Then
            If Not (e.Result Is Nothing) Then

                'set datatable
                m_ruleAnalysisDataTable = e.Result.viewRuleAnalysis
                'set rule launch result
                For Each rule As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
                    ' A linear search for each rule, so the work grows as rules times rows; rules
                    ' with no matching row keep their previous counts.
                    Dim analysisRow As RuleAnalysis_V2_DataSet.viewRuleAnalysisRow = FindAnalysisRowByRuleID(m_ruleAnalysisDataTable, rule.RuleIntID)
                    If Not (analysisRow Is Nothing) Then
                        ' Only the selected and implemented counts are null-checked, and a null
                        ' becomes 0; the other counts are read directly.
                        rule.SelectedTimes = CInt(If(analysisRow.IsSelectedTimesNull, 0, analysisRow.SelectedTimes))
                        rule.ImplementTimes = CInt(If(analysisRow.IsImplementedTimesNull, 0, analysisRow.ImplementedTimes))
                        rule.AgreeTimes = analysisRow.AgreeTimes
                        rule.DisagreeTimes = analysisRow.DisagreeTimes
                        rule.TooHardToImplementTimes = analysisRow.TooHardToImplementTimes
                        rule.IgnoreTimes = analysisRow.IgnoreTimes
                        rule.DontUnderstandTimes = analysisRow.DontUnderstandTimes
                        Try
                            ' If reading or converting the opinion ID throws, the agreement state
                            ' falls back to Unknown instead of aborting the loop over the
                            ' remaining rules.
                            rule.RuleAgreementState = CType(analysisRow.RuleOpinionID, Common.ERuleAgreement)
                        Catch
                            rule.RuleAgreementState = Common.ERuleAgreement.Unknown
                        End Try
                    End If
                Next
            End If
        End If

        ' Raised on every completion, whether it succeeded or failed.
        RaiseEvent RetrievedRuleUsageDataSetCompleted(sender, e)

    End Sub

    '''<summary>
    '''創建Webservice
    '''</summary>
    Private Function CreateWebService() As RuleUsageLoggingService

        ' Each public method calls this once per request and attaches its own completed handler to
        ' the proxy it gets back.
        Return WebserviceFactory.CreateWebService

    End Function

    '''<summary>
    '''在分析表中查找標定規則
    '''</summary>
    Private Function FindAnalysisRowByRuleID(ByVal analysisTable As RuleAnalysis_V2_DataSet.viewRuleAnalysisDataTable, ByVal ruleID As Integer) As RuleAnalysis_V2_DataSet.viewRuleAnalysisRow

        ' Returns the first row whose SQLAuditorRuleID matches, or Nothing; for example, rule 7
        ' against rows for rules 3 and 5 yields Nothing.
        For Each row As RuleAnalysis_V2_DataSet.viewRuleAnalysisRow In analysisTable.Rows
            If row.SQLAuditorRuleID = ruleID Then
                Return row
            End If
        Next
        Return Nothing

    End Function

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Stores both names exactly as given; CreateInstance passes the server name through
    ''' DataManager.GetSQLServerName first, but direct construction does not.
    ''' </summary>
    Public Sub New(ByVal sqlServerName As String, ByVal databaseName As String)

        Me.m_sqlServerName = sqlServerName
        Me.m_databaseName = databaseName

    End Sub

#End Region

#Region " Get/Set "

    ''' <summary>
    ''' Nothing until the first retrieval returns a result.
    ''' </summary>
    Public ReadOnly Property RuleAnalysisTable() As RuleAnalysis_V2_DataSet.viewRuleAnalysisDataTable
        Get
            Return Me.m_ruleAnalysisDataTable
        End Get
    End Property

    Public Property SQLServerName() As String
        Get
            Return Me.m_sqlServerName
        End Get
        Set(ByVal Value As String)
            Me.m_sqlServerName = Value
        End Set
    End Property

    Public Property DatabaseName() As String
        Get
            Return Me.m_databaseName
        End Get
        Set(ByVal Value As String)
            Me.m_databaseName = Value
        End Set
    End Property

#End Region

#Region " Public Methods "


    Public Sub LogDatabaseAndStatsAsync(ByVal schemaDataSet As DataSet)

        ' When offline, the statistics are dropped; unlike rule usage they are never queued.
        If Not Me.IsConnectedToInternet Then Exit Sub

        Dim logDataSet As New DataSet

        '0. Add database
        Dim databaseTable As DataTable = MyBase.GenerateDatabaseTable(Me.m_sqlServerName, Me.m_databaseName)
        ' The database table is added only when one is generated, but the schema table is always
        ' added.
        If Not databaseTable Is Nothing Then
            logDataSet.Tables.Add(databaseTable)
        End If

        '1. Add schema
        logDataSet.Tables.Add(MyBase.GenerateDatabaseSchemaTable(schemaDataSet))

        Try
            Dim webservice As RuleUsageLoggingService = Me.CreateWebService()
            AddHandler webservice.InsertDatabaseAndStatsCompleted, AddressOf LogDatabaseAndStatsCallback
            ' This only starts the request; the result arrives through
            ' LogDatabaseAndStatsCallback.
            webservice.InsertDatabaseAndStatsAsync(logDataSet)

        Catch ex As Exception
        Finally

            logDataSet.Dispose()
        End Try


    End Sub

    '''<summary>
    '''異步寫入數據
    '''</summary>
    Public Sub LogRuleUsageDataAsync(ByVal ruleTable As RAD.Data.tblRuleDataSet.tblRuleDataTable)

        'offline
        If Not Me.IsConnectedToInternet Then
            ' Offline, the usage rows are built the same way and queued, to be sent later when
            ' IsConnectedToInternet next finds a connection.
            Dim ruleProcessTable As RuleUsageDataSet.RuleUsageDataTable = MyBase.GenerateRuleProcessTable(ruleTable)
            Dim queueManager As New RuleUsageQueueManager(Me)
            queueManager.AddToQueue(ruleProcessTable)
            Exit Sub
        End If

        'data sets
        Dim logDataSet As New DataSet

        '0. Add database
        Dim databaseTable As DataTable = MyBase.GenerateDatabaseTable(Me.m_sqlServerName, Me.m_databaseName)
        If Not databaseTable Is Nothing Then
            logDataSet.Tables.Add(databaseTable)
        End If

        '1. Add rules
        Dim ruleProcessedTable As RuleUsageDataSet.RuleUsageDataTable = MyBase.GenerateRuleProcessTable(ruleTable)
        logDataSet.Tables.Add(ruleProcessedTable)

        Try
            Dim webservice As RuleUsageLoggingService = Me.CreateWebService()
            AddHandler webservice.InsertDatabaseAndRuleUsageCompleted, AddressOf LogRuleUsageDataCallback
            webservice.InsertDatabaseAndRuleUsageAsync(logDataSet)

        Catch ex As Exception

            'add to queue
            Dim queueManager As New RuleUsageQueueManager(Me)
            ' Only a failure while creating the proxy or starting the call reaches this queue;
            ' errors reported later through the completed event are passed on to listeners, not
            ' queued.
            queueManager.AddToQueue(ruleProcessedTable)

        Finally

            logDataSet.Dispose()
        End Try

    End Sub

    '''<summary>
    '''異步投票
    '''</summary>
    Public Sub VoteForSingleRuleAsync(ByVal ruleID As Integer, ByVal opinionID As Integer, ByVal Comments As String)


        'online
        If IsConnectedToInternet() Then
            Try
                Dim webservice As RuleUsageLoggingService = Me.CreateWebService
                AddHandler webservice.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompleted, AddressOf VoteForSingleRuleCallback
                ' Votes use CYVETOContactIDForLogUsage, while retrieval uses
                ' CYVETOContactID.
                webservice.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactAsync(ruleID, opinionID, Configuration.CYVETOContactIDForLogUsage)

            Catch ex As Exception

                'add to queue
                Dim queueManager As New RuleUsageQueueManager(Me)
                ' The same three values as the online call are queued, so a later submission
                ' carries the same rule, opinion and contact ID.
                queueManager.AddToQueue(ruleID, opinionID, Configuration.CYVETOContactIDForLogUsage)

            End Try

        Else
            'add to queue
            Dim queueManager As New RuleUsageQueueManager(Me)
            ' The offline path queues exactly what the exception path above does.
            queueManager.AddToQueue(ruleID, opinionID, Configuration.CYVETOContactIDForLogUsage)

        End If

    End Sub


    '''<summary>
    '''獲取指定sswcontactID下的所有規則使用的數據
    '''</summary>
    Public Sub RetrieveRuleUsageDataTable(ByVal forceRefresh As Boolean)

        'online
        If Not Me.IsConnectedToInternet Then Exit Sub
        ' Without forceRefresh, an existing cached table ends the call early, so repeated calls
        ' cost nothing; pass True to fetch again.
        If (forceRefresh = False) AndAlso (Not m_ruleAnalysisDataTable Is Nothing) Then Exit Sub

        Try

            Dim webservice As RuleUsageLoggingService = Me.CreateWebService

            'start get data set
            AddHandler webservice.GetRuleAnalysisDataSetWithContactIDCompleted, AddressOf GetRuleAnalysisDataSetCallback
            ' Results are applied to CYVETOGeneral.RuleCollection in
            ' GetRuleAnalysisDataSetCallback.
            webservice.GetRuleAnalysisDataSetWithContactIDAsync(Configuration.CYVETOContactID)

        Catch ex As Exception
            ' A failure to start the retrieval is silent: no event is raised and the cache stays
            ' as it was.
            Return
        End Try

    End Sub

#End Region

#Region " Singleton "

    Shared m_dataAnalysisManager As DataAnalysisManager

    Public Shared Sub CreateInstance(ByVal sqlServerName As String, ByVal databaseName As String)
        ' The first call builds the instance; later calls change the names on that same object, so
        ' every holder of the shared reference sees the new server and database.
        If m_dataAnalysisManager Is Nothing Then
            m_dataAnalysisManager = New DataAnalysisManager(DataManager.GetSQLServerName(sqlServerName), databaseName)
        Else
            m_dataAnalysisManager.m_sqlServerName = DataManager.GetSQLServerName(sqlServerName)
            m_dataAnalysisManager.m_databaseName = databaseName
        End If
    End Sub

    Public Shared ReadOnly Property SingleTonDataAnalysisManager() As DataAnalysisManager
        Get

            If (m_dataAnalysisManager Is Nothing) Then
                ' Reading this before CreateInstance gives an instance with empty names; a later
                ' CreateInstance updates that instance instead of replacing it.
                m_dataAnalysisManager = New DataAnalysisManager(String.Empty, String.Empty)
            End If
            Return m_dataAnalysisManager

        End Get
    End Property

    Public Function Clone() As DataAnalysisManager
        ' Copies only the two names; the cached analysis table and any event subscribers are not
        ' carried over.
        Return New DataAnalysisManager(Me.m_sqlServerName, Me.m_databaseName)
    End Function

#End Region

#Region " Is Connected To Internet "

    Protected Overrides Function IsConnectedToInternet() As Boolean
        ' Every connectivity check in this class therefore also flushes the offline queue, so when
        ' online each public method starts a queue submission before its own request.
        Dim connectedToInternet As Boolean = MyBase.IsConnectedToInternet()
        If connectedToInternet Then
            'if connected to internet, submit offline queue to server
            Dim queueManager As New RuleUsageQueueManager(Me)
            queueManager.SubmitQueueAsync()
        End If
        Return connectedToInternet
    End Function

#End Region

End Class
