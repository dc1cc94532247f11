Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD.Data

Namespace Rules

	''' <summary>
	''' Purpose:	Base of every rule: the rule's stored fields, its report result and the IRule
	''' members that a rule may override.
	''' </summary>
	Public MustInherit Class RuleBase
		Implements IRule

		Protected strRuleID As String = String.Empty
		Protected mstrRuleTitle As String = String.Empty
		Protected mstrRuleDescription As String = String.Empty
		Protected mstrScriptActionDescription As String = String.Empty
		Protected mstrReasonURL As String = String.Empty
		Protected mstrCategoryName As String = String.Empty
		Protected mintCategoryID As Integer
		Protected m_ruleOption As RuleOptionBase
		Protected tblReport As tblReportDataSet.tblReportDataTable
		Protected linkString As String
		Protected summaryFormat As String

		Public RuleReportGeneratedResult As ReportGenerateResult
		Public EnumRuleId As ERuleID
		Public Status As ERuleStatus

		Private ReadOnly Property IRuleRuleID() As String Implements IRule.RuleID
			Get
				Return strRuleID
			End Get
		End Property

		Public MustOverride Function ReportGenerate() As ReportGenerateResult Implements IRule.ReportGenerate

		Public MustOverride Function ScriptGenerate() As String Implements IRule.ScriptGenerate

		Public Overridable Sub ScriptHasBeenRun() Implements IRule.ScriptHasBeenRun
		End Sub

		Public Overridable Function IsRefreshRequired() As Boolean Implements IRule.IsRefreshRequired
			Return False
		End Function

		Public Overridable Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
			Return False
		End Function

	End Class

	''' <summary>
	''' Purpose:	Tells a listener which rule is about to run and how many of the selected rules
	''' have run so far.
	''' </summary>
	Public Class RuleEventArgs
		Inherits EventArgs

		Public ReadOnly RuleIDCurrent As String
		Public ReadOnly RuleProcessedCount As Integer
		Public ReadOnly RuleSelectedCount As Integer

		Public Sub New(ByVal ruleID As String, ByVal processedCount As Integer, ByVal selectedCount As Integer)
			RuleIDCurrent = ruleID
			RuleProcessedCount = processedCount
			RuleSelectedCount = selectedCount
		End Sub
	End Class
End Namespace
