' Builds one rule object per known row of the local tblRule table and keeps the rules sorted by
' SortOrder. It also tracks each rule's run results and tallies, and builds a display table from
' them. The constructor fills the dataset and then creates the rules. After an audit run,
' ResetReportGenerateResult clears per-rule results, CalculateProblemsForEachRule counts report
' rows per rule and updates the selected and implemented tallies, and GenerateRuleTableForDisplay
' rebuilds the display rows and the RuleCheckingResults counters. Option Compare Text makes the
' string comparisons below, such as RuleID matching, case-insensitive.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO
Imports CYVETO.Framework.Data
Imports QryRulesAll
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Common.Const_AppConn

Namespace Rules

	Partial Public Class SQLAuditorRuleCollection
		Inherits CollectionBase

		''' <summary>
		''' Positional access; positions follow the OrderIndex ordering that LoadRules sets up, not
		''' the order of rows in tblRule.
		''' </summary>
		Default Public Shadows ReadOnly Property Item(ByVal intIndex As Integer) As IRule
			Get
				Return CType(List.Item(intIndex), IRule)
			End Get
		End Property

		''' <summary>
		''' Linear search by RuleID. Because of Option Compare Text the match ignores case. The
		''' first match wins, and Nothing is returned when no rule has that ID.
		''' </summary>
		Default Public Shadows ReadOnly Property Item(ByVal pstrKeyFind As String) As IRule
			Get
				' ...so you can just loop through the array to find the right one
				Dim nextRule As IRule

				For Each nextRule In List
					If nextRule.RuleID = pstrKeyFind Then
						Return nextRule
					End If
				Next

				Return Nothing
			End Get
		End Property

		''' <summary>
		''' Backing field for the counters filled by GenerateRuleTableForDisplay, which replaces it
		''' with a new instance on every call, so a reference taken earlier stops reflecting later
		''' runs.
		''' </summary>
		Private m_ruleResults As RuleCheckingResults
		Public Property RuleProcessedResult() As RuleCheckingResults
			Get
				Return m_ruleResults
			End Get
			Set(ByVal Value As RuleCheckingResults)
				m_ruleResults = Value
			End Set
		End Property

#Region " ctors "
		'Add Rule object manully here
		'This is expence to add new rule, but the real way
		'to manager rule will mess up Security info, can not
		'called services to retreive data for other rules, but
		'the rule itself. So, now, let's go with the normal way.
		' will put the add rule object programmic at the last step, trace to find all the service file,
		'instantiate object call, is this one listed in service.
		Public ProcessingTimeoutRulesNumber As Integer = 0
		''' <summary>
		''' ResetReportGenerateResult sets both counters to zero; no other code in this class
		''' changes them.
		''' </summary>
		Public ProcessingAdventureRulesNumber As Integer = 0
		'************
		Public Sub New()
			' Order matters: LoadRules iterates ds.tblRule, which LoadRuleDataSet fills.
			LoadRuleDataSet()
			LoadRules()
		End Sub

#End Region

#Region " methods "

		''' <summary>
		''' Appends without checking OrderIndex; LoadRules calls it only when the new rule sorts
		''' after every existing one.
		''' </summary>
		Public Shadows Sub Add(ByVal pruleNew As IRule)
			List.Add(pruleNew)
		End Sub

		Public Sub Remove(ByVal pintIndex As Integer)
			List.RemoveAt(pintIndex)
		End Sub

		''' <summary>
		''' Relies on each enum member's name being the RuleID string stored on the rule.
		''' </summary>
		Public Function GetRule(ByVal enumRuleId As ERuleID) As SQLAuditorRuleBase
			Return GetRule(enumRuleId.ToString)
		End Function

		''' <summary>
		''' Returns Nothing when no rule matches; a found IRule that is not a SQLAuditorRuleBase
		''' makes the cast throw.
		''' </summary>
		Public Function GetRule(ByVal RuleId As String) As SQLAuditorRuleBase
			Return CType(Me.Item(RuleId), SQLAuditorRuleBase)
		End Function

		''' <summary>
		''' Returns the first rule whose OrderIndex equals the argument, or Nothing when none does.
		''' </summary>
		Public Function GetRule(ByVal orderIndex As Integer) As SQLAuditorRuleBase
			Dim rb As SQLAuditorRuleBase
			For Each rb In Me
				If rb.OrderIndex = orderIndex Then
					Return rb
				End If
			Next
			Return Nothing
		End Function

		''' <summary>
		''' Maps each tblRule row to a rule class, copies its stored settings and history onto the
		''' rule, and inserts the rule in OrderIndex order.
		''' </summary>
		Private Sub LoadRules()
			Dim categoryDataSet As New CYVETO.SQLAuditor.RAD.Data.tblRuleCategoryDataSet
			Dim categoryService As New CYVETO.SQLAuditor.RAD.BusinessService.tblRuleCategoryService
			' Categories are loaded once so each rule can resolve its category name by ID.
			categoryService.GetAll(categoryDataSet)
			Dim enumRuleId As ERuleID
			Dim drRule As CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet.tblRuleRow
			Dim rule As SQLAuditorRuleBase
			For Each drRule In ds.tblRule
				rule = Nothing
				' Parsing ignores case. A RuleID that names no ERuleID member throws and stops the
				' whole load, so Case Else only sees enum members without a class here.
				enumRuleId = CType(System.Enum.Parse(GetType(ERuleID), drRule.RuleID, True), ERuleID)
				Select Case enumRuleId
						'Please refer to data.tblRule Control
						'Convention
					Case ERuleID.RuleObjectPrefixViolatesConvention : rule = New RuleObjectPrefixViolatesConvention
						'Naming and Design
					Case ERuleID.RuleObjectNameHasSpace : rule = New RuleObjectNameHasSpace
					Case ERuleID.RuleObjectNameIsReservedWord : rule = New RuleObjectNameIsReservedWord
						'Datatypes and Nullability
					Case ERuleID.RuleDatatypeNvarcharToVarchar, ERuleID.RuleDatatypeNtextToText, ERuleID.RuleDatatypeNcharToChar, ERuleID.RuleDatatypeBitToSmallInt : rule = New RuleDatatypeCheck
					Case ERuleID.RuleBitColumnAllowsNull, ERuleID.RuleCharNoNullAllowEmptyString, ERuleID.RuleCharAllowNullNoEmptyString, ERuleID.RuleCharNoEmptyStringCheckConstraint : rule = New RuleConstraintCheck
					Case ERuleID.RuleDatatypeDatetimeToSmalldatetime : rule = New RuleDatatypeDatetimeToSmalldatetime
					Case ERuleID.RuleRowguidColumnHasIndex : rule = New RuleRowguidColumnHasIndex
						'Indexes, Keys and Constraints
					Case ERuleID.RuleTableMissingClusteredIndex : rule = New RuleTableMissingClusteredIndex
					Case ERuleID.RuleTableMissingPrimaryKey : rule = New RuleTableMissingPrimaryKey
					Case ERuleID.RuleTableMissingTimestamp : rule = New RuleTableMissingTimestamp
					Case ERuleID.RuleTableMissingLastModified : rule = New RuleTableMissingLastModified
					Case ERuleID.RuleTableMissingStandardColumns : rule = New RuleTableMissingStandardColumns
					Case ERuleID.RuleRowWontFitOnPage : rule = New RuleRowWontFitOnPage
					Case ERuleID.RuleTableLongName : rule = New RuleTableLongName
						'Storage
					Case ERuleID.RuleFillFactorNotStandard : rule = New RuleFillFactorNotStandard
					Case ERuleID.RuleDataTypeIntegerPrimaryKeyToIdentity : rule = New RuleDataTypeIntegerPrimaryKeyToIdentity

						'Data Integrity
					Case ERuleID.RuleRelationMissingNotForReplication, ERuleID.RuleRelationUsingNotForReplication, ERuleID.RuleRelationUsingOnUpdateCascade, ERuleID.RuleRelationUsingOnDeleteCascade, ERuleID.RuleRelationMissingOnDeleteCascade, ERuleID.RuleRelationMissingOnUpdateCascade : rule = New RuleRelationshipCheck(drRule.RuleID)
					Case ERuleID.RuleDataReferentialIntegrityCheck : rule = New RuleDataReferentialIntegrityCheck
					Case ERuleID.RuleDataStartsWithEmptyLine : rule = New RuleDataStartsWithEmptyLine
					Case ERuleID.RuleDataStartsWithSpace : rule = New RuleDataStartsWithSpace
						'Check date data
					Case ERuleID.RuleDateDataViolatesUserSettings : rule = New RuleDateDataViolatesUserSettings

						'Stored Procedures
					Case ERuleID.RuleObjectNameUnsynchronizedWithScript : rule = New RuleObjectNameUnsynchronizedWithScript
					Case ERuleID.RuleObjectIsOwnedByDbo : rule = New RuleObjectIsOwnedByDbo
					Case ERuleID.RuleProcMissingStandardDescription : rule = New RuleProcMissingStandardDescription
					Case ERuleID.RuleProcStartsWithSystemPrefix : rule = New RuleProcStartsWithSystemPrefix
						'Misc
					Case ERuleID.RuleDbCollationVsServerCollation : rule = New RuleDbCollationVsServerCollation
					Case ERuleID.RuleDbCollationVsUserDefinedCollation : rule = New RuleDbCollationVsUserDefinedCollation
					Case ERuleID.RuleObjectNameInvalidCharacters : rule = New RuleObjectNameInvalidCharacters
					Case ERuleID.RuleDataPickupEmptyStringInRequiredCharField : rule = New RuleDataPickupEmptyStringInRequiredCharField

						'** new added rule
					Case ERuleID.RuleColumnConsistentPrimaryKey : rule = New RuleColumnConsistentPrimaryKey
					Case ERuleID.RuleColumnPrimaryKeyAsRowGuid : rule = New RuleColumnPrimaryKeyAsRowGuid
					Case ERuleID.RuleCheckInvalidCharactersInData : rule = New RuleCheckInvalidCharactersInData
					Case ERuleID.RuleDataImageReplaceWithURL : rule = New RuleDataImageReplaceWithURL
					' The rule stays Nothing, so the row is skipped and only logged below.
					Case Else
						Trace.WriteLine(String.Format("Rule '{0}' was not found!", drRule.RuleID))

				End Select
				If Not rule Is Nothing Then
					rule.RuleID = drRule.RuleID
					rule.Selected = drRule.HasToBeProcessed
					' The row's CategoryID must exist in tblRuleCategory, otherwise
					' FindByCategoryID gives Nothing and reading CategoryName fails.
					rule.CategoryName = categoryDataSet.tblRuleCategory.FindByCategoryID(drRule.CategoryID).CategoryName
					rule.CategoryID = drRule.CategoryID
					rule.ReasonURL = If(drRule.IsReasonURLNull, String.Empty, drRule.ReasonURL)
					rule.RuleTitle = drRule.Title
					rule.RuleDescription = If(drRule.IsDescriptionNull, String.Empty, drRule.Description)
					rule.ScriptActionDescription = If(drRule.IsScriptActionDescriptionNull, String.Empty, drRule.ScriptActionDescription)
					rule.Enabled = drRule.IsEnabled
					rule.OrderIndex = drRule.SortOrder
					rule.IsProcessed = False
					' WizardDescription must hold the name of an EGeneratedRuleResult member (case
					' ignored), or the parse throws.
					rule.GeneratedResultType = CType(System.Enum.Parse(GetType(EGeneratedRuleResult), drRule.WizardDescription, True), EGeneratedRuleResult)
					rule.EnumRuleId = CType(System.Enum.Parse(GetType(ERuleID), drRule.RuleID, True), ERuleID)
					rule.RuleIntID = drRule.RuleIntID

					rule.ImplementTimes = drRule.ImplementedTimes
					' SelectedTimes becomes the larger of the two stored counts, with a floor of
					' 1. For example, selected 3 and implemented 5 gives 5, and 0 and 0 gives 1.
					If drRule.SelectedTimes > drRule.ImplementedTimes Then
						rule.SelectedTimes = drRule.SelectedTimes
					Else
						rule.SelectedTimes = drRule.ImplementedTimes
					End If
					If rule.SelectedTimes < 1 Then
						rule.SelectedTimes = 1
					End If
					rule.AgreeTimes = drRule.AgreeTimes
					rule.DisagreeTimes = drRule.DisagreeTimes
					rule.TooHardToImplementTimes = drRule.TooHardToImplementTimes
					rule.IgnoreTimes = drRule.IgnoreTimes
					rule.DontUnderstandTimes = drRule.DontUnderstandTimes
					' If reading or converting the stored reason ID fails, the agreement state
					' falls back to Unknown instead of aborting the load.
					Try
						rule.RuleAgreementState = CType(drRule.RuleUnselectedReasonID, ERuleAgreement)
					Catch
						rule.RuleAgreementState = ERuleAgreement.Unknown
					End Try
					' Restores the previous run's record count and summary, using 0 and an empty
					' string when the stored values are null.
					If drRule.IsRecordAffectedNull Then
						rule.RuleReportGeneratedResult.RecordsAffected = 0
					Else
						rule.RuleReportGeneratedResult.RecordsAffected = CType(drRule.RecordAffected, Integer)
					End If
					If drRule.IsProcessSummaryNull Then
						rule.RuleReportGeneratedResult.Summary = String.Empty
					Else
						rule.RuleReportGeneratedResult.Summary = drRule.ProcessSummary
					End If

					' Called only after RuleID and the other identifying fields are set on the
					' rule.
					rule.LoadRuleOptions()
					rule.HTMLMessageWhyScriptCantAlwaysRun = drRule.HTMLMessageWhyScriptCantAlwaysRun
					' When the column is null, the rule keeps its own default for this flag.
					If Not drRule.IsShouldRefreshSchemaBeforeGenerateScriptNull Then
						rule.NeedToRefreshSchemaBeforeGenerateScript = drRule.ShouldRefreshSchemaBeforeGenerateScript
					End If

					rule.ProcessTimeTaken = drRule.TimeTaken

					'Add to collection following OrderIndex
					Dim isAdded As Boolean = False
					Dim i As Integer
					For i = 0 To Count - 1
						If rule.OrderIndex < CType(Me.Item(i), SQLAuditorRuleBase).OrderIndex Then
							Me.InnerList.Insert(i, rule)
							isAdded = True
							Exit For
						End If
					Next
					If Not isAdded Then
						Me.Add(rule)
					End If
				Else
					Debug.WriteLine(DateTime.Now.ToString & " unknown rule: " & drRule.RuleID)
				End If
			Next
		End Sub

#End Region

#Region "Calculating rule run result"

		''' <summary>
		''' Filled once in the constructor; RuleTable exposes this same table.
		''' </summary>
		Private ds As RAD.Data.tblRuleDataSet
		Private Sub LoadRuleDataSet()
			ds = New RAD.Data.tblRuleDataSet
			' Reads every column of tblRule from the local Access database.
			clsLocalDataHandling.GetTableFromAccessDB(ds.tblRule, "select * from tblRule", CommandType.Text)
		End Sub

		Public ReadOnly Property RuleTable() As RAD.Data.tblRuleDataSet.tblRuleDataTable
			Get
				Return ds.tblRule
			End Get
		End Property

		Private m_rulesAllTable As QryRulesAll.qryRulesAllDataTable
		''' <summary>
		''' Every read rebuilds the table and replaces RuleProcessedResult as a side effect.
		''' </summary>
		Public ReadOnly Property RuleTableForDisplay() As QryRulesAll.qryRulesAllDataTable
			Get
				GenerateRuleTableForDisplay()
				Return m_rulesAllTable
			End Get
		End Property

#End Region

#Region " Calculate Rule Info "

		''' <summary>
		''' True as soon as any selected rule has been processed.
		''' </summary>
		Public ReadOnly Property HasBeenProcessed() As Boolean
			Get
				For Each rbase As SQLAuditorRuleBase In Me
					If rbase.Selected AndAlso rbase.IsProcessed Then
						Return True
					End If
				Next
				Return False
			End Get
		End Property

#End Region

#Region " Save Process Result "

		''' <summary>
		''' Options are saved first, then the display table and counters are recomputed, then the
		''' result of SaveToRuleTable is returned.
		''' </summary>
		Public Function SaveAll() As Integer
			SaveRuleOptions()
			GenerateRuleTableForDisplay()
			Return SaveToRuleTable()
		End Function

		Private Sub SaveRuleOptions()
			Dim rule As SQLAuditorRuleBase
			For Each rule In Me
				If Not rule.RuleOption Is Nothing Then
					rule.SaveRuleOptions()
				End If
			Next
		End Sub

		''' <summary>
		''' Until a run updates them, every rule reports zero records, the cancelled summary and
		''' IsProcessed False.
		''' </summary>
		Public Sub ResetReportGenerateResult()
			ProcessingTimeoutRulesNumber = 0 'Set to zero before processing
			ProcessingAdventureRulesNumber = 0
			Dim rule As SQLAuditorRuleBase
			For Each rule In Me
				rule.RuleReportGeneratedResult.RecordsAffected = 0
				rule.RuleReportGeneratedResult.Summary = "This rule processing was cancelled"
				rule.IsProcessed = False
			Next
		End Sub

		''' <summary>
		''' Problem counts come from the rows in tblReport whose RuleID equals the rule's ID.
		''' </summary>
		Public Sub CalculateProblemsForEachRule()
			Dim rb As SQLAuditorRuleBase
			Dim problemCount As Integer

			Dim reportDataSet As RAD.Data.tblReportDataSet
			Dim reportService As New RAD.BusinessService.tblReportService
			reportDataSet = New RAD.Data.tblReportDataSet
			reportService.GetAll(reportDataSet)

			For Each rb In Me
				' Calculate the problems number
				problemCount = reportDataSet.tblReport.Select(String.Format("{0}='{1}'", RAD.DatabaseSchema.tblReportTable.RuleID.ToString, rb.RuleID)).Length
				rb.RuleReportGeneratedResult.RecordsAffected = problemCount
				' As there best idea to handle implibit and explicit agree
				If rb.Selected Then
					rb.SelectedTimes += 1
					' In selected Mode we can implicitly
					' implement rule if the report with the ruleID does not exist and
					' the rule was processed ( processing may not continue due to user 
					' break on the timeout rule )
					If problemCount = 0 AndAlso rb.IsProcessed Then
						rb.ImplementTimes += 1
						rb.IsImplemented = True
						rb.Status = ERuleStatus.Agree
					Else
						rb.IsImplemented = False
						rb.Status = ERuleStatus.Disagree
					End If
				Else
					' An unselected rule still marked as implemented is counted as both selected
					' and implemented.
					If rb.IsImplemented Then
						rb.SelectedTimes += 1
						rb.ImplementTimes += 1
						rb.Status = ERuleStatus.Agree
					Else
						rb.Status = ERuleStatus.NotSelected
					End If
				End If
			Next
		End Sub

		Public Function GetNumberOfImplementedRules() As Integer
			Dim rb As SQLAuditorRuleBase
			Dim i As Integer = 0
			For Each rb In Me
				If rb.IsImplemented Then
					i += 1
				End If
			Next
			Return i
		End Function

		Public Function GetNumberOfNotImplementedRules() As Integer
			Dim rb As SQLAuditorRuleBase
			Dim i As Integer = 0
			For Each rb In Me
				' Only processed rules can count as not implemented, so skipped rules are
				' excluded.
				If Not rb.IsImplemented AndAlso rb.IsProcessed Then
					i += 1
				End If
			Next
			Return i
		End Function

		Public Function GetNumberOfEnabledRules() As Integer
			Dim rb As SQLAuditorRuleBase
			Dim i As Integer = 0
			For Each rb In Me
				If rb.Enabled Then
					i += 1
				End If
			Next
			Return i
		End Function

		Public Function GetNumberOfSelectedRules() As Integer
			Dim rb As SQLAuditorRuleBase
			Dim i As Integer = 0
			For Each rb In Me
				' A selected rule counts only if it is also enabled.
				If rb.Selected AndAlso rb.Enabled Then
					i += 1
				End If
			Next
			Return i
		End Function

		Private Sub GenerateRuleTableForDisplay()
			If m_rulesAllTable Is Nothing Then
				m_rulesAllTable = New QryRulesAll.qryRulesAllDataTable
			Else
				m_rulesAllTable.Rows.Clear()
			End If

			'Clear the rule table filter 
			m_rulesAllTable.DefaultView.RowFilter = String.Empty

			m_ruleResults = New RuleCheckingResults

			Dim rbase As SQLAuditorRuleBase
			Dim row As QryRulesAll.qryRulesAllRow

			For Each rbase In RuleCollection
				' Disabled rules are left out of both the display rows and the result counters.
				If rbase.Enabled Then

					row = m_rulesAllTable.NewqryRulesAllRow
					row.IsEnabled = rbase.Enabled
					row.HasToBeProcessed = rbase.Selected
					row.Title = rbase.RuleTitle
					row.Description = rbase.RuleDescription
					row.ReasonURL = rbase.ReasonURL
					row.ScriptActionDescription = rbase.ScriptActionDescription
					row.CategoryName = rbase.CategoryName
					row.WizardDescription = rbase.WizardDescription

					row.CurrentSelected = rbase.Selected
					row.SortOrder = CType(rbase.OrderIndex, Short)
					row.RuleID = rbase.RuleID
					row.RuleIntID = rbase.RuleIntID
					' Overwrites the WizardDescription set above, so the column shows the result
					' type name.
					row.WizardDescription = rbase.GeneratedResultType.ToString
					row.ProcessedTimes = rbase.SelectedTimes ' might not be correc here
					row.ImplementTimes = rbase.ImplementTimes
					row.AgreeTimes = rbase.AgreeTimes
					row.DisagreeTimes = rbase.DisagreeTimes
					row.TooHardToImplementTimes = rbase.TooHardToImplementTimes
					row.IgnoreTimes = rbase.IgnoreTimes
					row.DontUnderstandTimes = rbase.DontUnderstandTimes
					' Titles mentioning tools>options in any case get the Options marker.
					If rbase.RuleTitle.ToLower.IndexOf("tools>options") >= 0 Then
						row.RuleOptionString = "Options"
					Else
						row.RuleOptionString = String.Empty
					End If

					row.ProcessPercent = rbase.RuleAgreementPercent
					row.ImplementPercent = rbase.RuleImplementationPercent
					row.CurrentSelected = rbase.Selected
					row.IsProcessed = rbase.IsProcessed
					row.Problems = 0 'Assume no problems for this rule
					'Calculating the result for rules
					If rbase.Selected Then
						If rbase.IsProcessed Then
							If rbase.RuleReportGeneratedResult.RecordsAffected > 0 Then
								row.Status = StatusListType.ShowProblem
								'"Bad" Red problem
								Me.m_ruleResults.ProblemsNumber += 1
								row.Problems = rbase.RuleReportGeneratedResult.RecordsAffected
							Else
								row.Status = StatusListType.ShowGood
								'"good" Green problem
								Me.m_ruleResults.GoodNumber += 1
							End If
						Else
							row.Status = StatusListType.ShowSkipped
							'"grey" problem
							Me.m_ruleResults.SkippedNumber += 1
						End If
					Else
						row.Status = StatusListType.ShowNotSelected
						'"not processed" problem
						Me.m_ruleResults.NotSelectedNumber += 1
					End If
					' The refresh marker o takes precedence over the * marker, which appears only
					' when an explanation message exists.
					If rbase.NeedToRefreshSchemaBeforeGenerateScript Then
						row.ScriptLimitation = "o"
					Else
						row.ScriptLimitation = CType(IIf(rbase.HTMLMessageWhyScriptCantAlwaysRun = String.Empty, String.Empty, "*"), String)
					End If

					row.TimeTaken = rbase.ProcessTimeTakenString

					m_rulesAllTable.AddqryRulesAllRow(row)
				End If
			Next
		End Sub

#End Region

	End Class

End Namespace
