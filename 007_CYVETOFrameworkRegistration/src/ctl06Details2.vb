Option Strict On
Option Explicit On 

Imports CYVETO.Framework.WindowsUI

''' <summary>
''' Wizard page for contact details, feedback answers, mailing opt-outs and currency. Saving a
''' changed currency reloads the product list for that currency.
''' </summary>
Friend Class ctl06Details2

	''' <summary>
	''' Set by Valid and by the three LostFocus handlers. It stays True until Valid resets it,
	''' so it also gates which field takes focus.
	''' </summary>
	Private hasErrors As Boolean = False

	Public Sub New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Loads data to the User Control fields. 
	''' </summary>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Public Overrides Sub LoadData()

		'Set picture
		ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideKeys)

		' Opt-out flags are stored as the strings "1" and "0". Any value other than "1",
		' including an empty one, loads as unchecked.
		With RegistrationInfo.ContactDetail
			txtPhoneWork.Text = .PhoneW
			txtFaxWork.Text = .FaxW
			txtPhoneHome.Text = .PhoneH
			txtFaxHome.Text = .FaxH
			txtEmail.Text = .Email
			txtMobile.Text = .PhoneOther
			txtwww.Text = .WWW
			txtFindUs.Text = .ReferredBy
			txtSearchEngine.Text = .SearchEngine

			'Do not post,email or fax info attachments
			chkNoEmail.Checked = Convert.ToBoolean(IIf(.OffMailingEmail = "1", True, False))
			chkNoPost.Checked = Convert.ToBoolean(IIf(.OffMailingPostal = "1", True, False))
			chkNoFax.Checked = Convert.ToBoolean(IIf(.OffMailingFax = "1", True, False))
		End With

		' Validating on load shows error icons for prefilled data before the user edits
		' anything.
		Valid()

	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Saves changed data from fields in this control to the appropriate Object Model Fields 
	''' </summary>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Public Overrides Sub SaveData()

		With RegistrationInfo.ContactDetail
			.PhoneW = txtPhoneWork.Text
			.PhoneH = txtPhoneHome.Text
			.PhoneOther = txtMobile.Text
			.FaxW = txtFaxWork.Text
			.FaxH = txtFaxHome.Text
			.WWW = txtwww.Text
			.Email = txtEmail.Text
			.ReferredBy = txtFindUs.Text
			.SearchEngine = txtSearchEngine.Text

			'Do not post,email or fax info attachments
			.OffMailingEmail = Convert.ToString(IIf(chkNoEmail.Checked, "1", "0"))
			.OffMailingPostal = Convert.ToString(IIf(chkNoPost.Checked, "1", "0"))
			.OffMailingFax = Convert.ToString(IIf(chkNoFax.Checked, "1", "0"))

			' SelectedValue is Nothing when no bound item is selected. In that case the stored
			' currency is left as it was and no fetch is made.
			If cboCurrency.SelectedValue IsNot Nothing Then
				' The service is only called when the selection differs from the stored
				' currency. The new ID is stored before the fetch, so after a failed fetch,
				' saving again with the same selection does not retry.
				If .CurrencyID <> cboCurrency.SelectedValue.ToString() Then

					.CurrencyID = cboCurrency.SelectedValue.ToString()

					' Shown modeless and refreshed by hand, because the service call below
					' blocks the UI thread and the form would not paint otherwise.
					Dim objProgressForm As New ProgressForm("Connecting to CYVETO Servers")
					With objProgressForm
						.CancelEnabled = False
						.ShowInTaskbar = True
						.ProgressValue = 60
						.Message = "Please wait while the operation is being completed..."
						.StartPosition = FormStartPosition.CenterScreen
						.Show()
						.Refresh()
					End With

					' The Finally closes the progress form whether the fetch succeeds or the
					' error dialog is shown.
					Try
						Dim counter As Integer
						' Makes up to three attempts. On success counter is set to 2, so Next
						' ends the loop.
						For counter = 0 To 2
							Try
								'-- By Australia/Other
								RegistrationInfo.ProductsByCurrency = RegistrationInfo.Service.SelectProducts( _
								  RegistrationInfo.ProductName, _
								  RegistrationInfo.ContactDetail.CurrencyID)

								'exit for
								counter = 2
							Catch ex As System.Exception
								' Failures on the first two attempts are swallowed so the loop
								' tries again. Only the third failure reaches the outer
								' handler.
								If counter = 2 Then
									Throw ex
								End If
							End Try
						Next

					Catch ex As System.Exception

						Dim TraceSwitch As New TraceSwitch("myTraceSwitch", "Will get value from config file if it exists")
						Trace.WriteLineIf(TraceSwitch.TraceError, _
						   "Error occured in ctl07ChooseProduct.ctl07ChooseProduct_Load at " & _
						   DateAndTime.Now.ToString & ": " & ex.Message)

						' Display the error message to the user, give them the option of Visiting their website
						Dim result As DialogResult

						Dim msg As String = _
							"There was an error getting the list of products from our servers."
						msg &= ControlChars.CrLf & ControlChars.CrLf & _
						  "Do you want to go to the CYVETO website to purchase this product now?"
						result = MessageBoxHelper.ShowQuestion(Me.Parent, msg, MessageBoxButtons.YesNo)

						If result = DialogResult.Yes Then
							Process.Start("IExplore", ctl03Connection.m_PurchaseWebPage)
						End If

					Finally
						'Close progress form
						objProgressForm.Close()
					End Try


				End If
			End If

		End With

	End Sub
	
	''' --------------------------------------------------
	''' <summary> 
	''' Advance the Wizard to the next page
	''' </summary>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Public Overrides Sub OnNext()
		gRegisterProcess = RegisterProcessEnum.RegisterBy
		ParentWizardForm.PushPage(New ctl07ChooseProduct)
	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Check if the control data is valid, and display error information if invalid.
	''' </summary>
	''' <returns>Whether the control is valid</returns>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Public Overrides Function Valid() As Boolean

		' Reset first so the handlers below can tell whether an earlier check in this pass
		' failed. SetFocus only moves focus while this is False, so the first failing field in
		' the order email, find-us, work phone gets focus.
		hasErrors = False

		' The handlers ignore sender and e, so Nothing is passed.
		txtEmail_LostFocus(Nothing, Nothing)
		txtFindUs_LostFocus(Nothing, Nothing)
		txtPhoneWork_LostFocus(Nothing, Nothing)

		'Check valid email
		If Not ValidEmail(txtEmail.Text.Trim()) Then

			errErrorProvider.SetError(txtEmail, "The email address you have entered does not appear to be valid.")

			' Focus moves here only if no earlier check in this pass failed.
			If Not hasErrors Then
				txtEmail.Focus()
			End If

			hasErrors = True

		Else
			' An empty message clears the error icon.
			errErrorProvider.SetError(txtEmail, "")
		End If

		Return Not hasErrors

	End Function

	''' --------------------------------------------------
	''' <summary> 
	''' load events - called when a control is loaded.
	''' </summary>
	''' <param name="sender">Object that raised the event</param>
	''' <param name="e">Arguments to the event</param>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub ctl06Details2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		With ParentWizardForm
			'Set buttons on
			.btnNext.Visible = True
			.btnNext.Enabled = True
			.btnNext.Text = "&Next >"
			.btnPrevious.Visible = True
			.btnPrevious.Enabled = True
			.btnPrevious.Text = "< &Back"
		End With

		' Lets the button changes paint before the currency combo is bound.
		Application.DoEvents()

		'Fill combos
		FillCurrencyCombo()

		'Assign all the shortcut keys
		ParentWizardForm.SetMnemonics(Me)

	End Sub
	
	''' --------------------------------------------------
	''' <summary> 
	''' event Email loses focus.
	''' </summary>
	''' <param name="sender">Object that raised the event</param>
	''' <param name="e">Arguments to the event</param>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
		' A True result from CheckFilled is treated as a failed field.
		If CheckFilled(txtEmail, errErrorProvider) Then
			SetFocus(txtEmail)
			hasErrors = True
		End If
	End Sub
	
	''' --------------------------------------------------
	''' <summary> 
	''' Focus textbox
	''' </summary>
	''' <param name="sender">Object that raised the event</param>
	''' <param name="e">Arguments to the event</param>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub txtFindUs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindUs.LostFocus
		If CheckFilled(txtFindUs, errErrorProvider) Then
			SetFocus(txtFindUs)
			hasErrors = True
		End If
	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Phone Work Lost focus.
	''' </summary>
	''' <param name="sender">Object that raised the event</param>
	''' <param name="e">Arguments to the event</param>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub txtPhoneWork_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhoneWork.LostFocus
		If CheckFilled(txtPhoneWork, errErrorProvider) Then
			SetFocus(txtPhoneWork)
			hasErrors = True
		End If
	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Set textbox focus.
	''' </summary>
	''' <param name="objTextField">textbox to gain focus</param>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub SetFocus(ByVal objTextField As TextBox)

		If hasErrors = False Then
			objTextField.Focus()
		End If

	End Sub

	''' --------------------------------------------------
	''' <summary> 
	''' Fills the currency combo from the datasource using CurrencyName as the display text 
	''' and CurrencyID as the stored value.
	''' </summary>
	''' <remarks>
	''' </remarks>
	''' --------------------------------------------------
	Private Sub FillCurrencyCombo()

		' Display and value members are set before DataSource, so the first bind already shows
		' names and yields IDs.
		cboCurrency.DisplayMember = "CurrencyName"
		cboCurrency.ValueMember = "CurrencyID"

		Try
			cboCurrency.DataSource = RegistrationInfo.CurrencySelectTable.DefaultView

		Catch ex As System.Exception

			Dim TraceSwitch As New TraceSwitch("myTraceSwitch", "Will get value from config file if it exists")
			Trace.WriteLineIf(TraceSwitch.TraceError, "Error occured in ctl06Details2.FillCurrencyCombo at " & _
			  Now.ToString & ": " & ex.Message)


			' Display the error message to the user, give them the option of Visiting their website
			Dim result As DialogResult

			Dim msg As String = _
				"There was an error getting the list of available currency抯 from our servers."
			msg &= ControlChars.CrLf & ControlChars.CrLf & _
			  "Do you want to go to the CYVETO website to purchase this product now?"
			result = MessageBoxHelper.ShowQuestion(Me.Parent, msg, MessageBoxButtons.YesNo)

			If result = DialogResult.Yes Then
				Process.Start("IExplore", ctl03Connection.m_PurchaseWebPage)
			End If

		End Try

	End Sub


End Class
