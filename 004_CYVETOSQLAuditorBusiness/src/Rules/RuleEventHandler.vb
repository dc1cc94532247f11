Namespace Rules

	''' <summary>
	''' Purpose:	Rule event handler delegate.
	''' </summary>
	Public Delegate Sub RuleEventHandler(ByVal sender As Object, ByVal e As RuleEventArgs)
End Namespace
