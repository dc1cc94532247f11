Option Strict On

Namespace Rules

	Partial Public Class SQLAuditorRuleCollection

		''' <summary>
		''' Copies each rule's selection, votes and last result into its tblRule row and writes the
		''' rows to the local data file. Returns the number of rows written.
		''' </summary>
		Public Function SaveToRuleTable() As Integer
			For Each row As RAD.Data.tblRuleDataSet.tblRuleRow In ds.tblRule.Rows
				Dim rule As SQLAuditorRuleBase = GetRule(row.RuleID)
				If rule Is Nothing Then Continue For
				row.HasToBeProcessed = rule.Selected
				row.IsProcessed = rule.IsProcessed
				row.IsEnabled = rule.Enabled
				row.RecordAffected = rule.RuleReportGeneratedResult.RecordsAffected.ToString
				row.ProcessSummary = rule.RuleReportGeneratedResult.Summary
				row.RuleUnselectedReasonID = CShort(rule.UnselectedReasonID)
				row.SelectedTimes = rule.SelectedTimes
				row.ImplementedTimes = rule.ImplementTimes
				row.AgreeTimes = rule.AgreeTimes
				row.DisagreeTimes = rule.DisagreeTimes
				row.TooHardToImplementTimes = rule.TooHardToImplementTimes
				row.IgnoreTimes = rule.IgnoreTimes
				row.DontUnderstandTimes = rule.DontUnderstandTimes
				row.TimeTaken = rule.ProcessTimeTaken
			Next
			Return clsLocalDataHandling.ModifyRuleInAccessDB(ds.tblRule)
		End Function

	End Class

End Namespace
