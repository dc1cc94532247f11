' Builds a single-row usage record and, only when configuration allows sending, passes it to a
' Logger that sends it asynchronously. Each public entry point picks a job type and forwards its
' time and rule counts to the private sender, which builds the row with CreateUsageLogTable. When
' the send completes, LogCompleted writes the outcome to Trace.
Option Compare Text
Option Strict On
Option Explicit On 

Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports CYVETO.Framework.UsageLogging
Imports CYVETO.SQLAuditor.Common

Public Class UsageLogManager

#Region " Class Methods "

  ''' <summary>
  ''' Sends a License job with a zero duration and zero rule counts, exactly as
  ''' SendUsageLoggingLogon does.
  ''' </summary>
  Public Shared Sub SendUsageLogging()

    SendUsageLogging(UsageLogJobType.License, New TimeSpan, 0, 0)

  End Sub

  Public Shared Sub SendUsageLoggingLogon()

    SendUsageLogging(UsageLogJobType.License, New TimeSpan, 0, 0)

  End Sub

  Public Shared Sub SendUsageLoggingSchemaRefresh(ByVal timeTake As TimeSpan)

    SendUsageLogging(UsageLogJobType.RefreshSchema, timeTake, 0, 0)

  End Sub

  Public Shared Sub SendUsageLoggingRules(ByVal timeTake As TimeSpan, ByVal rulesSucceed As Integer, ByVal rulesFailed As Integer)

    SendUsageLogging(UsageLogJobType.Rules, timeTake, rulesSucceed, rulesFailed)

  End Sub

  Private Shared Sub SendUsageLogging(ByVal jobType As UsageLogJobType, ByVal timeTake As TimeSpan, ByVal rulesSucceed As Integer, ByVal rulesFailed As Integer)

    ' When sending is not allowed, nothing is built, so no table or logger is created.
    If Configuration.AllowSendUsageLogToCYVETO Then
      'create the data table containing the single row of usage data
      Dim dtUsage As DataTable = CreateUsageLogTable(jobType, timeTake, rulesSucceed, rulesFailed)
      'create a new logger with the required data

      Dim Logger As New Logger(dtUsage)

      'send the logging info
      AddHandler Logger.LogCompleted, AddressOf LogCompleted
      ' LogAsync returns before the send finishes, so the handler must be attached first to
      ' receive the result.
      Logger.LogAsync()
    End If

  End Sub

  'to be called when the logging has completed
  Private Shared Sub LogCompleted(ByVal sender As Object, ByVal args As LogCompletedEventArgs)

    Const SUCCESS As String = "Success"

    'write the result to the log
    Dim strMessage As String
    ' Under Option Compare Text this comparison ignores case, so "SUCCESS" also counts as success.
    If args.Result = SUCCESS Then
      strMessage = args.Result
    ElseIf args.LoggingException Is Nothing Then
      strMessage = args.Result & Environment.NewLine & "No exception message."
    Else
      strMessage = args.Result & Environment.NewLine & args.LoggingException.Message
    End If
    Trace.WriteLine(strMessage)
  
  End Sub

  Private Shared Function CreateUsageLogTable() As DataTable
    Return CreateUsageLogTable(UsageLogJobType.License, New TimeSpan, 0, 0)
  End Function

  Private Shared Function CreateUsageLogTable(ByVal jobType As UsageLogJobType, ByVal timeTake As TimeSpan) As DataTable
    Return CreateUsageLogTable(jobType, timeTake, 0, 0)
  End Function

  'create a usage logging table
  Private Shared Function CreateUsageLogTable(ByVal jobType As UsageLogJobType, ByVal timeTake As TimeSpan, ByVal rulesSucceed As Integer, ByVal rulesFailed As Integer) As DataTable
    Dim data As New UsageLogDataset
    Dim dtNorreTor As New UsageLogDataset.NorreTorDataTable
    'name is very important - determines xml root node
    dtNorreTor.TableName = "NorreTor"
    Dim rNorreTor As UsageLogDataset.NorreTorRow = dtNorreTor.NewNorreTorRow
    With rNorreTor
      ' Joins machine, domain and user with backslashes, such as "PC1\CORP\jsmith".
      .UserName = Environment.MachineName & "\" & Environment.UserDomainName & "\" & Environment.UserName
      .IsTrial = Not Configuration.IsRegistered
      .DateCreated = Date.Now
      .Version = New Version(Application.ProductVersion).ToString(2)

      .JobType = jobType.ToString
      ' Only hours, minutes and seconds are kept: a span of 1 day 2:03:04.5 is stored as 02:03:04
      ' on 1 January 1900.
      .TimeTake = New DateTime(1900, 1, 1, timeTake.Hours, timeTake.Minutes, timeTake.Seconds)
      .RulesSucceed = rulesSucceed
      .RulesFailed = rulesFailed
    End With

    'add the filled line to the table
    dtNorreTor.AddNorreTorRow(rNorreTor)

    Return dtNorreTor
  End Function

#End Region

End Class
