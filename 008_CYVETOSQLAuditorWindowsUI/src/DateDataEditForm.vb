' This form edits a date range held in Configuration.DateFrom and Configuration.DateTo, where each
' end is either a fixed date or a signed count of days from today. On load, LoadDateTimeValidation
' reads the stored strings and sets the controls. A numeric string means relative mode; anything
' else is parsed as a date, falling back to the configured default. Any change to a radio button,
' direction combo, day spinner or date picker re-enables the matching inputs and runs CheckDate,
' which shows either an error or a "From … To …" summary and turns the OK button on or off. OK
' validates again and only then writes the values back through SaveCustomDateData; Cancel and
' Default never write configuration.
Option Compare Text

Imports CYVETO.Framework.WindowsUI
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.Framework.ExceptionManagement

''' -----------------------------------------------------------------------------
''' Project	 : NorreTor
''' Class	 : DateDataEditForm
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Provides customization of environmental configurations for 'Date Data'.
''' </summary>
''' -----------------------------------------------------------------------------
Public Class DateDataEditForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    ''' <summary>
    ''' Created the first time CheckDate runs and reused after that; it is cleared at the start of
    ''' every check, so at most one error icon is shown at a time.
    ''' </summary>
    Private ep As ErrorProvider

    ' This function is used to check the default values of datetime format
    Private Sub LoadDateTimeValidation()
        ' A numeric stored value selects relative mode. For example, "-7" turns on the relative
        ' radio, while a date string turns on the static radio and disables the relative inputs.
        If IsNumeric(CYVETO.SQLAuditor.Common.Configuration.DateFrom) Then
            radDateStartRelative.Checked = True
            dtpicketDateStartStatic.Enabled = False
        Else
            radDateStartStatic.Checked = True
            updDateStartRelativeDays.Enabled = False
            cboDateStartRelativeDirection.Enabled = False
        End If
        If IsNumeric(CYVETO.SQLAuditor.Common.Configuration.DateTo) Then
            radDateEndRelative.Checked = True
            dtpicketDateEndStatic.Enabled = False
        Else
            radDateEndStatic.Checked = True
            updDateEndRelativeDays.Enabled = False
            cboDateEndRelativeDirection.Enabled = False
        End If

        If IsNumeric(CYVETO.SQLAuditor.Common.Configuration.DateFrom) Then
            updDateStartRelativeDays.Value = Math.Abs(CType(CYVETO.SQLAuditor.Common.Configuration.DateFrom, Integer))
            ' The sign picks the direction: a positive value selects index 0 (days are added to
            ' today) and zero or a negative value selects index 1. So "5" loads as 5 days at index
            ' 0, and "-5" loads as 5 days at index 1.
            cboDateStartRelativeDirection.SelectedIndex = CType(IIf(CType(CYVETO.SQLAuditor.Common.Configuration.DateFrom, Integer) > 0, 0, 1), Integer)
        Else
            ' An empty string uses DateFromDefaultValue. A string that DateTime.Parse rejects also
            ' ends up on the default through the Catch.
            Try

                If CYVETO.SQLAuditor.Common.Configuration.DateFrom = "" Then
                    dtpicketDateStartStatic.Value = DateTime.Parse(CYVETO.SQLAuditor.Common.Configuration.DateFromDefaultValue)
                Else
                    dtpicketDateStartStatic.Value = DateTime.Parse(CYVETO.SQLAuditor.Common.Configuration.DateFrom)
                End If

            Catch
                dtpicketDateStartStatic.Value = DateTime.Parse(CYVETO.SQLAuditor.Common.Configuration.DateFromDefaultValue)
            End Try
        End If

        If IsNumeric(CYVETO.SQLAuditor.Common.Configuration.DateTo) Then
            updDateEndRelativeDays.Value = Math.Abs(CType(CYVETO.SQLAuditor.Common.Configuration.DateTo, Integer))
            cboDateEndRelativeDirection.SelectedIndex = CType(IIf(CType(CYVETO.SQLAuditor.Common.Configuration.DateTo, Integer) > 0, 0, 1), Integer)
        Else

            Try
                ' This is the same empty-or-invalid fallback as the start date, written as a
                ' single IIf expression.
                dtpicketDateEndStatic.Value = DateTime.Parse(CType(IIf(CYVETO.SQLAuditor.Common.Configuration.DateTo = "", CYVETO.SQLAuditor.Common.Configuration.DateToDefaultValue, CYVETO.SQLAuditor.Common.Configuration.DateTo), String))

            Catch
                dtpicketDateEndStatic.Value = DateTime.Parse(CYVETO.SQLAuditor.Common.Configuration.DateToDefaultValue)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' ctl is the control that gets the error icon. A missing direction or an out-of-range value
    ''' replaces it with the relevant combo. Each check is skipped once blnError is set, so only the
    ''' first failure is reported.
    ''' </summary>
    Private Function CheckDate(ByVal ctl As Control) As Boolean
        Dim str As String = String.Empty
        Dim blnError As Boolean = False
        Dim strDateFromTemp As String = String.Empty
        Dim strDateToTemp As String = String.Empty
        Dim startDate As Date
        Dim toDate As Date
        Dim maxDaysToFuture As Integer
        Dim maxDaysToPast As Integer
        ' Builds summary text such as "3 days " followed by the combo text. Only a value above 1
        ' adds the "s", so 0 and 1 read "day".
        Dim format As String = "{0} day{1} {2}"

        If ep Is Nothing Then
            ep = New ErrorProvider
        End If
        ep.Clear()

        'to check and get (ctrl control), getting 'From date'
        If radDateStartRelative.Checked Then
            If cboDateStartRelativeDirection.SelectedIndex < 0 Then
                blnError = True
                str = "'Start Date' should have a relative direction."
                ctl = cboDateStartRelativeDirection
            Else
                strDateFromTemp = String.Format(format, updDateStartRelativeDays.Value, IIf(updDateStartRelativeDays.Value > 1, "s", String.Empty), cboDateStartRelativeDirection.Text)
            End If
        Else
            strDateFromTemp = dtpicketDateStartStatic.Value.ToShortDateString()
        End If

        'to check and get (ctrl control), getting 'to date'
        If Not blnError AndAlso radDateEndRelative.Checked Then
            If cboDateEndRelativeDirection.SelectedIndex < 0 Then
                blnError = True
                str = "'End Date' should have a relative direction."
                ctl = cboDateEndRelativeDirection
            Else
                strDateToTemp = String.Format(format, updDateEndRelativeDays.Value, IIf(updDateEndRelativeDays.Value > 1, "s", String.Empty), cboDateEndRelativeDirection.Text)
            End If
        Else
            strDateToTemp = dtpicketDateEndStatic.Value.ToShortDateString()
        End If

        'To calculate 'max values of date' in day (For DateTime.MaxValue and DateTime.MinValue)
        maxDaysToFuture = CInt(DateTime.MaxValue.Subtract(DateTime.Now).TotalDays)
        ' These two values are the number of days between now and DateTime.MaxValue or
        ' DateTime.MinValue. Keeping the spinner within them stops the AddDays calls below from
        ' going past the range that Date allows.
        maxDaysToPast = CInt(DateTime.Now.Subtract(DateTime.MinValue).TotalDays)

        'to check 'out of range' of date range.
        If Not blnError Then
            ' Index 0 means the future and any higher index means the past, so each direction is
            ' checked against its own limit. These tests read the spinners and combos even when
            ' the static radio is selected.
            If updDateStartRelativeDays.Value > maxDaysToFuture And cboDateStartRelativeDirection.SelectedIndex = 0 Then
                blnError = True
                str = "'Start Date' is out of range."
                ctl = cboDateStartRelativeDirection
            ElseIf updDateStartRelativeDays.Value > maxDaysToPast And cboDateStartRelativeDirection.SelectedIndex > 0 Then
                blnError = True
                str = "'Start Date' is out of range."
                ctl = cboDateStartRelativeDirection
            End If
        End If

        If Not blnError Then
            If updDateEndRelativeDays.Value > maxDaysToFuture And cboDateEndRelativeDirection.SelectedIndex = 0 Then
                blnError = True
                str = "'End Date' is out of range."
                ctl = cboDateEndRelativeDirection
            ElseIf updDateEndRelativeDays.Value > maxDaysToPast And cboDateEndRelativeDirection.SelectedIndex > 0 Then
                blnError = True
                str = "'End Date' is out of range."
                ctl = cboDateEndRelativeDirection
            End If
        End If

        If Not blnError Then
            'set value of variable 'startDate'
            If radDateStartStatic.Checked Then
                ' .Date drops the time of day, so the order check compares calendar days only.
                startDate = dtpicketDateStartStatic.Value.Date
            Else
                If cboDateStartRelativeDirection.SelectedIndex = 0 Then
                    startDate = Date.Today.AddDays(updDateStartRelativeDays.Value)
                Else
                    ' For example, with index 1 and 3 days, startDate becomes three days before
                    ' today.
                    startDate = Date.Today.AddDays(updDateStartRelativeDays.Value * -1)
                End If
            End If

            'set value of variable 'toDate'
            If radDateEndStatic.Checked Then
                toDate = dtpicketDateEndStatic.Value.Date
            Else
                If cboDateEndRelativeDirection.SelectedIndex = 0 Then
                    toDate = Date.Today.AddDays(updDateEndRelativeDays.Value)
                Else
                    toDate = Date.Today.AddDays(updDateEndRelativeDays.Value * -1)
                End If
            End If

            'to check 'From date' should be less than 'To date'
            If startDate.CompareTo(toDate) > 0 Then
                blnError = True
                str = "'Start Date' shouldn't be greater than 'End Date'."
            End If
        End If


        If Not blnError Then
            'to check 'From date' should be less than 'To date'
            If radDateStartStatic.Checked AndAlso radDateEndStatic.Checked AndAlso dtpicketDateStartStatic.Value.Date.CompareTo(dtpicketDateEndStatic.Value.Date) > 0 Then
                blnError = True
                str = "'Start Date' should be earlier than or equal to 'End Date'."
            End If
        End If

        If blnError Then
            ' Padding is set on ctl as it was passed. The lines below then move errors raised from
            ' a day spinner or a relative radio onto the matching direction combo before SetError
            ' places the icon.
            ep.SetIconPadding(ctl, 4)
            If ctl Is updDateStartRelativeDays OrElse ctl Is radDateStartRelative Then
                ctl = cboDateStartRelativeDirection
            ElseIf ctl Is updDateEndRelativeDays OrElse ctl Is radDateEndRelative Then
                ctl = cboDateEndRelativeDirection
            End If
            ep.SetError(ctl, str)
            ' Disabling OK blocks saving while the range is invalid. The OK handler also runs
            ' CheckDate again before saving.
            dataEntryControl1.OKButtonEnabled = False
            txtCustomDateData.Text = str

            Return False
        Else
            ' Static ends appear in the culture's short date form; relative ends appear in the "n
            ' days direction" text built above.
            txtCustomDateData.Text = String.Format("From {0} To {1}", strDateFromTemp, strDateToTemp)
            dataEntryControl1.OKButtonEnabled = True

            Return True
        End If
    End Function

    ''' <summary>
    ''' A single handler serves all ten change events. The sender becomes the control flagged if
    ''' validation fails.
    ''' </summary>
    Private Sub radDateStartStatic_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radDateStartStatic.CheckedChanged, radDateEndStatic.CheckedChanged, radDateEndRelative.CheckedChanged, radDateStartRelative.CheckedChanged, cboDateEndRelativeDirection.SelectedIndexChanged, cboDateStartRelativeDirection.SelectedIndexChanged, updDateEndRelativeDays.ValueChanged, updDateStartRelativeDays.ValueChanged, dtpicketDateEndStatic.ValueChanged, dtpicketDateStartStatic.ValueChanged
        dtpicketDateStartStatic.Enabled = radDateStartStatic.Checked
        updDateStartRelativeDays.Enabled = Not radDateStartStatic.Checked
        cboDateStartRelativeDirection.Enabled = Not radDateStartStatic.Checked
        dtpicketDateEndStatic.Enabled = radDateEndStatic.Checked
        updDateEndRelativeDays.Enabled = Not radDateEndStatic.Checked
        cboDateEndRelativeDirection.Enabled = Not radDateEndStatic.Checked

        CheckDate(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Handles the <see cref="M:System.Windows.Forms.Form.Load"></see> event.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="T:System.EventArgs"></see> instance containing the event data.</param>
    Private Sub DateDataEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The pickers show the current culture's short date pattern, the same pattern that
        ' ToShortDateString uses when SaveCustomDateData stores static dates. This lets
        ' DateTime.Parse in LoadDateTimeValidation read them back.
        dtpicketDateEndStatic.CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        dtpicketDateStartStatic.CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        ' Setting the radios and values here raises the change events, so CheckDate runs while the
        ' stored values are being loaded.
        LoadDateTimeValidation()
    End Sub

    Private Sub SaveCustomDateData()
        Dim intDays As Integer

        If radDateStartStatic.Checked Then
            CYVETO.SQLAuditor.Common.Configuration.DateFrom = dtpicketDateStartStatic.Value.Date.ToShortDateString()
        Else
            ' The direction becomes the sign. For example, 7 days at index 1 is stored as "-7",
            ' which reloads as 7 days at index 1. Zero days is stored as "0", which reloads at
            ' index 1 whatever index was chosen.
            intDays = Convert.ToInt32(updDateStartRelativeDays.Value * CType(IIf(cboDateStartRelativeDirection.SelectedIndex = 0, 1, -1), Integer))
            CYVETO.SQLAuditor.Common.Configuration.DateFrom = intDays.ToString()
        End If

        If radDateEndStatic.Checked Then
            CYVETO.SQLAuditor.Common.Configuration.DateTo = dtpicketDateEndStatic.Value.Date.ToShortDateString()
        Else
            intDays = Convert.ToInt32(updDateEndRelativeDays.Value * CType(IIf(cboDateEndRelativeDirection.SelectedIndex = 0, 1, -1), Integer))
            CYVETO.SQLAuditor.Common.Configuration.DateTo = intDays.ToString()
        End If
    End Sub

    Private Sub dataEntryControl1_OKClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataEntryControl1.OKClicked
        ' radDateStartStatic is passed as the control that receives the icon for date-order
        ' errors, which keep the ctl given to them.
        If CheckDate(radDateStartStatic) Then
            SaveCustomDateData()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without calling SaveCustomDateData, so the configuration is left as it was.
    ''' </summary>
    Private Sub dataEntryControl1_CancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataEntryControl1.CancelClicked
        Close()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefault.Click
        ' Only the controls change here; configuration is written only from OK.
        LoadDateTimeValidation()
        ' Switching both radios to static raises the shared handler, which enables the pickers
        ' before they are set to the small-datetime bounds from Configuration.
        radDateStartStatic.Checked = True
        radDateEndStatic.Checked = True
        dtpicketDateStartStatic.Value = CYVETO.SQLAuditor.Common.Configuration.MinValueOfSmallDateTime
        dtpicketDateEndStatic.Value = CYVETO.SQLAuditor.Common.Configuration.MaxValueOfSmallDateTime
    End Sub
End Class
