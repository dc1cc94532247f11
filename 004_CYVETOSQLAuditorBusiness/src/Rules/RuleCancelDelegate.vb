Namespace Rules

	''' <summary>
	''' Purpose:	Rule cancel delegate.
	''' </summary>
	Public Delegate Function RuleCancelDelegate() As Boolean
End Namespace
