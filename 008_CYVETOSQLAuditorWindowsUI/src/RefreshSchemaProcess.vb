' Drives a schema refresh and rule-checking run behind a modal progress dialog, with one or both
' of two phases: loading a database's schema into local storage, then running the selected rules.
' ShowProgressForm builds a RefreshSchemaProcess, sets its phase flags and opens a ProgressForm,
' which calls Run through IProgressWorker. Run then calls RetrieveSQLServerDatabaseSchema (or
' SimulateRefreshSchema when no database is selected) and ProcessSelectedRules, reporting through
' ProgressChanged. Cancellation is one Shared flag that Cancel sets and every step polls through
' ForceCancel, so all instances share it. After the dialog closes, ShowProgressForm turns that
' flag and HasException into a DialogResult.
Option Compare Text
Imports CYVETO.Framework.WindowsUI.Threading
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.Framework.Data
Imports TELVIRIX.Scribe.Builder
Imports System.Windows.Forms
Public Class RefreshSchemaProcess
    Implements IProgressWorker


    Private m_serverDatabaseName As String
    Private m_blnHasToLoadSchema As Boolean = False
    Private m_blnHasToProcessRules As Boolean = False
    Private m_hasException As Boolean = False

    Public Property HasToLoadSchema() As Boolean
        Get
            HasToLoadSchema = m_blnHasToLoadSchema
        End Get
        Set(ByVal Value As Boolean)
            m_blnHasToLoadSchema = Value
        End Set
    End Property

    Public Property HasToProcessRules() As Boolean
        Get
            HasToProcessRules = m_blnHasToProcessRules
        End Get
        Set(ByVal Value As Boolean)
            m_blnHasToProcessRules = Value
        End Set
    End Property

    Public Property HasException() As Boolean
        Get
            HasException = m_hasException
        End Get
        Set(ByVal Value As Boolean)
            m_hasException = Value
        End Set
    End Property

    Private Shared isCanceling As Boolean
    ''' <summary>
    ''' Shared cancel flag. Run and Reset clear it, while Cancel, a failed rules pass and a missing
    ''' schema dataset set it.
    ''' </summary>
    Private Shared _shouldCancel As Boolean = False
    ''' <summary>
    ''' Returns the shared flag, and is also handed to the rules engine as its RuleCancel callback
    ''' so the engine can poll for cancellation while it runs.
    ''' </summary>
    Public Function ForceCancel() As Boolean
        Return _shouldCancel
    End Function

    ''' <summary>
    ''' Disables the dialog's cancel button so it can't be pressed twice, then sets both this
    ''' class's flag and MSSQL.HasCanceled so schema loading and rule processing each stop at their
    ''' next check.
    ''' </summary>
    Public Sub Cancel() Implements IProgressWorker.Cancel
        CType(Me.ProgressForm.CancelButton, Button).Enabled = False
        _shouldCancel = True
        MSSQL.HasCanceled = True
        Me.ChangeProgress("Processing is cancelling...", 10)
    End Sub
    Public ReadOnly Property Description() As String Implements IProgressWorker.Description
        Get
            Return m_Description
        End Get
    End Property

#Region "Step one loading schema and preparation for step 2 processing rules"
#Region "Constructor"
    Private m_Description As String = "Refreshing schema"
    Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

    Public Sub New()

    End Sub
#End Region

#Region "Reset"
    'Description: reset the memeber variables
    Public Sub Reset() Implements IProgressWorker.Reset
        ' Clears only the cancel flag. The phase flags, HasException and the description keep
        ' their values.
        _shouldCancel = False
    End Sub
#End Region
    Public Sub SetDescription(ByVal description As String)
        m_Description = description
    End Sub

    Dim dateStart As DateTime

    ''' <summary>
    ''' Returns True for a finished or cancelled run and False only after a caught SqlException.
    ''' Callers find out about cancellation through ForceCancel, not through this return value.
    ''' </summary>
    Public Function Run() As Boolean Implements IProgressWorker.Run
        Dim serverName As String
        Dim databaseName As String
        Dim strExceptionMessage As String = "Processing has failed."

        Dim dateStart As DateTime
        Dim dateFinish As DateTime
        Dim timeTaken As TimeSpan
        Dim dateStartRuleCheck As DateTime
        Dim timeTakenRuleCheck As TimeSpan

        ' Both cancel flags are cleared first, so a cancel from an earlier run can't stop this one
        ' at once.
        MSSQL.HasCanceled = False
        _shouldCancel = False
        Try
            ' With no database selected, fixed names are used only so the error messages below
            ' have something to show, since the simulated path never connects.
            If Common.Configuration.IsNoDatabaseSelected Then
                serverName = "SQLAuditor"
                databaseName = "Northwind"
            Else
                serverName = WorkingDatabaseSettings.ServerName
                databaseName = WorkingDatabaseSettings.DatabaseName
            End If

            ' The prefix is read by every progress message in both phases. It is only non-empty
            ' when both phases run, giving "Part 1 of 2: " and then "Part 2 of 2: ".
            strProcessPart = ""
            If m_blnHasToLoadSchema Then

                If m_blnHasToProcessRules Then
                    strProcessPart = "Part 1 of 2: "
                End If
                Me.SetDescription("Refreshing schema" + IIf(Me.IsUnitTest, " - Unit Testing", String.Empty))
                'set starting time
                dateStart = DateTime.Now
                ' The simulated refresh just raises timed progress events. The real path below
                ' resets the sample-database marker before loading, so a failed or cancelled load
                ' leaves it False.
                If Common.Configuration.IsNoDatabaseSelected Then
                    Me.SimulateRefreshSchema()

                Else
                    Common.Configuration.HasRefreshSchemaForSampleDatabase = False
                    Me.RetrieveSQLServerDatabaseSchema()
                    If Not ForceCancel() Then
                        'if no schema refreshing occurred then the schema we are viewing is the samples db
                        'save config for gui designer to use on next screen
                        If Common.Configuration.IsSampleDatabaseSelected Then
                            Common.Configuration.HasRefreshSchemaForSampleDatabase = True
                        Else
                            Common.Configuration.HasRefreshSchemaForSampleDatabase = False
                        End If
                    End If
                End If

                ' Usage timing is sent only for a schema load that was not cancelled. The time
                ' runs from dateStart to now and so also covers the sample-database bookkeeping.
                If Not ForceCancel() Then
                    dateFinish = DateTime.Now
                    timeTaken = dateFinish.Subtract(dateStart)
                    UsageLogManager.SendUsageLoggingSchemaRefresh(timeTaken)
                End If
            End If
            ' A cancel during schema loading skips rule checking entirely.
            If Not ForceCancel() AndAlso m_blnHasToProcessRules Then
                If m_blnHasToLoadSchema Then
                    strProcessPart = "Part 2 of 2: "
                End If
                Me.SetDescription("Rules checking" + IIf(Me.IsUnitTest, " - Unit Testing", String.Empty))
                dateStartRuleCheck = DateTime.Now
                'Process Rules
                If Not Me.ProcessSelectedRules() Then
                    ' A failed rules pass is treated as a cancel, which skips rule usage logging
                    ' and makes ShowProgressForm return Cancel.
                    _shouldCancel = True
                End If

                If Not ForceCancel() Then
                    dateFinish = DateTime.Now
                    timeTakenRuleCheck = dateFinish.Subtract(dateStartRuleCheck)
                    UsageLogManager.SendUsageLoggingRules(timeTakenRuleCheck, CYVETOGeneral.RuleCollection.GetNumberOfImplementedRules, CYVETOGeneral.RuleCollection.GetNumberOfNotImplementedRules)
                End If
            End If

            If Not Me.IsUnitTest Then
                ' `And` evaluates both operands. The cancel sound plays only when the run was
                ' cancelled and no rules were counted as timed out, and the finished sound plays
                ' in every other case.
                If ForceCancel() And CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber = 0 Then
                    CYVETOSound.playSound(CYVETOGeneral.SoundType.CancelButtonClicked)
                Else
                    CYVETOSound.playSound(CYVETOGeneral.SoundType.LongProcessFinished)
                End If
            End If
            Return True
        Catch ex As SqlClient.SqlException
            ' Known connection error numbers get specific guidance. Other errors fall back on
            ' matching "Timeout expired." in the message text, and anything else shows the full
            ' exception.
            Select Case ex.Number
                Case 17, 233, 17142
                    '17: Server not found or SQL Server does not allow remote connections.
                    '233: Connection to SQL Server'
                    '17142: An attempt to run a query failed because the service does not allow any more connections at this time.
                    strExceptionMessage = "Could not connect to SQL Server '" + serverName + "'" + Environment.NewLine + Environment.NewLine + _
                                        "Please check:" & Environment.NewLine & _
                                        "-  the service is running;" & Environment.NewLine & _
                                        "-  you have access rights."
                    SqlAuditorMessageBox.ShowError(strExceptionMessage)
                Case 4060
                    'Could not connect to database ...!
                    If databaseName = Common.Configuration.SAMPLES_DB_NAME Then
                        strExceptionMessage = "Could not connect to database '" + databaseName + "'" + Environment.NewLine + Environment.NewLine + _
                                                  "Please use 'Tools->Refresh samples' to re-create samples database"
                        SqlAuditorMessageBox.ShowError(strExceptionMessage)
                    Else
                        strExceptionMessage = "Could not connect to database '" + databaseName + "'" + Environment.NewLine + Environment.NewLine + _
                                                  "Please, check it is available."
                        SqlAuditorMessageBox.ShowError(strExceptionMessage)
                    End If
                Case Else
                    If ex.Message.IndexOf("Timeout expired.") >= 0 Then
                        strExceptionMessage = "Could not connect to SQL Server bucause of timeout expired." & _
                        " The timeout period elapsed prior to completion of the operation or the server is not responding." _
                        + Environment.NewLine + Environment.NewLine + _
                        "It is recommended that you back to page 'Select A Data Source' and change the command timeout or " _
                        + "the connection timeout to higher value."
                        SqlAuditorMessageBox.ShowError(strExceptionMessage)
                    Else
                        strExceptionMessage = "There was a problem retrieving schema of database '" + databaseName +
                            "' on SQL Server '" + serverName + "'"
                        SqlAuditorMessageBox.ShowErrorMsg(strExceptionMessage, ex, True)
                    End If
            End Select
            ' Only SqlException is caught here. Any other exception leaves Run without setting
            ' HasException, though the Finally block still runs.
            Me.HasException = True
            Return False 'exit the v-thread
        Finally
            ' Runs on every exit path, including success, cancel, a SqlException and any uncaught
            ' exception, so the global processing flag never stays set.
            CYVETOGeneral.gblnHasToProcess = False  'stop refresh schema processing
        End Try
    End Function

    Private Function ForceClose() As Boolean
        If ForceCancel() Then
            Return True
        End If

        Return False
    End Function

    Private Sub LogRuleUsageDataCallback(ByVal sender As Object, e As DataAnalysis.RuleUsageLoggingWebService.InsertDatabaseAndRuleUsageCompletedEventArgs)
        Dim uniqueID As Object
        If e.Error Is Nothing Then
            uniqueID = e.UserState
        Else
            Dim message As String = e.Error.Message
        End If

    End Sub
    ''' <summary>
    ''' Creates the rule collection lazily. That first-time setup moves progress from 6 to 12, and
    ''' the rule loop's progress then starts after it. Returns the engine's result, with False also
    ''' returned when a cancel arrives right after setup.
    ''' </summary>
    Private Function ProcessSelectedRules() As Boolean
        Dim processor As New RulesEngine
        Dim blnRulesProcessed As Boolean
        Dim progLoadStep As Integer
        progLoadStep = 0
        Dim dataAnalysisManager As DataAnalysis.DataAnalysisManager

        ' Initial Rules
        If CYVETOGeneral.RuleCollection Is Nothing Then
            '10% percent completed - Initial SQL Auditor Rules
            Me.ChangeProgress(strProcessPart + "10% completed - Initial SQL Auditor Rules...", 6)
            CYVETOGeneral.RuleCollection = New SQLAuditorRuleCollection
            If Me.ForceClose Then
                Return False
            End If
            '20% percent completed - Initial SQL Auditor Rules finished
            Me.ChangeProgress(strProcessPart + "20% completed - Initial SQL Auditor Rules finished", 12)
            ' Records where setup left the bar, so per-rule progress starts above 12 instead of
            ' going backwards.
            progLoadStep = 12
        End If

        ' progress stuff
        Randomize()
        ' Adds a random 1 to 7 so the bar moves before the first rule is reported. For example,
        ' after setup with Rnd() = 0.5, loadStep = 12 + Int(4.5) = 16. Without setup it falls
        ' between 1 and 7.
        loadStep = progLoadStep + Int((7 * Rnd()) + 1)

        ' Both hooks must be attached before ProcessRules starts. The event updates the progress
        ' bar, and the delegate lets the engine stop when ForceCancel turns True.
        AddHandler processor.RuleBeforeProcessing, AddressOf ProcessRuleEvent
        processor.RuleCancel = AddressOf ForceCancel

        ' processor.Process function will run at this time
        blnRulesProcessed = processor.ProcessRules(Me.IsUnitTest)

        ' Rule usage is uploaded only after a successful, non-test run. The call is asynchronous,
        ' so Run does not wait for it to finish.
        If blnRulesProcessed AndAlso Not Me.IsUnitTest Then
            dataAnalysisManager = DataAnalysis.DataAnalysisManager.SingleTonDataAnalysisManager.Clone()
            'to prevent using connection in the managet which may be updated by other thread.
            ' using async methods to avoid thread waiting on web service refreshed
            AddHandler dataAnalysisManager.LogRuleUsageDataCompleted, AddressOf LogRuleUsageDataCallback
            dataAnalysisManager.LogRuleUsageDataAsync(CYVETOGeneral.RuleCollection.RuleTable)
        End If


        Return blnRulesProcessed
    End Function
#End Region

#Region "Step 2 - Process Selected Rules"

    Private strProcessPart As String
    ''' <summary>
    ''' Spreads the remaining range (100 - loadStep) evenly over the selected rules. For example,
    ''' with loadStep 15 and 10 of 20 rules done, the text reads 0.15 + 0.5*0.85 = 57.5%, shown as
    ''' "58%" by {1:p0}. The position is 15 + 850/20 = 57.5, and its implicit conversion to Integer
    ''' rounds to 58.
    ''' </summary>
    Private Sub ProcessRuleEvent(ByVal sender As Object, ByVal e As RuleEventArgs)
        Dim strMsg As String
        strMsg = String.Format("{1:p0} completed - Processing Rule [{0}]...", e.RuleIDCurrent, loadStep / 100 + e.RuleProcessedCount / e.RuleSelectedCount * (100 - loadStep) / 100)
        Me.ChangeProgress(strProcessPart + strMsg, loadStep + ((e.RuleProcessedCount * (100 - loadStep)) / e.RuleSelectedCount))
    End Sub


#End Region

#Region "Loading Schema"
#Region "RetrieveSQLServerDatabaseSchema"
    ''' <summary>
    ''' Fills the local schema tables from the working connection in a fixed order: build the schema
    ''' dataset, then version, servers, keys, databases, save, clustered-index candidates and the
    ''' time stamp. A ForceClose check between steps ends the load early on cancel. If it ends
    ''' early, the tables filled so far stay filled and SQLServerCurr is not rebuilt.
    ''' </summary>
    Sub RetrieveSQLServerDatabaseSchema()
        Dim connString As ConnectionStringBuilder
        Dim strServer As String
        Dim strDatabase As String
        Dim strIntegratedSecurity As String
        Dim strUID As String
        Dim strPWD As String
        Dim objSchemaDataSet As DataSet
        Dim _schemaSQLServer As Schema.SQLSchemaServer
        Dim timeTaken As TimeSpan
        Dim dateEnd As DateTime
        Dim dateStart As DateTime

        connString = New ConnectionStringBuilder(WorkingDatabaseSettings.CnnString)
        strServer = connString.DataSource
        strDatabase = connString.DatabaseName
        strIntegratedSecurity = connString.IntegratedSecurity
        strUID = connString.UserID
        ' A password wrapped in double quotes is adjusted before use (see AdjustDatabasePassword).
        strPWD = AdjustDatabasePassword(connString.Password)

        Me.ChangeProgress(Me.strProcessPart + "10% completed - Retrieving Schema Information from " & strDatabase & " on " & strServer & "...", 10)

        'populate global schema table with database

        If strIntegratedSecurity.ToUpper = "SSPI" Then
            ' With integrated security (SSPI, compared case-insensitively) the user name and
            ' password are blanked so that only Windows authentication is used.
            strUID = String.Empty
            strPWD = String.Empty
        End If

        dateStart = DateTime.Now
        ' The start time is taken just before the dataset is built, so the duration recorded at
        ' the end covers the whole load, including the waits on the progress UI.
        objSchemaDataSet = MSSQL.BuildDataSet(strServer, strDatabase, strUID, strPWD, strIntegratedSecurity, False)
        ' A missing dataset is reported as SQLDMONotRegister and treated as a cancel, so Run skips
        ' usage logging and the rules phase.
        If objSchemaDataSet Is Nothing Then
            ShowSQLDMOError(ESQLDMOTester.SQLDMONotRegister)
            _shouldCancel = True
            Exit Sub
        End If

        If Me.ForceClose Then Exit Sub

        ' Reads server information from the local auditor data. Its ProductVersion.Major is passed
        ' below so the server and database tables are filled for that major version.
        _schemaSQLServer = New Schema.SQLSchemaServer(Common.Configuration.CnnStrAccessAuditorData)
        If Me.ForceClose Then Exit Sub


        Me.ChangeProgress(strProcessPart + "40% completed - Retrieving schema version information...", 40)

        ' Each call names the local table, the populate routine and a filter argument, "All" or
        ' the server's major version. The keys are populated before the database list.
        clsLocalDataHandling.PopulateSchemaTable("schemaVersion", "PopulateVersion", "All", True)
        If Me.ForceClose Then Exit Sub

        Me.ChangeProgress(strProcessPart + "50% completed - Retrieving Server Information...", 50)

        clsLocalDataHandling.PopulateSchemaTable("schemaServer", "PopulateServers", _schemaSQLServer.ProductVersion.Major.ToString, True)
        If Me.ForceClose Then Exit Sub

        Me.ChangeProgress(strProcessPart + "60% completed - Retrieving Relationship Information...", 60)
        clsLocalDataHandling.PopulateSchemaTable("schemakeys", "PopulateKeys", "All", True)

        If Me.ForceClose Then Exit Sub

        Me.ChangeProgress(strProcessPart + "70% completed - Retrieving List of Databases on " & strServer & "...", 70)

        'New sample database will cause listing database change for SQL Server

        If Me.ForceClose Then Exit Sub

        clsLocalDataHandling.PopulateSchemaTable("schemaDatabases", "PopulateDatabases", _schemaSQLServer.ProductVersion.Major.ToString, True)

        If Me.ForceClose Then Exit Sub

        'logging for statistic
        Me.ChangeProgress(strProcessPart + "80% completed - Saving Schema Information...", 80)
        If Me.IsUnitTest = False Then
            DataAnalysis.DataAnalysisManager.SingleTonDataAnalysisManager.LogDatabaseAndStatsAsync(objSchemaDataSet)
        End If


        'Save the schema version, server, database tables which use dataset as datasource
        clsLocalDataHandling.SchemaSaveToAccessDatabase(objSchemaDataSet)

        If Me.ForceClose Then Exit Sub

        Me.ChangeProgress(strProcessPart + "90% completed - Retrieving Clustered Index Candidate Columns Statistics...", 90)

        If Me.ForceClose Then Exit Sub

        'Load Clustered Index Candidate Columns
        Cursor.Current = Cursors.WaitCursor
        ' The wait cursor is shown only around this step. If the call throws, the cursor is not
        ' restored to the default.
        Schema.SQLSchemaIndex.PrepareClusteredIndexCandidateColumns()
        Cursor.Current = Cursors.Default

        Me.ChangeProgress(strProcessPart + "95% completed - Finishing...", 95)
        If Me.ForceClose Then Exit Sub

        'will be updated for every time refresh schema
        dateEnd = DateTime.Now
        timeTaken = dateEnd.Subtract(dateStart)
        ' The time stamp is stored against the dataset's "Databases" table, so that table must be
        ' present in the dataset BuildDataSet returned.
        clsLocalDataHandling.SchemaDatabasesTimeUpdate(objSchemaDataSet.Tables("Databases"), timeTaken)

        If Me.ForceClose Then Exit Sub

        objSchemaDataSet = Nothing
        Me.ChangeProgress(strProcessPart + "100% completed - Schema Retrieval Complete.", 100)
        If Me.ForceClose Then Exit Sub

        ' Rebuilding the global server object and resetting its schema makes the rest of the UI
        ' see the tables just saved. This only happens when the whole load finished without a
        ' cancel.
        CYVETOGeneral.SQLServerCurr = New Schema.SQLSchemaServer(Common.Configuration.CnnStrAccessAuditorData)
        CYVETOGeneral.SQLServerCurr.ResetSchema()
    End Sub

#End Region

    ''' <summary>
    ''' Every progress update goes through the ProgressChanged event. The position is an integer
    ''' from 0 to 100, which the listener presumably shows as a percentage.
    ''' </summary>
    Private Sub ChangeProgress(ByVal title As String, ByVal position As Integer)
        RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(title, position))
    End Sub

    ''' <summary>
    ''' Percentage where per-rule progress starts, set in ProcessSelectedRules before any rule event
    ''' fires.
    ''' </summary>
    Dim loadStep As Integer = 0
    Public IsUnitTest As Boolean = False
    Public ProgressForm As ProgressForm

#Region "Simulate Refresh Schema"
    ''' <summary>
    ''' Fakes a schema load with no database, stepping the bar from 30 to 100 with short sleeps.
    ''' Returns False when cancelled. On a normal finish it falls off the end, which yields the
    ''' default False, and Run ignores the result anyway.
    ''' </summary>
    Private Function SimulateRefreshSchema() As Boolean
        Dim arrSteps() As String = {"Simulate Refreshing Schema...", _
                                    "Simulate Dummy Dataset...", _
                       "Retrieving schema version information...", _
                       "Retrieving Server Information...", _
                       "Retrieving Relationship Information...", _
                       "Saving Schema Information...", _
                       "Retrieving Clustered Index Candidate Columns Statistics..."}

        Dim rowProgress As Integer
        Dim intStep As Integer = 1
        Dim intCountSteps As Integer
        Dim initialProgress As Integer = 30
        Dim intCurrentValue As Integer

        intCountSteps = arrSteps.Length
        ' Seven steps over the remaining 70 give 10 per step, so the bar shows 40, 50, ... up to
        ' 100. A step count that doesn't divide 70 evenly would round here, and the cap below
        ' keeps the value at or under 100.
        rowProgress = (100 - initialProgress) / intCountSteps

        For intStep = 1 To intCountSteps
            intCurrentValue = IIf((initialProgress + intStep * rowProgress) > 100, 100, initialProgress + intStep * rowProgress)
            RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(String.Format("{2}{0}% completed - {1}", intCurrentValue, _
                                                                                         arrSteps(intStep - 1), Me.strProcessPart), intCurrentValue))

            ' Only the first step builds the global server object from local data, so the UI has
            ' schema to show even though nothing was retrieved.
            If intStep = 1 Then
                ' slow down because refresh action was too fast , so UI was easy to process
                Threading.Thread.Sleep(1500)
                CYVETOGeneral.SQLServerCurr = New Schema.SQLSchemaServer(Common.Configuration.CnnStrAccessAuditorData)
            Else
                Threading.Thread.Sleep(500)
            End If

            ' Cancellation is checked only after each step's sleep, so a cancel can take up to 1.5
            ' seconds to have an effect.
            If _shouldCancel Then
                Return False
            End If
        Next
        ChangeProgress(Me.strProcessPart + "100% completed - Schema Retrieval Complete.", 100)
    End Function
#End Region

#End Region

#Region "Common Code"

    ''' <summary>
    ''' Returns Abort when the pre-connection test fails or Run hit a SqlException, Cancel when the
    ''' shared cancel flag is set, and Yes otherwise. Cancel is checked before the exception flag.
    ''' </summary>
    Public Shared Function ShowProgressForm(ByVal owner As Form, ByVal loadSchema As Boolean, ByVal processRule As Boolean, Optional ByVal isUnitTest As Boolean = False) As DialogResult
        Dim progForm As ProgressForm
        Dim refreshProcess As RefreshSchemaProcess
        Dim connString As ConnectionStringBuilder
        Dim SQLDMOTestResult As ESQLDMOTester
        Dim strServer As String
        Dim strUsername As String
        Dim strPassword As String

        ' The connection is tested before the dialog opens, and only when a real database is
        ' selected and a schema load is requested. A failure shows its message and returns Abort
        ' without creating a worker.
        If Not Common.Configuration.IsNoDatabaseSelected Then
            If loadSchema Then
                connString = New ConnectionStringBuilder(WorkingDatabaseSettings.CnnString)
                strServer = connString.DataSource
                strUsername = connString.UserID
                strPassword = AdjustDatabasePassword(connString.Password)

                SQLDMOTestResult = SQLDMOWorker.TestConnect(strServer, strUsername, strPassword, connString.IntegratedSecurity)
                If SQLDMOTestResult <> ESQLDMOTester.TestSucceeded Then
                    ShowSQLDMOError(SQLDMOTestResult)
                    Return DialogResult.Abort
                End If
            End If
        End If


        refreshProcess = New RefreshSchemaProcess
        If loadSchema Then
            refreshProcess.HasToLoadSchema = True
        End If

        If processRule Then
            refreshProcess.HasToProcessRules = True
        End If
        refreshProcess.IsUnitTest = isUnitTest
        ' The worker needs its ProgressForm reference before Run starts, because Cancel disables
        ' that form's cancel button.
        progForm = New ProgressForm(refreshProcess, True, True)

        progForm.ShowTimeTaken = True
        progForm.CancelEnabled = True
        progForm.ShowInTaskbar = False
        progForm.ConfirmOnCancel = True

        refreshProcess.ProgressForm = progForm
        ' Centres the dialog over the owner. For example, an owner 600 high with a 200-high dialog
        ' gives Top = owner.Top + CInt(199) = owner.Top + 199.
        If Not (owner Is Nothing) Then
            progForm.Top = owner.Top + CInt((owner.Height - progForm.Height) / 2 - 1)
            progForm.Left = owner.Left + CInt((owner.Width - progForm.Width) / 2 - 1)

        End If
        progForm.ShowDialog()
        ' ShowDialog blocks until Run returns, so both flags are final when they are read here.
        If refreshProcess.ForceCancel() Then
            Return DialogResult.Cancel
        End If
        If refreshProcess.HasException Then
            Return DialogResult.Abort
        End If

        Return DialogResult.Yes
    End Function

    ' for unit test

    Public Shared Function RefreshSchemaAndProcessRuleForUnitTest(ByVal loadSchema As Boolean, ByVal processRule As Boolean) As DialogResult
        ' Points the data layer at the local auditor database and makes sure a server object
        ' exists before the refresh runs.
        RAD.Common.CommonFactory.ConnectionString = Common.Configuration.CnnStrAccessAuditorData
        If CYVETOGeneral.SQLServerCurr Is Nothing Then
            CYVETOGeneral.SQLServerCurr = New Schema.SQLSchemaServer(Common.Configuration.CnnStrAccessAuditorData)
            CYVETOGeneral.SQLServerCurr.Databases.ResetSchema()
        End If

        ' This overwrites the global working connection with the sample database for the rest of
        ' the process, not just for this call.
        WorkingDatabaseSettings.CnnString = Common.Configuration.SampleDatabaseConnectionString
        Return RefreshSchemaProcess.ShowProgressForm(Nothing, loadSchema, processRule, True)
    End Function
#End Region
    ''' <summary>
    ''' Shows the message for a failed connection test or a missing schema dataset. The
    ''' save-password case gets its own form, and a user cancel shows nothing. Every other result
    ''' opens a titled InfoForm.
    ''' </summary>
    Public Shared Sub ShowSQLDMOError(ByVal SQLDMOTestResult As ESQLDMOTester)
        If SQLDMOTestResult = ESQLDMOTester.MSSQLSaveDatabaseNeedPasswordNotReady Then
            Dim notify As New InfoFormToNotifySavePassword
            notify.DetailMessage = SQLDMOWorker.LastExceptionMessage
            notify.ShowDialog()
            Return
        ElseIf SQLDMOTestResult = ESQLDMOTester.UserHasCancelled Then
            Return
        End If

        Dim infoForm = New CYVETO.Framework.WindowsUI.InfoForm
        infoForm.Title = String.Format("{0} {1}", Application.ProductName, New Version(Application.ProductVersion).ToString(2))

        If SQLDMOTestResult = ESQLDMOTester.SQLDMONotRegister Then
            infoForm.Message = My.Resources.SQLAuditorMessageResource.SQLDMONotRegisterMessage
        ElseIf SQLDMOTestResult = ESQLDMOTester.UseSMOConnectToSQLServer2005 Then
            infoForm.Message = My.Resources.SQLAuditorMessageResource.SQLDMOUseSMOConnectToSQLServer2005
        ElseIf SQLDMOTestResult = ESQLDMOTester.ConnectionNeedProtocolsNotEnabled Then
            infoForm.Message = "SQL Auditor Can't connect to your database now, this may because of the required Protocol(s) are disabled." + Environment.NewLine + _
            "Please see http://kb.example/KB.aspx?KBID=Q1525023 for more."
        Else
            ' Unmapped results show the enum name followed by the worker's last exception text.
            infoForm.Message = SQLDMOTestResult.ToString & " - " & SQLDMOWorker.LastExceptionMessage
        End If
        infoForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only a password that starts and ends with a double quote and is blank once the quotes are
    ''' stripped comes back changed. For example, a quoted pair around two spaces returns the two
    ''' spaces. Any other value, quoted or not, is returned exactly as given.
    ''' </summary>
    Private Shared Function AdjustDatabasePassword(ByVal pwd As String) As String
        Dim strPWD As String
        strPWD = pwd
        If strPWD.StartsWith("""") AndAlso strPWD.EndsWith("""") Then
            strPWD = strPWD.Trim(""""c)
            If strPWD.Trim.Length = 0 Then
                Return strPWD
            End If
        End If
        Return pwd
    End Function

End Class
