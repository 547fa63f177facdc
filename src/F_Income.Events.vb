' Runs the income entry dialog. Load names the day checkboxes, fills the pay-period combo and the
' holiday lists, and stacks the overlaid group boxes. It then branches on meMode, which the Mode
' property must set before the form loads. Radio-button and combo changes go to SelectPaycheck,
' SelectPayPeriod and the Hide helpers, which show one overlaid section at a time. Done and Again
' both save through SavedOK: Done closes with OK, and Again resets the controls for another entry.
' mbLoadingForm stays as Load leaves it until the form is first shown.
Imports System.Globalization
Partial Public Class F_Income
    Inherits System.Windows.Forms.Form

#Region "Class-level declarations"

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Escape sets DialogResult to Cancel before closing, so a ShowDialog caller gets Cancel rather
    ''' than the default result.
    ''' </summary>
    Private Sub F_Income_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Escape

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select

    End Sub

    Private Sub F_Income_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts at -1 so that the first increment gives index 0, which is Sunday in
        ' AbbreviatedDayNames.
        Dim lnDayAbbreviations As Int32 = -1
        Dim loPC As C_Populate_Pattern_Tabs
        Dim loCB As C_ComboboxMethods
        Dim ltDayNames() As String

        '--- Name the days-of-the-week checkboxes after the days they stand for.
        ltDayNames = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames

        ' The group's checkboxes are taken in TabIndex order and matched to the culture's
        ' abbreviated names, so the lowest TabIndex box must be Sunday. The group may hold at most
        ' seven checkboxes, the length of the name array.
        For Each lcBox As CheckBox In grpWorkSchedule.Controls.OfType(Of CheckBox)().OrderBy(Function(chkb) chkb.TabIndex)

            lnDayAbbreviations = lnDayAbbreviations + 1
            lcBox.Text = ltDayNames(lnDayAbbreviations)

        Next

        '--- Fill the pay periods combo box.
        loCB = New C_ComboboxMethods

        ' Each item carries a code from "0" to "5", and the combo shows its DisplayText. The
        ' insertion order matters: the SelectedIndex of 2 set below picks the monthly item, and
        ' setting it raises SelectedIndexChanged, which calls SelectPayPeriod while Load is still
        ' running.
        With Me.cmbPayPeriods
            .DisplayMember = "DisplayText"

            loCB.AddComboboxItem(Me.cmbPayPeriods, "every one or more days with no days off", "0")
            loCB.AddComboboxItem(Me.cmbPayPeriods, "every one or more weeks", "1")
            loCB.AddComboboxItem(Me.cmbPayPeriods, "every one or more months", "2")
            loCB.AddComboboxItem(Me.cmbPayPeriods, "on a workday in a month", "3")
            loCB.AddComboboxItem(Me.cmbPayPeriods, "on a weekday in a month", "4")
            loCB.AddComboboxItem(Me.cmbPayPeriods, "every one or more years", "5")

            '--- Choose monthly as the default option.
            .SelectedIndex = 2

        End With

        '--- Post all the types of holidays and a month list to their controls.
        loPC = New C_Populate_Pattern_Tabs

        ' The paid and unpaid holiday lists are filled from the same source, so both start with
        ' the same entries.
        loPC.PopulateHolidays(Me.clbHolidays)
        loPC.PopulateHolidays(Me.clbUnpaidHolidays)
        loPC.PopulateWeeklyGroupbox(Me.grpWeeklyPayPeriods)

        loPC.PopulateMonthlyColumn(Me.cmbMonthlyWorkdayInMonth,
                                   Me.cmbMonthlyWeekInTheMonth,
                                   Me.cmbMonthlyDayOfWeek, Me.grpMonthlyPayPeriodsEnd)

        loPC.PopulateYearlyTab(Me.cmbYearlyDayInMonth, Me.cmbYearlyWorkdayInMonth,
                               Me.cmbYearlyWeekInTheMonth, Me.cmbYearlyDayOfWeek,
                               Me.cmbYearlyMonth)

        '--- Make the second weekend option the default.
        Me.cmbOccursOnWeekend.SelectedIndex = M_Enums.OnWeekendAction.WorkdayBefore

        '--- The layout for the sections that overlay each other will be the same.
        Me.AlignGroupBoxes()

        ' meMode must already be set through the Mode property, because it is read here during
        ' Load.
        Select Case meMode

            Case M_Enums.EventMode.NewEvent

                '--- Give the default title that this is a new transaction.
                Me.Text = "New " & Me.Text
                ' Checking rdoEarned raises TypeOfIncome_CheckedChanged if it was not already
                ' checked. That hides the groups and calls SelectPaycheck, and the explicit call
                ' below covers the case where no change event fired.
                Me.rdoEarned.Checked = True

                Me.SelectPaycheck()

            Case M_Enums.EventMode.EditEvent

                '--- Retrieve the income information if the user selected
                '--- modify record.
                Me.DisplayIncome()
                Me.Text = "Edit " & Me.Text
                ' Again is hidden in edit mode because its handler clears every control for a new
                ' entry.
                Me.btnAgain.Visible = False

                '--- Remember the original start date.
                Dim loD As C_DateMethods = New C_DateMethods()
                ' Captured after DisplayIncome has filled the picker, so it holds the stored start
                ' date and not the picker's default value.
                mtOriginalStartDate = loD(Me.dtpStartDate.Value)

        End Select

    End Sub

    Private Sub F_Income_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Cleared only after Load has finished and the form is visible, so any code that reads
        ' mbLoadingForm sees True during all the programmatic control changes made in Load.
        mbLoadingForm = False
    End Sub

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click

        ' Nothing happens unless SavedOK reports success, so the form keeps the user's input when
        ' a save fails.
        If Me.SavedOK() Then

            M_Members.moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ' The controls are reset first; then rdoEarned is checked and SelectPaycheck runs, so
            ' the visible sections match a fresh entry.
            Me.ReinitializeAllControls()
            Me.rdoEarned.Checked = True

            Me.SelectPaycheck()

        End If

    End Sub

    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDone.Click

        If Me.SavedOK() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The same handler serves both holiday lists. A right-click shows when the clicked holiday
    ''' falls in the current base year.
    ''' </summary>
    Private Sub clbHolidays_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbHolidays.MouseDown, clbUnpaidHolidays.MouseDown

        If e.Button = MouseButtons.Right Then

            Dim lcCLB As CheckedListBox = CType(sender, CheckedListBox)
            Dim lnIndex As Int32 = lcCLB.IndexFromPoint(e.Location)
            Dim loH As C_Holiday
            Dim loP As C_YearlyPattern
            Dim loI As C_Pattern_Interpreter

            ' Setting the selection first highlights the clicked row. A click on empty space gives
            ' NoMatches (-1), which clears the selection before the exit.
            lcCLB.SelectedIndex = lnIndex

            If lnIndex = ListBox.NoMatches Then Exit Sub

            ' Every item in these lists must be a C_Holiday, or DirectCast throws.
            loH = DirectCast(lcCLB.Items(lnIndex), C_Holiday)
            loP = loH.Pattern
            loI = New C_Pattern_Interpreter

            ' The year comes from goCurrentDate.BaseDate, not the system clock, so the result
            ' follows the application's working date. The interpreter's text is then read from
            ' HappensOn.
            loI.InterpretYearly(loP, True,
                                loH.NumberDays, loH.ObserveOnWeekend,
                                M_Members.goCurrentDate.BaseDate.Year,
                                loH.NextObservance)

            MessageBox.Show(loH.Name & ControlChars.NewLine &
                            loI.HappensOn, "Happens on...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

    End Sub

    Private Sub cmbPayPeriods_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPayPeriods.SelectedIndexChanged

        Me.SelectPayPeriod()

    End Sub

    Private Sub chkPayPeriod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chk1st.CheckedChanged, chk2nd.CheckedChanged, chk3rd.CheckedChanged, chk4th.CheckedChanged, chk5th.CheckedChanged, chk6th.CheckedChanged, chk7th.CheckedChanged, _
                chk8th.CheckedChanged, chk9th.CheckedChanged, chk10th.CheckedChanged, chk11th.CheckedChanged, chk12th.CheckedChanged, chk13th.CheckedChanged, chk14th.CheckedChanged, _
                chk15th.CheckedChanged, chk16th.CheckedChanged, chk17th.CheckedChanged, chk18th.CheckedChanged, chk19th.CheckedChanged, chk20th.CheckedChanged, chk21st.CheckedChanged, _
                chk22nd.CheckedChanged, chk23rd.CheckedChanged, chk24th.CheckedChanged, chk25th.CheckedChanged, chk26th.CheckedChanged, chk27th.CheckedChanged, chk28th.CheckedChanged, chkLast.CheckedChanged

        '--- This sets the color of the check if the button is checked or not while maintaining
        '--- the default disabled color of the button.

        For Each lcBox As CheckBox In Me.grpMonthlyDaysPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)

            ' Every checkbox in the group is recolored on each change, not only the sender, so one
            ' handler keeps all 29 boxes consistent.
            If lcBox.Checked Then
                lcBox.ForeColor = M_Members.grChecked
            Else
                lcBox.ForeColor = Color.Black
            End If

        Next

    End Sub

    Private Sub Hours_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHours_Sun.ValueChanged, nudHours_Mon.ValueChanged, _
        nudHours_Tue.ValueChanged, nudHours_Wed.ValueChanged, nudHours_Thu.ValueChanged, nudHours_Fri.ValueChanged, nudHours_Sat.ValueChanged, _
        chkHourly_Sun.CheckedChanged, chkHourly_Mon.CheckedChanged, chkHourly_Tue.CheckedChanged, chkHourly_Wed.CheckedChanged, chkHourly_Thu.CheckedChanged, chkHourly_Fri.CheckedChanged, chkHourly_Sat.CheckedChanged

        ' Checkboxes and hour boxes are paired by position after sorting each by TabIndex, so the
        ' two sequences must follow the same day order.
        Dim loBoxes As IOrderedEnumerable(Of CheckBox) = Me.grpWorkSchedule.Controls.OfType(Of CheckBox)().OrderBy(Function(chkBox) chkBox.TabIndex)
        Dim loHours As IOrderedEnumerable(Of NumericUpDown) = Me.grpWorkSchedule.Controls.OfType(Of NumericUpDown)().OrderBy(Function(nudBox) nudBox.TabIndex)
        Dim lnHour As Decimal = 0D

        '--- Enables an editable hours box if its checkbox is checked.  Disables it if
        '--- it is unchecked.
        For lnDay As Int32 = 0 To loHours.Count() - 1

            ' ElementAtOrDefault walks the ordered sequence again on each call, which is cheap for
            ' seven days.
            If loBoxes.ElementAtOrDefault(lnDay).Checked Then

                loHours.ElementAtOrDefault(lnDay).Enabled = True
                lnHour = lnHour + loHours.ElementAtOrDefault(lnDay).Value

            Else

                loHours.ElementAtOrDefault(lnDay).Value = 0D
                loHours.ElementAtOrDefault(lnDay).Enabled = False

            End If

        Next

        ' N2 formats with the current culture's separators and two decimals.
        Me.txtWeeklyHours.Text = lnHour.ToString("N2")

    End Sub

    Private Sub Numeric_Textbox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtNetHourlyRate.KeyDown, txtNormalSalaryAmount.KeyDown

        ' Keystrokes in both money boxes are screened by the shared moNT helper.
        Me.moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)

    End Sub

    Private Sub Numeric_Textbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtNetHourlyRate.LostFocus, txtNormalSalaryAmount.LostFocus

        Dim loSM As C_StringMethods = New C_StringMethods
        Dim lcTXT As TextBox = CType(sender, TextBox)

        '--- Only place a number with commas and two decimals if there is a number
        '--- there to format.
        If lcTXT.TextLength > 0 Then
            ' Reformats what was typed as a money value with two decimals. An empty box is left
            ' empty instead of becoming a formatted zero.
            lcTXT.Text = loSM.MoneyFormat(loSM.DecimalFromText(lcTXT.Text), False, 2, False)
        End If

    End Sub

    Private Sub Paycheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rdoAmountIsUnpredictable.CheckedChanged, rdoSalary.CheckedChanged, rdoHourly.CheckedChanged

        Me.SelectPaycheck()

    End Sub

    Private Sub picCalcNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalcNet.Click

        Dim loC As F_Calculate_Net = New F_Calculate_Net

        ' The net rate is copied only when the calculator returns OK. A form shown with ShowDialog
        ' is not disposed when it closes, so it is disposed explicitly.
        If loC.ShowDialog() = DialogResult.OK Then
            Me.txtNetHourlyRate.Text = loC.txtNetHourlyRate.Text
        End If
        loC.Dispose()

        Me.txtNetHourlyRate.Focus()

    End Sub

    Private Sub picEditPayHolidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEditPayHolidays.Click

        Me.EditHolidays(Me.clbHolidays)

    End Sub

    Private Sub picEditUnpaidHolidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEditUnpaidHolidays.Click

        Me.EditHolidays(Me.clbUnpaidHolidays)

    End Sub

    Private Sub picSelectAllPayHolidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSelectAllPayHolidays.Click

        Me.ChangeCheckState(Me.clbHolidays, CheckState.Checked)

    End Sub

    Private Sub picSelectAllUnpaidHolidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSelectAllUnpaidHolidays.Click

        Me.ChangeCheckState(Me.clbUnpaidHolidays, CheckState.Checked)

    End Sub

    Private Sub picUnselectAllPayHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUnselectAllPayHolidays.Click

        Me.ChangeCheckState(Me.clbHolidays, CheckState.Unchecked)

    End Sub

    Private Sub picUnselectAllUnpaidHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUnselectAllUnpaidHolidays.Click

        Me.ChangeCheckState(Me.clbUnpaidHolidays, CheckState.Unchecked)

    End Sub

    ''' <summary>
    ''' A radio group raises CheckedChanged for the button being unchecked and again for the one
    ''' being checked, so this runs twice per switch. The second run sees the final state.
    ''' </summary>
    Private Sub TypeOfIncome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rdoEarned.CheckedChanged, _
            rdoPassive.CheckedChanged, rdoPortfolio.CheckedChanged

        Me.HidePaycheckGroups()
        Me.HidePayPeriodGroups()

        If Me.rdoEarned.Checked Then
            '--- Earned income can be hourly, salary, or unpredictable.
            '--- Salary/hourly incomes show their lifespan.

            Me.SelectPaycheck()
            If Not Me.rdoAmountIsUnpredictable.Checked Then _
            Me.grpIncomeLifespan.Visible = True

        ElseIf rdoPassive.Checked Then

            ' Passive income cannot be hourly, so an hourly choice is moved to salary before
            ' SelectPaycheck runs. Checking rdoSalary also raises Paycheck_CheckedChanged.
            If rdoHourly.Checked Then _
            Me.rdoSalary.Checked = True

            Me.SelectPaycheck()
            Me.rdoHourly.Enabled = False
            If Not Me.rdoAmountIsUnpredictable.Checked Then _
            Me.grpIncomeLifespan.Visible = True

        Else

            '--- Can only check the amount of unpredictability button because
            '--- neither hourly nor salary buttons should apply to this type of
            '--- income transaction.
            Me.rdoSalary.Enabled = False
            Me.rdoHourly.Enabled = False
            ' Portfolio income is forced to the unpredictable amount, because both of the other
            ' paycheck buttons are disabled.
            Me.rdoAmountIsUnpredictable.Checked = True

        End If

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' IncomeKey and Mode should be set before the form is shown, because Load reads meMode.
    ''' </summary>
    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    ''' <summary>
    ''' Set by AddUnpredictableIncome once the new income has been saved.
    ''' </summary>
    Public ReadOnly Property NewIncomeKey() As String
        Get
            Return mtNewIncomeKey
        End Get
    End Property

#End Region

#Region "Methods/Functions"

    ''' <summary>
    ''' Builds an unpredictable income with a blank pattern and a blank lifespan, records which
    ''' income-type button is checked as the source, adds it to the collection stored at
    ''' gtApp_Incomes_Path and saves. Returns True once Save returns.
    ''' </summary>
    Private Function AddUnpredictableIncome() As Boolean

        Dim loI As C_Incomes
        Dim loIn As C_Income

        loI = New C_Incomes(M_Members.gtApp_Incomes_Path)
        loIn = New C_Income

        loIn.Name = Me.txtName.Text
        loIn.TypeOfPattern = M_Enums.PatternType.Unpredictable
        loIn.Pattern = New C_BlankPattern
        '--- New unpredictable income gets a blank lifespan.
        loIn.LifeSpan = New C_Lifespan
        ' Stored as the type button that is checked.
        If rdoEarned.Checked Then
            loIn.SourceOfIncome = M_Enums.SourceOfIncome.Earned
        ElseIf rdoPassive.Checked Then
            loIn.SourceOfIncome = M_Enums.SourceOfIncome.Passive
        Else
            loIn.SourceOfIncome = M_Enums.SourceOfIncome.Portfolio
        End If
        loI.Add(loIn)
        loI.Save()
        ' Read after Add and Save, so it holds whatever key the income carries once it has been
        ' stored.
        mtNewIncomeKey = loIn.Key

        AddUnpredictableIncome = True

    End Function

    ''' <summary>
    ''' Sections that replace each other share one location, so showing one and hiding the rest
    ''' looks like switching in place.
    ''' </summary>
    Private Sub AlignGroupBoxes()

        '--- Places the group boxes that overlay each other at the same location so that
        '--- each option displays in its own section.

        '--- Paycheck sections.
        Me.grpNetHourlyPay.Location = Me.grpNormalCheckAmount.Location
        Me.grpWorkSchedule.Left = Me.grpNetHourlyPay.Left
        ' Example: if grpNetHourlyPay has Top 100 and Height 60, the work schedule starts at Top
        ' 165, leaving a 5-pixel gap.
        Me.grpWorkSchedule.Top = Me.grpNetHourlyPay.Top + Me.grpNetHourlyPay.Height + 5
        Me.grpUnpaidHolidays.Left = Me.grpNetHourlyPay.Left

        '--- Pay period sections.
        Me.grpDailyPayPeriods.Left = Me.grpPayPeriods.Left
        ' The pay-period sections sit 5 pixels below the pay-period chooser, using the same rule
        ' as the paycheck sections.
        Me.grpDailyPayPeriods.Top = Me.grpPayPeriods.Top + Me.grpPayPeriods.Height + 5
        Me.grpWeeklyPayPeriods.Location = Me.grpDailyPayPeriods.Location
        Me.grpMonthlyDaysPayPeriods.Location = Me.grpDailyPayPeriods.Location
        Me.grpMonthlyWorkdayPayPeriods.Location = Me.grpDailyPayPeriods.Location
        Me.grpMonthlyWeekdayPayPeriods.Location = Me.grpDailyPayPeriods.Location
        Me.grpMonthlyPayPeriodsEnd.Left = Me.grpDailyPayPeriods.Left
        Me.grpYearlyPayPeriodsEnd.Location = Me.grpDailyPayPeriods.Location
        Me.grpPayPeriodStart.Left = Me.grpDailyPayPeriods.Left

    End Sub

    ''' <summary>
    ''' Applies one check state to every item, then moves focus to the list so the user sees the
    ''' result.
    ''' </summary>
    Private Sub ChangeCheckState(ByRef Holidays As CheckedListBox, ByVal NewState As CheckState)

        Dim lnHoliday As Int32

        For lnHoliday = 0 To Holidays.Items.Count - 1
            Holidays.SetItemCheckState(lnHoliday, NewState)
        Next

        Holidays.Focus()

    End Sub

    Private Sub ClearHourlyRateTextboxes()

        ' The flag is True only while this method empties the box, so any handler that reads
        ' mbClearingTextboxes can tell this clearing from typing.
        Me.mbClearingTextboxes = True
        Me.txtNetHourlyRate.Text = String.Empty
        Me.mbClearingTextboxes = False

    End Sub

#End Region

End Class
