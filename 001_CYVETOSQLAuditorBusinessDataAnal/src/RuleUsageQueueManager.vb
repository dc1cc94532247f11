' Buffers rule-usage records in a local queue table and forwards them to a logging web service.
' Either AddToQueue overload turns its input into queue rows stamped with the current server and
' database names, then writes them with UpdateDataTable. SubmitQueueAsync loads the stored queue,
' converts it back to rule-usage rows, packs them with a database table into one DataSet and
' starts an asynchronous insert. SubmitQueueDataCallback deletes the stored queue only when the
' service reports a positive result. The queue cache and syncing flag are Shared, so all instances
' share one submission at a time.
Imports CYVETO.SQLAuditor.Business.DataAnalysis.RuleUsageLoggingWebService

Public Class RuleUsageQueueManager
    Inherits DataManager

    ''' <summary>
    ''' Supplies the server and database names written onto every queued row and sent along with
    ''' each submission.
    ''' </summary>
    Private m_dataAnalysisManager As DataAnalysisManager = Nothing


    Public Sub New(ByVal dam As DataAnalysisManager)
        m_dataAnalysisManager = dam
    End Sub

#Region " Queueing stuff "

    ''' <summary>
    ''' Shared cache filled by SubmitQueueAsync; it stays set until the callback runs, so
    ''' RemoveQueue deletes the same rows that were sent.
    ''' </summary>
    Private Shared m_queueTable As RuleUsageQueueDataSet.RuleUsageQueueDataTable = Nothing
    ''' <summary>
    ''' Set just before the asynchronous call starts and cleared by the callback or by a failure to
    ''' start; while it is True, further submissions return at once.
    ''' </summary>
    Private Shared m_isSyncing As Boolean = False

    Public Sub AddToQueue(ByVal ruleUsageTable As RuleUsageDataSet.RuleUsageDataTable)

        Dim queueTable As RuleUsageQueueDataSet.RuleUsageQueueDataTable = RuleUsageDataTable_TO_RuleUsageQueueDataTable(ruleUsageTable)
        UpdateDataTable(queueTable, queueTable.TableName)

    End Sub

    Public Sub AddToQueue(ByVal ruleID As Integer, ByVal opinionID As Integer, ByVal cyvetoContactID As Integer)

        Dim queueTable As New RuleUsageQueueDataSet.RuleUsageQueueDataTable, queueRow As RuleUsageQueueDataSet.RuleUsageQueueRow = queueTable.NewRuleUsageQueueRow()
        queueRow.IsImplemented = False
        queueRow.IsSelected = False
        queueRow.RuleOpinionID = opinionID
        ' CShort throws OverflowException for any ID outside -32768 to 32767, so the row is never
        ' stored.
        queueRow.RuleIntID = CShort(ruleID)
        queueRow.SQLServerName = m_dataAnalysisManager.SQLServerName
        queueRow.DatabaseName = m_dataAnalysisManager.DatabaseName
        queueRow.CYVETOContactID = cyvetoContactID
        queueRow.CYVETOLoginString = "-"
        queueTable.AddRuleUsageQueueRow(queueRow)
        UpdateDataTable(queueTable, queueTable.TableName)

    End Sub

    Public Sub SubmitQueueAsync()
        Dim intRowsReturned As Integer = 0

        If Not IsConnectedToInternet() Then
            Return
        End If

        If m_isSyncing Then
            Return
        End If

        'get the latest set of stuff
        If m_queueTable Is Nothing Then
            m_queueTable = New RuleUsageQueueDataSet.RuleUsageQueueDataTable
            ' Only a fresh load sets a row count. If the cache is already filled, the count stays
            ' 0 and the Else branch drops the cache. For example, a call made after an errored
            ' send clears it, and the following call reloads from storage.
            intRowsReturned = FillTable(m_queueTable, m_queueTable.TableName)
        End If
        'check the number of rows that were retrieved
        '     If something was returned then update the webservice
        If intRowsReturned > 0 Then
            Dim dsUpdate As New DataSet

            ' When this returns Nothing, the DataSet carries only the usage table.
            Dim databaseTable As DataTable = GenerateDatabaseTable(m_dataAnalysisManager.SQLServerName, m_dataAnalysisManager.DatabaseName)
            If Not databaseTable Is Nothing Then
                dsUpdate.Tables.Add(databaseTable)
            End If

            Dim ruleUsageTable As RuleUsageDataSet.RuleUsageDataTable = RuleUsageQueueDataTable_TO_RuleUsageDataTable(m_queueTable)

            dsUpdate.Tables.Add(ruleUsageTable)

            Try
                m_isSyncing = True
                Dim webservice As RuleUsageLoggingService = WebserviceFactory.CreateWebService()

                ' Each submission makes a new service object and attaches the handler to it.
                AddHandler webservice.InsertDatabaseAndRuleUsageCompleted, AddressOf SubmitQueueDataCallback

                webservice.InsertDatabaseAndRuleUsageAsync(dsUpdate)
            Catch
                ' Reached only when creating or starting the call fails; clearing the flag lets a
                ' later call retry.
                m_isSyncing = False
            Finally
                ' The tables stay: the asynchronous call serializes the DataSet after this returns.
                dsUpdate.Dispose()
            End Try
        Else
            m_queueTable = Nothing
        End If
    End Sub

    Private Sub SubmitQueueDataCallback(ByVal sender As Object, ByVal e As InsertDatabaseAndRuleUsageCompletedEventArgs)
        If e.Error Is Nothing Then
            ' Only a result above zero counts as delivered; zero or an error leaves the stored
            ' queue intact.
            If e.Result > 0 Then    'the select on the webservice returned something.
                'ok, the queue was actually sent, so just remove the sucka from the database now
                RemoveQueue()
            End If
        End If
        ' Cleared on every outcome, so rows that failed to send remain queued for a later
        ' submission.
        m_isSyncing = False
    End Sub

    Private Sub RemoveQueue()

        ' Delete only marks the rows; the UpdateDataTable call below removes them from storage.
        For Each row As DataRow In m_queueTable.Rows
            row.Delete()
        Next
        Dim intRowsReturned As Integer = UpdateDataTable(m_queueTable, m_queueTable.TableName)

        ' If storage reports no rows affected, the cache is kept rather than reset.
        If intRowsReturned > 0 Then
            m_queueTable = Nothing
        End If

    End Sub


#End Region

#Region " Data conversions "

    Private Function RuleUsageQueueDataTable_TO_RuleUsageDataTable(ByVal queueTable As RuleUsageQueueDataSet.RuleUsageQueueDataTable) As RuleUsageDataSet.RuleUsageDataTable

        Dim ruleUsageTable As New RuleUsageDataSet.RuleUsageDataTable, ruleUsageRow As RuleUsageDataSet.RuleUsageRow, queueRow As RuleUsageQueueDataSet.RuleUsageQueueRow

        For Each queueRow In queueTable.Rows
            ruleUsageRow = ruleUsageTable.NewRuleUsageRow()
            ruleUsageRow.RuleID = queueRow.RuleIntID
            ruleUsageRow.RuleOpinionID = queueRow.RuleOpinionID
            ruleUsageRow.IsSelected = queueRow.IsSelected
            ruleUsageRow.IsImplemented = queueRow.IsImplemented
            ' The queue has no columns for these, so fixed values fill them; server and database
            ' names travel in the separate database table instead.
            ruleUsageRow.ProcessedDatabaseID = 0
            ruleUsageRow.RuleOptions = String.Empty
            ruleUsageRow.CYVETOContactID = queueRow.CYVETOContactID
            ruleUsageTable.AddRuleUsageRow(ruleUsageRow)
        Next

        Return ruleUsageTable
    End Function

    Private Function RuleUsageDataTable_TO_RuleUsageQueueDataTable(ByVal ruleUsageTable As RuleUsageDataSet.RuleUsageDataTable) As RuleUsageQueueDataSet.RuleUsageQueueDataTable

        Dim queueTable As New RuleUsageQueueDataSet.RuleUsageQueueDataTable, queueRow As RuleUsageQueueDataSet.RuleUsageQueueRow, ruleUsageRow As RuleUsageDataSet.RuleUsageRow

        For Each ruleUsageRow In ruleUsageTable.Rows
            queueRow = queueTable.NewRuleUsageQueueRow()
            ' Server and database come from the manager, not from the incoming rows, and the login
            ' string is fixed.
            queueRow.RuleIntID = CShort(ruleUsageRow.RuleID)
            queueRow.SQLServerName = m_dataAnalysisManager.SQLServerName
            queueRow.DatabaseName = m_dataAnalysisManager.DatabaseName
            queueRow.RuleOpinionID = ruleUsageRow.RuleOpinionID
            queueRow.IsSelected = ruleUsageRow.IsSelected
            queueRow.IsImplemented = ruleUsageRow.IsImplemented
            queueRow.CYVETOContactID = ruleUsageRow.CYVETOContactID
            queueRow.CYVETOLoginString = "-"
            queueTable.AddRuleUsageQueueRow(queueRow)
        Next

        Return queueTable

    End Function

#End Region

End Class
