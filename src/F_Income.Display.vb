' Loads a stored income into this form's controls, resets every control to fixed defaults, hides
' groups of controls, and opens the holiday editor. DisplayIncome looks up the income whose key is
' in mtIncomeKey and copies its name, lifespan, amount, work schedule, pay-period pattern,
' paycheck delay, holidays and weekend rule into the matching controls. It also records the stored
' amount in mcOriginalNormalAmt. Many steps find controls inside a group box by sorting them on
' TabIndex, so the nth control in tab order stands for element n of a stored array; changing tab
' order changes which day, month or hour each value lands on. meMode decides the pay-period
' caption and whether HidePaycheckGroups re-enables the unpredictable-amount option. EditHolidays
' rebuilds both holiday lists after the holiday dialog reports changes.
Partial Public Class F_Income
    Inherits Form
#Region "Private Methods: MODE= INITIALIZATION"
    Private Sub DisplayIncome()

        ' Purpose:   This procedure will relaod an existing income and display the particulars   
        '            for the individual user.  This routine is used only when editing an income.  
        rdoPortfolio.Enabled = False
        rdoAmountIsUnpredictable.Enabled = False

        ' A new C_Incomes collection is built from the incomes path, and the entry keyed by
        ' mtIncomeKey is the only source for everything below.
        Dim mcIncome As C_Income = New C_Incomes(M_Members.gtApp_Incomes_Path).ItemByKey(mtIncomeKey)

        'txtName
        txtName.Text = mcIncome.Name

        'grpIncomeLifespanType
        Select Case mcIncome.SourceOfIncome
            ' Only Earned and Passive are mapped; any other source leaves both radio buttons as
            ' they were.
            Case M_Enums.SourceOfIncome.Earned
                rdoEarned.Checked = True
            Case M_Enums.SourceOfIncome.Passive
                rdoPassive.Checked = True
        End Select

        Dim Lifespan As C_Lifespan = mcIncome.LifeSpan

        'StartDate
        dtpStartDate.Value = Lifespan.StartDate

        'LifespanEnding
        Select Case Lifespan.LifespanEnd
            ' OccursTimes and StopDate are written only for the ending type that uses them, so the
            ' other ending's control keeps its earlier value.
            Case M_Enums.LifespanEnding.NoEndDate
                rdoNoEndDate.Checked = True
            Case M_Enums.LifespanEnding.OccursNTimes
                rdoOccursNTimes.Checked = True
                nudOccursNTimes.Value = Lifespan.OccursTimes
            Case M_Enums.LifespanEnding.StopDate
                rdoStopDate.Checked = True
                dtpStopDate.Value = Lifespan.StopDate
        End Select

        Lifespan = Nothing

        'IncomeType
        Dim mcF_Strings As New C_StringMethods

        ' Only Paycheck and Hourly fill an amount box; any other income type leaves the amount
        ' controls and mcOriginalNormalAmt as they were.
        Select Case mcIncome.TypeOfIncome
            Case M_Enums.IncomeType.Paycheck
                rdoSalary.Checked = True
                txtNormalSalaryAmount.Text = mcF_Strings.MoneyFormat(mcIncome.NormalAmount, True, 2, False)
                ' The unformatted stored amount is kept next to the formatted text shown in the
                ' box.
                mcOriginalNormalAmt = mcIncome.NormalAmount

            Case M_Enums.IncomeType.Hourly
                rdoHourly.Checked = True
                txtNetHourlyRate.Text = mcF_Strings.MoneyFormat(mcIncome.NormalAmount, True, 2, False)
                mcOriginalNormalAmt = mcIncome.NormalAmount

                '- WORK SCEULE CHECKBOXES  AND  HIDDEN NUDs.
                Dim cWorksDaysSun = grpWorkSchedule.Controls.OfType(Of CheckBox)().OrderBy(Function(chkBox) chkBox.TabIndex)
                Dim cNudSun = grpWorkSchedule.Controls.OfType(Of NumericUpDown)().OrderBy(Function(nudBox) nudBox.TabIndex)

                ' HoursPerDay must not have more entries than the group has check boxes, because
                ' ElementAtOrDefault returns Nothing past the end.
                For cnt = 0 To mcIncome.HoursPerDay.GetUpperBound(0)
                    ' A value of zero or less unchecks that day and sets its hours to 0, so no
                    ' earlier value is left behind.
                    If mcIncome.HoursPerDay(cnt) > 0 Then
                        cWorksDaysSun.ElementAtOrDefault(cnt).Checked = True
                        cNudSun.ElementAtOrDefault(cnt).Value = mcIncome.HoursPerDay(cnt)
                    Else
                        cWorksDaysSun.ElementAtOrDefault(cnt).Checked = False
                        cNudSun.ElementAtOrDefault(cnt).Value = 0
                    End If
                Next

                '- UNPAID HOLIDAYS
                ChangeCheckState(clbUnpaidHolidays, CheckState.Unchecked)

                ' Each stored key is compared with the Key of the C_Holiday items; the inner loop
                ' stops at the first match, and a key with no matching item is skipped.
                For Each Holiday As String In mcIncome.UnpaidHolidays
                    For Index = 0 To clbUnpaidHolidays.Items.Count - 1
                        If CType(clbUnpaidHolidays.Items(Index), C_Holiday).Key = Holiday Then
                            clbUnpaidHolidays.SetItemCheckState(Index, CheckState.Checked)
                            Exit For
                        End If
                    Next
                Next
        End Select

        'Paydays
        Select Case mcIncome.TypeOfPattern
            Case M_Enums.PatternType.Daily
                ' The combo index encodes the pattern kind across this Select: 0 daily, 1 weekly,
                ' 2 to 4 the three monthly kinds, 5 yearly.
                cmbPayPeriods.SelectedIndex = 0
                With mcIncome.DailyPattern
                    Select Case .TypeOfPattern
                        Case M_Enums.TypeOfDailyPattern.EveryNDays
                            nudDailyEveryNDays.Value = .EveryNDays
                        Case M_Enums.TypeOfDailyPattern.OnDaysOfWeek
                            rdoDailyOccursOnDaily.Checked = True
                            Dim cDailyDays = grpDailyPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)
                            ' DaysOfWeek(Index) is the checked state for the check box at the same
                            ' tab-order position.
                            For Index = 0 To cDailyDays.Count - 1
                                cDailyDays.ElementAtOrDefault(Index).Checked = .DaysOfWeek(Index)
                            Next
                    End Select
                End With

            Case M_Enums.PatternType.Weekly
                cmbPayPeriods.SelectedIndex = 1
                With mcIncome.WeeklyPattern
                    nudWeeklyEveryNWeeks.Value = .EveryNthWeek
                    ' WeekdayNumber is 1-based: a value of 1 checks the first radio button in tab
                    ' order.
                    grpWeeklyPayPeriods.Controls.OfType(Of RadioButton)().OrderBy(Function(rBtn) rBtn.TabIndex).ElementAtOrDefault(.WeekdayNumber - 1).Checked = True
                End With

            Case M_Enums.PatternType.Monthly
                With mcIncome.MonthlyPattern
                    Select Case .TypeOfPattern
                        Case M_Enums.TypeOfMonthlyPattern.NthDay
                            cmbPayPeriods.SelectedIndex = 2
                            ' All day boxes are set back to black first, so only the days stored
                            ' on this income get the grChecked colour below.
                            Dim cMonthlyRegDays = grpMonthlyDaysPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)
                            For Each cBox In cMonthlyRegDays
                                cBox.ForeColor = Color.Black
                            Next

                            ' ElementAt throws when a value is beyond the number of boxes; the
                            ' empty Catch discards it, so boxes checked before that value stay
                            ' checked and the method carries on.
                            Try
                                For Index = 0 To .NthValue.GetUpperBound(0)
                                    ' 0 stands for the last box in the group; any other n checks
                                    ' box n. E.g. NthValue {15, 0} checks the 15th box and the
                                    ' last box.
                                    Select Case .NthValue(Index)
                                        Case 0
                                            cMonthlyRegDays.ElementAt(cMonthlyRegDays.Count - 1).Checked = True
                                            cMonthlyRegDays.ElementAt(cMonthlyRegDays.Count - 1).ForeColor =
                                                M_Members.grChecked
                                        Case Else
                                            cMonthlyRegDays.ElementAt(.NthValue(Index) - 1).Checked = True
                                            cMonthlyRegDays.ElementAt(.NthValue(Index) - 1).ForeColor =
                                                M_Members.grChecked
                                    End Select
                                Next
                            Catch ex As Exception
                            End Try

                        Case M_Enums.TypeOfMonthlyPattern.NthWorkday
                            cmbPayPeriods.SelectedIndex = 3
                            ' Only the first NthValue entry is used; 0 selects the last combo
                            ' item, and n selects item n - 1.
                            Select Case .NthValue(0)
                                Case 0
                                    cmbMonthlyWorkdayInMonth.SelectedIndex =
                                        cmbMonthlyWorkdayInMonth.Items.Count - 1
                                Case Else
                                    cmbMonthlyWorkdayInMonth.SelectedIndex = .NthValue(0) - 1
                            End Select

                        Case M_Enums.TypeOfMonthlyPattern.Ordinal
                            cmbPayPeriods.SelectedIndex = 4
                            Select Case .NthValue(0)
                                Case 0
                                    cmbMonthlyWeekInTheMonth.SelectedIndex = cmbMonthlyWeekInTheMonth.Items.Count - 1
                                Case Else
                                    cmbMonthlyWeekInTheMonth.SelectedIndex = .NthValue(0) - 1
                            End Select
                            ' The stored value is 3 above the combo index, so a value of 3 selects
                            ' the first day-of-week item.
                            cmbMonthlyDayOfWeek.SelectedIndex = .OrdinalSelectionPattern - 3

                    End Select

                    ' The progression is read after any of the three monthly kinds has set its own
                    ' controls.
                    Select Case .MonthlyProgressionPattern
                        Case M_Enums.MonthlyProgression.EveryNMonths
                            rdoMonthlyEveryMMonths.Checked = True
                            nudMonthlyEveryMMonths.Value = .EveryMMonths
                        Case M_Enums.MonthlyProgression.InOneOrMoreMonths
                            rdoPayPeriodsInSpecificMonths.Checked = True
                            Dim cMonths = grpMonthlyPayPeriodsEnd.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)
                            ' Months(Index) sets the month check box at the same tab-order
                            ' position.
                            For Index = 0 To .Months.GetUpperBound(0)
                                cMonths.ElementAtOrDefault(Index).Checked = .Months(Index)
                            Next
                    End Select
                End With
            Case M_Enums.PatternType.Yearly
                cmbPayPeriods.SelectedIndex = 5
                With mcIncome.YearlyPattern
                    ' SelectedMonth is 1-based, so 1 selects the first month item.
                    cmbYearlyMonth.SelectedIndex = .SelectedMonth - 1
                    nudYearlyEveryYYears.Value = .EveryYYears

                    Select Case .TypeOfPattern
                        Case M_Enums.TypeOfYearlyPattern.NthDay
                            rdoYearlyDayInTheMonth.Checked = True
                            ' NthValue here is a single value, using the same rule as the monthly
                            ' case: 0 selects the last item, n selects item n - 1.
                            Select Case .NthValue
                                Case 0
                                    cmbYearlyDayInMonth.SelectedIndex = cmbYearlyDayInMonth.Items.Count - 1
                                Case Else
                                    cmbYearlyDayInMonth.SelectedIndex = .NthValue - 1
                            End Select

                        Case M_Enums.TypeOfYearlyPattern.NthWorkday
                            rdoYearlyWorkdayInTheMonth.Checked = True
                            Select Case .NthValue
                                Case 0
                                    cmbYearlyWorkdayInMonth.SelectedIndex = cmbYearlyWorkdayInMonth.Items.Count - 1
                                Case Else
                                    cmbYearlyWorkdayInMonth.SelectedIndex = .NthValue - 1
                            End Select

                        Case M_Enums.TypeOfYearlyPattern.Ordinal
                            rdoYearlyWeekdayInTheMonth.Checked = True
                            Select Case .NthValue
                                Case 0
                                    cmbYearlyWeekInTheMonth.SelectedIndex = cmbYearlyWeekInTheMonth.Items.Count - 1
                                Case Else
                                    cmbYearlyWeekInTheMonth.SelectedIndex = .NthValue - 1
                            End Select
                            ' Uses the same offset of 3 as the monthly ordinal pattern.
                            cmbYearlyDayOfWeek.SelectedIndex = .OrdinalSelectionPattern - 3

                    End Select
                End With
        End Select

        'PaycheckShift
        If meMode = M_Enums.EventMode.EditEvent Then
            ' In edit mode the group gets this caption; otherwise ResetText clears the caption.
            grpPayPeriodStart.Text = "  The original pay period ended  "
        Else
            grpPayPeriodStart.ResetText()
        End If

        With mcIncome

            ' The sign of PaycheckDelay holds the day unit and its size holds the count: -3 gives
            ' a 3-day delay in business days, 3 gives 3 calendar days, 0 means paid on the last
            ' day of the period.
            Select Case .PaycheckDelay
                Case 0
                    rdoLastDayOfPayPeriod.Checked = True
                Case Is < 0
                    rdoPaydaysAreDelayed.Checked = True
                    nudPaycheckDelay.Value = .PaycheckDelay * -1
                    rdoBusiness.Checked = True
                Case Else
                    rdoPaydaysAreDelayed.Checked = True
                    nudPaycheckDelay.Value = .PaycheckDelay
                    rdoCalendar.Checked = True
            End Select

            'PaydayHolidays
            ChangeCheckState(clbHolidays, CheckState.Unchecked)

            For Each Holiday As String In .Holidays
                For Index = 0 To clbHolidays.Items.Count - 1
                    If CType(clbHolidays.Items(Index), C_Holiday).Key = Holiday Then
                        clbHolidays.SetItemCheckState(Index, CheckState.Checked)
                        Exit For
                    End If
                Next
            Next

            'PaydayOnWeekends
            cmbOccursOnWeekend.SelectedIndex = .OnWeekend

            ' Sets the count and unit again for every delay; for a delay of 0 this also sets the
            ' count to 0 and picks calendar days.
            If .PaycheckDelay < 0 Then
                nudPaycheckDelay.Value = .PaycheckDelay * -1
                rdoBusiness.Checked = True
            Else
                nudPaycheckDelay.Value = .PaycheckDelay
                rdoCalendar.Checked = True
            End If

            'chkShown
            chkShown.Checked = .Shown

        End With

        mcIncome = Nothing

        'txtName
        txtName.Focus()

    End Sub
    ''' <summary>
    ''' Both holiday lists are rebuilt whichever list is passed in; the argument is only used to
    ''' give focus back afterwards.
    ''' </summary>
    Private Sub EditHolidays(ByRef Holidays As CheckedListBox)

        'this calls on the same code that the option 'Edit Holidays' uses on the implementation menu
        Dim frmHolidays As New F_Holidays

        frmHolidays.ShowDialog()

        ' The lists are rebuilt only when the dialog reports that changes were made; otherwise
        ' they stay as they are.
        If frmHolidays.ChangesMade Then
            'repopulate all of the holiday check boxes
            Dim mcPopulatePayPeriods As New C_Populate_Pattern_Tabs

            mcPopulatePayPeriods.PopulateHolidays(clbHolidays)
            mcPopulatePayPeriods.PopulateHolidays(clbUnpaidHolidays)

        End If

        Holidays.Focus()
        Return

    End Sub
    ''' <summary>
    ''' Hides the paycheck groups and makes the income-type options selectable again. Hourly is
    ''' enabled only for earned income, and the unpredictable option only when creating a new
    ''' income.
    ''' </summary>
    Private Sub HidePaycheckGroups()

        '--- PAYCHECK
        grpIncomeLifespan.Visible = False
        grpNormalCheckAmount.Visible = False
        grpNetHourlyPay.Visible = False
        grpWorkSchedule.Visible = False
        grpUnpaidHolidays.Visible = False
        rdoSalary.Enabled = True
        If rdoEarned.Checked Then rdoHourly.Enabled = True
        If meMode = M_Enums.EventMode.NewEvent Then rdoAmountIsUnpredictable.Enabled = True

    End Sub
    ''' <summary>
    ''' Hides the payday, payday-holiday and weekend-rule groups.
    ''' </summary>
    Private Sub HidePaydayGroups()

        '--- PAYDAYS & HOLIDAYS
        grpPaydays.Visible = False
        grpPaydayHolidays.Visible = False
        grpPaydaysOnWeekends.Visible = False

    End Sub
    ''' <summary>
    ''' Hides the pay-period setup groups of every pattern kind, along with the pay-period start
    ''' group.
    ''' </summary>
    Private Sub HidePayPeriodGroups()

        '--- PAY PERIOD SETUP
        grpPayPeriods.Visible = False
        grpDailyPayPeriods.Visible = False
        grpWeeklyPayPeriods.Visible = False
        grpMonthlyDaysPayPeriods.Visible = False
        grpMonthlyWorkdayPayPeriods.Visible = False
        grpMonthlyWeekdayPayPeriods.Visible = False
        grpMonthlyPayPeriodsEnd.Visible = False
        grpYearlyPayPeriodsEnd.Visible = False
        grpPayPeriodStart.Visible = False

    End Sub
    ''' <summary>
    ''' Sets fixed defaults: an earned income with an unpredictable amount, no end date, a
    ''' Monday-to-Friday schedule of 8 hours a day, a monthly nth-day pattern, no delay, and shown.
    ''' </summary>
    Private Sub ReinitializeAllControls()

        'Purpose:   Each of the controls will be redisplayed to the original state, so the agent will  
        '           not have the guess what has been changed. 

        '- INCOME IDENTIFICATION  &  INTIALIZE PAYCHECK
        txtName.Text = String.Empty
        rdoAmountIsUnpredictable.Checked = True
        rdoEarned.Checked = True
        rdoNoEndDate.Checked = True
        nudOccursNTimes.Value = 1
        dtpStartDate.Value = Now
        dtpStopDate.Value = Now

        txtNormalSalaryAmount.Text = String.Empty
        txtNetHourlyRate.Text = String.Empty
        mcOriginalNormalAmt = 0

        ' The default schedule checks only the five weekdays, and the up-downs below give each
        ' checked day 8 hours and each unchecked day 0.
        chkHourly_Sun.Checked = False
        chkHourly_Mon.Checked = True
        chkHourly_Tue.Checked = True
        chkHourly_Wed.Checked = True
        chkHourly_Thu.Checked = True
        chkHourly_Fri.Checked = True
        chkHourly_Sat.Checked = False

        nudHours_Sun.Value = 0
        nudHours_Mon.Value = 8
        nudHours_Tue.Value = 8
        nudHours_Wed.Value = 8
        nudHours_Thu.Value = 8
        nudHours_Fri.Value = 8
        nudHours_Sat.Value = 0

        ' Clearing both lists here means no holiday checks carry over from an income shown
        ' earlier.
        ChangeCheckState(clbHolidays, CheckState.Unchecked)
        ChangeCheckState(clbUnpaidHolidays, CheckState.Unchecked)

        '- PAY PERIODS
        cmbPayPeriods.SelectedIndex = 2

        'daily pay period
        rdoDailyEveryNDays.Checked = True
        nudDailyEveryNDays.Value = 1
        chkDailySunday.Checked = False
        chkDailyMonday.Checked = False
        chkDailyTuesday.Checked = False
        chkDailyWednesday.Checked = False
        chkDailyThursday.Checked = False
        chkDailyFriday.Checked = False
        chkDailySaturday.Checked = False

        'weekly pay period
        nudWeeklyEveryNWeeks.Value = 1
        rdoWeeklySunday.Checked = True

        'monthly pay periods
        'monthly on the following days
        Dim cMonthlyRegDays = grpMonthlyDaysPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)
        ' Each box is unchecked and set back to black, undoing the grChecked colour that
        ' DisplayIncome gives to stored days.
        For Each cBox In cMonthlyRegDays
            cBox.Checked = False
            cBox.ForeColor = Color.Black
        Next

        rdoMonthlyEveryMMonths.Checked = True
        nudMonthlyEveryMMonths.Value = 1
        chkMonthlyJanuary.Checked = False
        chkMonthlyFebruary.Checked = False
        chkMonthlyMarch.Checked = False
        chkMonthlyApril.Checked = False
        chkMonthlyMay.Checked = False
        chkMonthlyJune.Checked = False
        chkMonthlyJuly.Checked = False
        chkMonthlyAugust.Checked = False
        chkMonthlySeptember.Checked = False
        chkMonthlyOctober.Checked = False
        chkMonthlyNovember.Checked = False
        chkMonthlyDecember.Checked = False
        cmbMonthlyWorkdayInMonth.SelectedIndex = 0

        'monthly on nth workday
        rdoMonthlyEveryMMonths.Checked = True
        nudMonthlyEveryMMonths.Value = 1
        cmbMonthlyWeekInTheMonth.SelectedIndex = 0
        cmbMonthlyDayOfWeek.SelectedIndex = 0

        'yearly pay periods
        cmbYearlyMonth.SelectedIndex = 0
        nudYearlyEveryYYears.Value = 1
        rdoYearlyDayInTheMonth.Checked = True
        cmbYearlyDayInMonth.SelectedIndex = 0
        cmbYearlyWorkdayInMonth.SelectedIndex = 0
        cmbYearlyWeekInTheMonth.SelectedIndex = 0
        cmbYearlyDayOfWeek.SelectedIndex = 0

        '- PAY PERIOD START
        rdoLastDayOfPayPeriod.Checked = True
        ' A 0-day delay counted in calendar days gives the same controls that DisplayIncome sets
        ' for an income with a PaycheckDelay of 0.
        nudPaycheckDelay.Value = 0
        rdoCalendar.Checked = True

        '- PAYDAY ONLY
        cmbOccursOnWeekend.SelectedIndex = M_Enums.OnWeekendAction.WorkdayBefore

        '- CHKSHOWN
        chkShown.Checked = True

        '- FOCUS 
        txtName.Focus()

    End Sub

#End Region

End Class 'F_Income
