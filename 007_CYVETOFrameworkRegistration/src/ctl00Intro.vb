''' <summary>
''' The opening page of a wizard, offering three clickable choices: continue evaluating, register,
''' or quit. Each choice is a panel holding a picture and two labels. On load, the registration
''' status sets the product name, the trial text and which panels are visible. Hovering over a panel
''' or any of its children runs that panel's enter handler, which highlights it and calls the other
''' two leave handlers so that one panel at a time looks active. Clicks are forwarded to the parent
''' wizard's Accept, Next or Cancel handlers, while the wizard's own buttons stay hidden for this
''' page.
''' </summary>
Friend Class ctl00Intro
    Inherits WizardPage

    ''' <summary>
    ''' All five wizard buttons are hidden, so the three panels are the only way to move on from
    ''' this page.
    ''' </summary>
    Public Overrides Sub LoadData()
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideClock)

        With ParentWizardForm
            .btnNext.Visible = False
            .btnPrevious.Visible = False
            .btnAccept.Visible = False
            .btnCancel.Visible = False
            .btnFinish.Visible = False
        End With
    End Sub

    Public Overrides Sub SaveData()
    End Sub

    Public Overrides Function Valid() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Adds the method page on top of the wizard. The register panel reaches the wizard through its
    ''' Next button handler, not by calling this method directly.
    ''' </summary>
    Public Overrides Sub OnNext()
        ParentWizardForm.PushPage(New ctl02Method())
    End Sub

    ''' <summary>
    ''' All three panels and the evaluation texts are first reset to their defaults, and then the
    ''' status case narrows them. For example, Registered hides the register and quit panels, shows
    ''' "Continue" and clears the description, while Unregistered hides only the evaluation panel.
    ''' Any other status leaves all panels visible and the remaining-time label unchanged.
    ''' </summary>
    Private Sub ctl00Intro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pnlEval.Visible = True
        pnlRegister.Visible = True
        pnlQuit.Visible = True
        lblEval2.Text = "Continue Evaluation"
        lblEval3.Text = "If you have not yet decided whether to purchase our product, you may continue your review by choosing this option."

        lblProdName.Text = RegistrationInfo.ProductName
        Select Case RegistrationInfo.Setting.RegistrationStatus
            Case RegistrationStatus.Trialling
                lblRemaining.Text = GetRemainingTrial()
            Case RegistrationStatus.Unregistered
                lblRemaining.Text = "This product's trial period has expired."
                pnlEval.Visible = False
            Case RegistrationStatus.Registered
                lblRemaining.Text = "This product is registered"
                pnlRegister.Visible = False
                pnlQuit.Visible = False
                lblEval2.Text = "Continue"
                lblEval3.Text = ""
        End Select

        ' Labels start underlined but not bold. Hover adds bold through MakeLabelLinked, and
        ' leaving restores this style.
        MakeLabelRegular(lblEval2)
        MakeLabelRegular(lblRegister2)
        MakeLabelRegular(lblQuit2)

        lblEval2.ForeColor = Color.FromArgb(64, 140, 253)
        lblRegister2.ForeColor = Color.FromArgb(64, 140, 253)
        lblQuit2.ForeColor = Color.FromArgb(64, 140, 253)

    End Sub

    ''' <summary>
    ''' The panel's Tag is expected to hold the name of the child label to emphasise. If no child
    ''' has that name nothing changes, and the cast fails if the matching control is not a Label.
    ''' </summary>
    Private Sub PanelMouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pnl As Panel = CType(sender, Panel)
        Dim lblName As String = pnl.Tag

        For Each ctl As Control In pnl.Controls
            If ctl.Name = lblName Then
                Dim lbl As Label = CType(ctl, Label)
                MakeLabelLinked(lbl)
            End If
        Next
    End Sub

    Private Sub MakeLabelLinked(ByVal lbl As Label)
        ' The new font keeps the family and size of the current one and replaces only the style.
        ' Linked means bold plus underline, regular means underline alone.
        lbl.Font = New Font(lbl.Font, FontStyle.Bold Or FontStyle.Underline)
    End Sub

    Private Sub MakeLabelRegular(ByVal lbl As Label)
        lbl.Font = New Font(lbl.Font, FontStyle.Underline)
    End Sub

    'Click event works for mouse too.
    Private Sub pnlRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlRegister.Click
        ParentWizardForm.btnNext_Click(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Calling the other two leave handlers clears a highlight that a missed MouseLeave left
    ''' behind. Each of those handlers still exits early if the pointer is inside its own panel.
    ''' </summary>
    Private Sub pnlRegister_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlRegister.MouseEnter
        pnlRegister.BackColor = System.Drawing.Color.Gainsboro
        pnlEval_Leave(Nothing, EventArgs.Empty)
        pnlQuit_Leave(Nothing, EventArgs.Empty)
        pnlRegister.BorderStyle = BorderStyle.FixedSingle

        MakeLabelLinked(lblRegister2)

    End Sub

    ' A leave while the pointer is still over the panel is skipped, so that a border change that raises
    ' MouseLeave and MouseEnter again does not toggle the hover look.
    Private Sub pnlRegister_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlRegister.MouseLeave
        ' ClientRectangle is in client coordinates, so it is converted to screen coordinates
        ' before comparing it with Control.MousePosition, which is in screen coordinates.
        If pnlRegister.RectangleToScreen(pnlRegister.ClientRectangle).Contains(Control.MousePosition) Then Exit Sub
        pnlRegister.BackColor = System.Drawing.Color.Transparent
        pnlRegister.BorderStyle = BorderStyle.None
        MakeLabelRegular(lblRegister2)
    End Sub


    ''' <summary>
    ''' Continuing the evaluation is carried out by the wizard's Accept handler.
    ''' </summary>
    Private Sub pnlEval_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEval.Click
        ParentWizardForm.btnAccept_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub pnlEval_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEval.MouseEnter
        pnlEval.BackColor = System.Drawing.Color.Gainsboro
        pnlRegister_Leave(Nothing, EventArgs.Empty)
        pnlQuit_Leave(Nothing, EventArgs.Empty)
        pnlEval.BorderStyle = BorderStyle.FixedSingle

        MakeLabelLinked(lblEval2)
    End Sub

    Private Sub pnlEval_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEval.MouseLeave
        If pnlEval.RectangleToScreen(pnlEval.ClientRectangle).Contains(Control.MousePosition) Then Exit Sub
        pnlEval.BackColor = System.Drawing.Color.Transparent
        pnlEval.BorderStyle = BorderStyle.None
        MakeLabelRegular(lblEval2)
    End Sub

    ''' <summary>
    ''' Quitting is carried out by the wizard's Cancel handler.
    ''' </summary>
    Private Sub pnlQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlQuit.Click
        ParentWizardForm.btnCancel_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub pnlQuit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlQuit.MouseEnter
        pnlQuit.BackColor = System.Drawing.Color.Gainsboro
        pnlRegister_Leave(Nothing, EventArgs.Empty)
        pnlEval_Leave(Nothing, EventArgs.Empty)
        pnlQuit.BorderStyle = BorderStyle.FixedSingle

        MakeLabelLinked(lblQuit2)
    End Sub

    Private Sub pnlQuit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlQuit.MouseLeave
        If pnlQuit.RectangleToScreen(pnlQuit.ClientRectangle).Contains(Control.MousePosition) Then Exit Sub
        pnlQuit.BackColor = System.Drawing.Color.Transparent
        pnlQuit.BorderStyle = BorderStyle.None
        MakeLabelRegular(lblQuit2)
    End Sub

    ''' <summary>
    ''' The picture and both labels forward to the panel handlers, so the whole panel area acts as
    ''' one target. Leaving a child for the panel's own background keeps the highlight, because the
    ''' pointer is still inside the panel.
    ''' </summary>
    Private Sub ctlRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRegister2.Click, picRegister1.Click, lblRegister3.Click
        pnlRegister_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlRegister_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRegister2.MouseEnter, picRegister1.MouseEnter, lblRegister3.MouseEnter
        pnlRegister_Enter(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlRegister_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRegister2.MouseLeave, picRegister1.MouseLeave, lblRegister3.MouseLeave
        pnlRegister_Leave(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlEval_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEval2.Click, picEval1.Click, lblEval3.Click
        pnlEval_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlEval_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEval2.MouseEnter, picEval1.MouseEnter, lblEval3.MouseEnter
        pnlEval_Enter(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlEval_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEval2.MouseLeave, picEval1.MouseLeave, lblEval3.MouseLeave
        pnlEval_Leave(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuit2.Click, picQuit1.Click, lblQuit3.Click
        pnlQuit_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub ctlQuit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuit2.MouseEnter, picQuit1.MouseEnter, lblQuit3.MouseEnter
        pnlQuit_Enter(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' As with the register and evaluation children, these forward to the quit panel handlers, so
    ''' the panel's leave check decides whether the highlight is cleared.
    ''' </summary>
    Private Sub ctlQuit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuit2.MouseLeave, picQuit1.MouseLeave, lblQuit3.MouseLeave
        pnlQuit_Leave(Nothing, EventArgs.Empty)
    End Sub
End Class
