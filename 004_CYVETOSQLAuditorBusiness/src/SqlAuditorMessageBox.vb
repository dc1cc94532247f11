''' <summary>
''' Purpose:	The program's message boxes, each captioned with the product name and version.
''' </summary>
Public NotInheritable Class SqlAuditorMessageBox

	''' <summary>
	''' The caption is built again on every call, so each box below shows the same title.
	''' </summary>
	Private Shared ReadOnly Property Caption() As String
		Get
			Return Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2)
		End Get
	End Property

	''' <summary>
	''' Every helper passes the same Caption and differs only in buttons, icon and owner; OK-only
	''' boxes give back DialogResult.OK.
	''' </summary>
	Public Shared Function Show(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Function

	''' <summary>
	''' With an owner the box is modal to that window; the overloads without one let WinForms use
	''' the active window.
	''' </summary>
	Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
		Return MessageBox.Show(owner, text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Function

	Public Shared Function Warning(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
	End Function

	Public Shared Function ShowStop(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Stop)
	End Function

	Public Shared Function ShowError(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
	End Function

	Public Shared Function ShowError(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
		Return MessageBox.Show(owner, text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
	End Function

	''' <summary>
	''' With showDetail the exception's message follows the text.
	''' </summary>
	Public Shared Function ShowErrorMsg(ByVal text As String, ByVal ex As Exception, ByVal showDetail As Boolean) As DialogResult
		' A Nothing exception is tolerated and the text is shown alone. Otherwise a blank line
		' separates the text from ex.Message, so "Save failed" becomes "Save failed", an empty
		' line, then the message.
		If showDetail AndAlso ex IsNot Nothing Then
			text = text & Environment.NewLine & Environment.NewLine & ex.Message
		End If
		Return ShowError(text)
	End Function

	''' <summary>
	''' With YesNo buttons the close box is disabled, so only Yes or No can come back.
	''' </summary>
	Public Shared Function WaringYesNo(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
	End Function

	Public Shared Function WaringYesNo(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
		Return MessageBox.Show(owner, text, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
	End Function

	''' <summary>
	''' Escape or the close box returns Cancel here.
	''' </summary>
	Public Shared Function WaringYesNoCancel(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
	End Function

	Public Shared Function WaringOkCancel(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
	End Function

	Public Shared Function QuestionYesNo(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
	End Function

	Public Shared Function QuestionOkCancel(ByVal text As String) As DialogResult
		Return MessageBox.Show(text, Caption, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
	End Function

	''' <summary>
	''' This is the only helper where the caller picks buttons, icon and default button; for
	''' example, Button2 with YesNo preselects No.
	''' </summary>
	Public Shared Function Question(ByVal owner As IWin32Window, ByVal text As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
		Return MessageBox.Show(owner, text, Caption, buttons, icon, defaultButton)
	End Function

End Class
