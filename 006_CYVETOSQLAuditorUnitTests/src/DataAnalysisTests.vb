Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Common

''' <summary>
''' A rules run's rule usage is queued in a copy of the local data file while offline, sent to the
''' web-service stand-in on this machine once online, and read back as the rule analysis.
''' </summary>
<TestFixture()> _
Public Class DataAnalysisTests

    Private Class OfflineDataAnalysisManager
        Inherits DataAnalysisManager

        Public Sub New()
            MyBase.New("server", "database")
        End Sub

        Protected Overrides Function IsConnectedToInternet() As Boolean
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Runs in an application domain whose settings point the rule-usage service at the stand-in.
    ''' Returns the queued rows, whether the first holds the rule, the rows left after going online,
    ''' and the rule's SelectedTimes in the analysis.
    ''' </summary>
    Public Class Runner
        Inherits MarshalByRefObject

        Private Shared Function QueueRows() As RuleUsageQueueDataSet.RuleUsageQueueDataTable
            Dim queue As New RuleUsageQueueDataSet.RuleUsageQueueDataTable
            DataManager.FillTable(queue, queue.TableName)
            Return queue
        End Function

        Public Function Run(ByVal dataFile As String) As Integer()
            DataFileFixture.UseDataFile(dataFile)
            Dim rule As SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule("RuleObjectNameHasSpace")
            For Each one As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
                one.Selected = one Is rule
            Next
            Dim engine As New RulesEngine
            engine.ProcessRules(True)

            Dim offline As New OfflineDataAnalysisManager
            offline.LogRuleUsageDataAsync(CYVETOGeneral.RuleCollection.RuleTable)
            Dim queue As RuleUsageQueueDataSet.RuleUsageQueueDataTable = QueueRows()
            Dim queued As Integer = queue.Rows.Count
            Dim queuedRule As Integer = CInt(IIf(queued > 0 AndAlso queue(0).RuleIntID = rule.RuleIntID, 1, 0))

            ' Going online sends the queue first; the analysis is read once the queue is gone.
            Dim manager As New DataAnalysisManager("server", "database")
            Dim retrieved As New Threading.AutoResetEvent(False)
            AddHandler manager.RetrievedRuleUsageDataSetCompleted, Sub(sender, e) retrieved.Set()
            manager.RetrieveRuleUsageDataTable(True)
            retrieved.WaitOne(20000)
            For i As Integer = 1 To 40
                If QueueRows().Rows.Count = 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Dim left As Integer = QueueRows().Rows.Count
            manager.RetrieveRuleUsageDataTable(True)
            retrieved.WaitOne(20000)
            Dim selectedTimes As Integer = -1
            If manager.RuleAnalysisTable IsNot Nothing Then
                For Each row As DataRow In manager.RuleAnalysisTable.Select("SQLAuditorRuleID = " & rule.RuleIntID)
                    selectedTimes = CInt(row("SelectedTimes"))
                Next
            End If
            Return New Integer() {queued, queuedRule, left, selectedTimes}
        End Function

        ''' <summary>
        ''' Votes agree and then disagree on one rule, as the vote form sends them, and returns the
        ''' rule's AgreeTimes and DisagreeTimes from the analysis read back.
        ''' </summary>
        Public Function ChangeVote(ByVal dataFile As String) As Integer()
            DataFileFixture.UseDataFile(dataFile)
            Dim rule As SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule("RuleObjectNameHasSpace")
            Dim manager As New DataAnalysisManager("server", "database")
            Dim answered As New Threading.AutoResetEvent(False)
            AddHandler manager.VoteForSingleRuleCompleted, Sub(sender, e) answered.Set()
            AddHandler manager.RetrievedRuleUsageDataSetCompleted, Sub(sender, e) answered.Set()
            manager.VoteForSingleRuleAsync(rule.RuleIntID, ERuleAgreement.Agree, String.Empty)
            answered.WaitOne(20000)
            manager.VoteForSingleRuleAsync(rule.RuleIntID, ERuleAgreement.Disagree, String.Empty)
            answered.WaitOne(20000)
            manager.RetrieveRuleUsageDataTable(True)
            answered.WaitOne(20000)
            Return New Integer() {rule.AgreeTimes, rule.DisagreeTimes}
        End Function

        ''' <summary>
        ''' Queues a vote offline, then goes online twice before the first send is answered, and
        ''' returns the rows left once the queue is sent.
        ''' </summary>
        Public Function GoOnlineTwice(ByVal dataFile As String) As Integer
            DataFileFixture.UseDataFile(dataFile)
            Dim offline As New OfflineDataAnalysisManager
            offline.VoteForSingleRuleAsync(CYVETOGeneral.RuleCollection.GetRule("RuleObjectNameHasSpace").RuleIntID, ERuleAgreement.Agree, String.Empty)
            Dim manager As New DataAnalysisManager("server", "database")
            manager.RetrieveRuleUsageDataTable(True)
            manager.RetrieveRuleUsageDataTable(True)
            For i As Integer = 1 To 40
                If QueueRows().Rows.Count = 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Return QueueRows().Rows.Count
        End Function
    End Class

    Private Shared Function NewStandIn() As StandInDomain
        Return New StandInDomain("CYVETO.RuleUsageLogging.WebService", "SQLAuditorDataAnalysisService.asmx")
    End Function

    <Test()> _
    Public Sub RulesRun_QueuesRuleUsageOffline_SendsItOnline_AndReadsAnalysis()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        Using standIn As StandInDomain = NewStandIn()
            Dim result() As Integer = standIn.Create(Of Runner)().Run(dataFile)
            Assert.AreEqual(1, result(0), "rows queued offline")
            Assert.AreEqual(1, result(1), "the queued row holds the rule run")
            Assert.AreEqual(0, result(2), "rows left after sending")
            Assert.AreEqual(1, result(3), "SelectedTimes in the analysis")
        End Using
        IO.File.Delete(dataFile)
    End Sub

    <Test()> _
    Public Sub GoingOnlineTwiceWhileTheQueueIsSent_EmptiesIt()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        Using standIn As StandInDomain = NewStandIn()
            Assert.AreEqual(0, standIn.Create(Of Runner)().GoOnlineTwice(dataFile), "rows left after sending")
        End Using
        IO.File.Delete(dataFile)
    End Sub

    <Test()> _
    Public Sub ChangedVote_ReplacesTheContactsEarlierVoteInTheAnalysis()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        Using standIn As StandInDomain = NewStandIn()
            Assert.AreEqual(New Integer() {0, 1}, standIn.Create(Of Runner)().ChangeVote(dataFile), "AgreeTimes and DisagreeTimes after agree, then disagree")
        End Using
        IO.File.Delete(dataFile)
    End Sub

End Class
