Imports CYVETO.SQLAuditor.Common

''' <summary>
''' Purpose:	Base interface for all rules.
''' </summary>
Public Interface IRule

	ReadOnly Property RuleID() As String

	''' <summary>Notifies the rule that its script has been run.</summary>
	Sub ScriptHasBeenRun()

	''' <summary>
	''' Reports if the script will need to be refreshed before another script run.
	''' </summary>
	''' <returns>True if the script needs to be refreshed.</returns>
	Function IsRefreshRequired() As Boolean

	''' <summary>
	''' Perform the checks for this rule.
	''' </summary>
	Function ReportGenerate() As ReportGenerateResult

	''' <summary>
	''' Perform the fix for this rule.
	''' </summary>
	Function ScriptGenerate() As String

End Interface
