Imports System.Data.SqlClient
Imports CYVETO.Framework.Registration

Namespace Rules

	''' <summary>
	''' Purpose:	Runs the report of each selected rule of CYVETOGeneral.RuleCollection and records
	''' its result: the rule's problems go to tblReport, and the counts and times to tblRule.
	''' </summary>
	Public Class RulesEngine

		''' <summary>Raised before each selected rule runs.</summary>
		Public Event RuleBeforeProcessing As RuleEventHandler

		''' <summary>Asked before each rule; True stops the run.</summary>
		Public RuleCancel As RuleCancelDelegate

		''' <summary>
		''' Returns False when RuleCancel stopped the run. A rule whose query times out is counted
		''' in ProcessingTimeoutRulesNumber and left unprocessed; any other SQL Server error ends
		''' the run and reaches the caller.
		''' </summary>
		Public Function ProcessRules(ByVal isUnitTest As Boolean) As Boolean
			Dim rules As SQLAuditorRuleCollection = CYVETOGeneral.RuleCollection
			Dim selectedCount As Integer = rules.GetNumberOfSelectedRules()
			Dim processedCount As Integer = 0

			rules.ResetReportGenerateResult()
			clsLocalDataHandling.ModifyDataInAccessDB("DELETE FROM tblReport", CommandType.Text)

			For Each rule As SQLAuditorRuleBase In rules
				If rule.Selected AndAlso rule.Enabled Then
					RaiseEvent RuleBeforeProcessing(Me, New RuleEventArgs(rule.RuleID, processedCount, selectedCount))
					If RuleCancel IsNot Nothing AndAlso RuleCancel() Then
						Return False
					End If

					rule.IsUnitTest = isUnitTest
					Dim started As DateTime = DateTime.Now
					Try
						If rule.IsDisabledInUnregisteredVersion AndAlso g_RegoStatus <> RegistrationStatus.Registered Then
							rule.SetUnregisteredMessage()
							rule.RuleReportGeneratedResult.Summary = String.Empty
						Else
							Dim result As ReportGenerateResult = rule.ReportGenerate()
							rule.RuleReportGeneratedResult.Summary = If(result Is Nothing, String.Empty, result.Summary)
						End If
						rule.IsProcessed = True
					Catch ex As SqlException When ex.Message.IndexOf("Timeout expired") >= 0
						rules.ProcessingTimeoutRulesNumber += 1
						rule.RuleReportGeneratedResult.Summary = ex.Message
					End Try
					rule.ProcessTimeTaken = CInt(DateTime.Now.Subtract(started).TotalSeconds)
					processedCount += 1
				End If
			Next

			rules.CalculateProblemsForEachRule()
			rules.SaveToRuleTable()
			Return True
		End Function

	End Class

End Namespace
