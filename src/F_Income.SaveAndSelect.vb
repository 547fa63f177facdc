' Validates the income dialog's controls, then builds a C_Income and saves it into the C_Incomes
' collection loaded from gtApp_Incomes_Path, adding a new item or replacing the edited one
' depending on meMode. SavedOK reads the same pay period groups that SelectPaycheck and
' SelectPayPeriod show and stack, so the visible layout and the validation follow one choice of
' pay period. Validation runs in a fixed order: name, lifespan, start date, amount, pay pattern.
' The first failure reports the error, focuses the offending control and returns False before
' loIncomes.Save is reached. Incomes that are portfolio or unpredictable bypass all of this and go
' to AddUnpredictableIncome.
Partial Public Class F_Income
    Inherits System.Windows.Forms.Form

#Region "Module level variable declarations:"

    ''' <summary>
    ''' SavedOK casts the integer tag of the selected cmbPayPeriods item to this enum, and
    ''' SelectPayPeriod switches on the same numbers used as combobox indexes, so the item order and
    ''' tags must follow these values.
    ''' </summary>
    Private Enum PayPeriod As Integer
        Days = 0
        Weeks = 1
        DaysInMonth = 2
        WorkdayInMonth = 3
        WeekdayInMonth = 4
        Years = 5
    End Enum

#End Region

#Region "Module level method declarations:"

    ''' <summary>
    ''' Returns True only when the income was written with loIncomes.Save, or when
    ''' AddUnpredictableIncome returns True. Every other way out leaves lbOK False.
    ''' </summary>
    Private Function SavedOK() As Boolean

        Dim lbOK As Boolean = False
        Dim lnIncomeIndex As Integer

        Dim ltErrorMsg As String
        Dim loLifespan As C_Lifespan
        Dim lcString As C_ComboboxMethods
        ' -----------------------------------------------------------
        ' savedOK
        ' This method validates the input data. If everything checks
        ' out, it saves the data and returns a value of ok to the
        ' calling method.
        ' If anything fails, it displays an error message, sets the
        ' focus appropriately, and exits the function, telling the 
        ' calling method that the save failed.
        '
        ' Called By:
        '   btnSave_click
        '
        ' Calls:
        '   Various class methods.
        ' -----------------------------------------------------------
        ' Name
        txtName.Text = txtName.Text.Trim
        ' The name is trimmed first, so a name made only of spaces counts as empty and is
        ' rejected.
        If txtName.TextLength <= 0 Then
            ' Creating the C_DisplayError object is what reports the message; the instance is not
            ' used afterwards.
            Dim lerror As New C_DisplayError("A Name is required",
                                             "Error",
                                             False)
            txtName.Focus()
            lbOK = False
            ' Skips the rest of the method with lbOK still False.
            GoTo EarlyExit
        ElseIf rdoPortfolio.Checked OrElse rdoAmountIsUnpredictable.Checked Then
            'We are logging capital gains or another item that does not
            'follow a normal paycheck cycle.
            lbOK = AddUnpredictableIncome()
            ' Takes the result of AddUnpredictableIncome as the result of this method, skipping
            ' every check and save below.
            GoTo EarlyExit
        End If
        'income is employment income

        Dim loIncomes = New C_Incomes(gtApp_Incomes_Path)
        Dim loIncome = New C_Income
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
            Case M_Enums.EventMode.EditEvent
                ' In edit mode the stored income is found by mtIncomeKey, and its index is kept so
                ' the updated object can be put back in the same slot before saving.
                lnIncomeIndex = loIncomes.IndexOf(mtIncomeKey)
                loIncome = loIncomes.Item(lnIncomeIndex)
        End Select
        loIncome.Name = txtName.Text
        If rdoEarned.Checked Then
            loIncome.SourceOfIncome = M_Enums.SourceOfIncome.Earned
        Else
            loIncome.SourceOfIncome = M_Enums.SourceOfIncome.Passive
        End If
        loIncome.Shown = chkShown.Checked
        ' Stores the Shown choice in the form-level field as well as on the income.
        mbIsShown = chkShown.Checked


        Dim loTermination As M_Enums.LifespanEnding
        If rdoNoEndDate.Checked Then
            loTermination = M_Enums.LifespanEnding.NoEndDate
        ElseIf rdoOccursNTimes.Checked Then
            loTermination = M_Enums.LifespanEnding.OccursNTimes
        ElseIf rdoStopDate.Checked Then
            loTermination = M_Enums.LifespanEnding.StopDate
        End If
        ' C_Lifespan checks the termination choice against the start date, the occurrence count
        ' and the stop date, and reports a problem through AnError and ErrorMsg.
        loLifespan = New C_Lifespan(loTermination,
                                dtpStartDate.Value,
                                CInt(nudOccursNTimes.Value),
                                dtpStopDate.Value)
        If loLifespan.AnError Then
            Dim lerror As New C_DisplayError(loLifespan.ErrorMsg,
                                             "Error",
                                             False)

            grpIncomeLifespan.Focus()
            Return False
        End If
        loLifespan.StartDate = dtpStartDate.Value
        loIncome.LifeSpan = loLifespan
        loTermination = M_Enums.LifespanEnding.NoEndDate
        loLifespan = Nothing

        Dim lcDm As C_DateMethods = New C_DateMethods
        ' The chosen start date and the current time are both turned into strings by
        ' C_DateMethods, and the checks below compare those strings as text.
        Dim ltSelectedStartDate As String = lcDm(dtpStartDate.Value)
        Dim ltNow As String = lcDm(Now)
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                If ltSelectedStartDate <= ltNow Then
                    ltErrorMsg = "The next pay period end date must be after today"
                    Dim nexterror As New C_DisplayError(ltErrorMsg,
                                                        "Error",
                                                        False)
                    dtpStartDate.Focus()
                    Return False
                End If
            Case M_Enums.EventMode.EditEvent
                ' An edited income may keep a start date that is already past, as long as it
                ' matches mtOriginalStartDate; only a changed date has to be after today.
                If ltSelectedStartDate <> mtOriginalStartDate Then
                    If ltSelectedStartDate <= ltNow Then
                        ltErrorMsg = "The revised next pay period end date must be after today"
                        Dim nexterror As New C_DisplayError(ltErrorMsg,
                                                            "Error",
                                                            False)
                        dtpStartDate.Focus()
                        Return False
                    End If
                End If
        End Select

        'Amount.

        Dim lcIncomeAmount As Decimal = 0
        'Pay period.
        If rdoSalary.Checked Then
            ' On failure the method jumps to FunctionExit, so lbOK stays False and nothing is
            ' saved.
            If moIncomeEditor.NormalAmountOK(txtNormalSalaryAmount,
                                 lcIncomeAmount) Then
            Else
                GoTo FunctionExit
            End If

            loIncome.TypeOfIncome = M_Enums.IncomeType.Paycheck

        Else
            If moIncomeEditor.HourlyAmountOK(txtNetHourlyRate,
                                 lcIncomeAmount) Then

            Else
                GoTo FunctionExit
            End If

            ' Check boxes and NumericUpDowns in grpWorkSchedule are each sorted by TabIndex, so
            ' the i-th check box pairs with the i-th hours box; the two counts must match for the
            ' indexing below.
            Dim loChks = From chkBox In Me.grpWorkSchedule.Controls.OfType(Of CheckBox)() Order By chkBox.TabIndex

            Dim loNuds = From nudBox In Me.grpWorkSchedule.Controls.OfType(Of NumericUpDown)() Order By nudBox.TabIndex

            Dim lnHoursForTheWeek(0 To (loNuds.Count - 1)) As Decimal
            ' Each unchecked day gets 0 hours whatever its box holds. For example, Monday checked
            ' with 8 and Tuesday unchecked with 8 give 8 and 0.
            For lnDayNumber As Integer = 0 To (loChks.Count - 1)
                If loChks(lnDayNumber).Checked Then
                    lnHoursForTheWeek(lnDayNumber) = loNuds(lnDayNumber).Value
                Else
                    lnHoursForTheWeek(lnDayNumber) = 0
                End If
            Next
            loIncome.HoursPerDay = lnHoursForTheWeek
            loIncome.TypeOfIncome = M_Enums.IncomeType.Hourly
        End If
        loIncome.NormalAmount = lcIncomeAmount

        lcString = New C_ComboboxMethods

        ' Reads the integer tag of the selected item, not its index, and casts it to PayPeriod.
        Dim lePayPeriod As PayPeriod = CType(lcString.ComboboxItemTagAsInteger(cmbPayPeriods),
                                             PayPeriod)

        Select Case lePayPeriod

            Case PayPeriod.Days
                Dim lcDaily As New C_Build_Daily_Pattern(rdoDailyEveryNDays,
                                                          nudDailyEveryNDays.Value,
                                                          grpDailyPayPeriods)
                If lcDaily.AnError Then
                    Dim lerror As New C_DisplayError(lcDaily.ErrorMsg,
                                                     "Error",
                                                     False)
                    grpPayPeriods.Focus()
                    GoTo FunctionExit
                End If
                loIncome.DailyPattern = lcDaily.DailyPattern
                lcDaily = Nothing

            Case PayPeriod.Weeks
                Dim lcWeekly As New C_Build_Weekly_Pattern(nudWeeklyEveryNWeeks.Value,
                                                           grpWeeklyPayPeriods)
                ' The weekly builder exposes no error flag here, so its pattern is stored without
                ' a check.
                loIncome.WeeklyPattern = lcWeekly.WeeklyPattern
                lcWeekly = Nothing

            Case PayPeriod.DaysInMonth,
                 PayPeriod.WorkdayInMonth,
                 PayPeriod.WeekdayInMonth

                Dim lbAbsoluteDayOfMonth As Boolean = False
                Dim lbWorkdayAdjustment As Boolean = False
                ' Only WeekdayInMonth builds a relative pattern (week of month plus day of week).
                ' DaysInMonth passes absolute = True and WorkdayInMonth passes the workday
                ' adjustment flag instead.
                If lePayPeriod = PayPeriod.WeekdayInMonth Then 'index 4 = absolute weekday dom
                Else
                    ' DaysInMonth gives absolute True and workday False, and WorkdayInMonth gives
                    ' workday True and absolute False. WeekdayInMonth skips this branch and leaves
                    ' both flags False.
                    lbWorkdayAdjustment = (lePayPeriod = PayPeriod.WorkdayInMonth)
                    lbAbsoluteDayOfMonth = Not lbWorkdayAdjustment
                End If


                Dim lcMonthly As New C_Build_Monthly_Pattern(lbAbsoluteDayOfMonth,
                                                       grpMonthlyDaysPayPeriods,
                                                       lbWorkdayAdjustment,
                                                       cmbMonthlyWorkdayInMonth,
                                                       cmbMonthlyWeekInTheMonth,
                                                       cmbMonthlyDayOfWeek,
                                                       rdoMonthlyEveryMMonths.Checked,
                                                       nudMonthlyEveryMMonths.Value,
                                                       grpMonthlyPayPeriodsEnd)
                If lcMonthly.AnError Then
                    Dim lerror As New C_DisplayError(lcMonthly.ErrorMsg,
                                                     "Error",
                                                     False)
                    grpPayPeriods.Focus()
                    GoTo FunctionExit
                End If
                loIncome.MonthlyPattern = lcMonthly.MonthlyPattern
                lcMonthly = Nothing

            Case PayPeriod.Years

                Dim lcYearly As New C_Build_Yearly_Pattern(rdoYearlyDayInTheMonth,
                                                           rdoYearlyWorkdayInTheMonth,
                                                           cmbYearlyDayInMonth,
                                                           cmbYearlyWorkdayInMonth,
                                                           cmbYearlyWeekInTheMonth,
                                                           cmbYearlyDayOfWeek,
                                                           cmbYearlyMonth,
                                                           nudYearlyEveryYYears)
                ' The yearly pattern is stored without an error check, as in the weekly case.
                loIncome.YearlyPattern = lcYearly.YearlyPattern
                lcYearly = Nothing


        End Select

        ' Paying on the last day of the period stores a delay of 0.
        If rdoLastDayOfPayPeriod.Checked Then
            loIncome.PaycheckDelay = 0
        ElseIf rdoPaydaysAreDelayed.Checked AndAlso nudPaycheckDelay.Value <> 0 Then
            ' When rdoBusiness is checked the delay is stored as a negative number, so 3 becomes
            ' -3. A delay of 0 with delays selected changes nothing, so a new income keeps its
            ' initial value and an edited one keeps its stored delay.
            If rdoBusiness.Checked = True Then
                loIncome.PaycheckDelay = nudPaycheckDelay.Value * -1
            Else
                loIncome.PaycheckDelay = nudPaycheckDelay.Value
            End If
        End If

        ' An edited income starts from the lists the user left checked, not the stored ones.
        loIncome.Holidays = New List(Of String)
        ' Unpaid holidays are cleared for every income but filled only for hourly pay, so a
        ' salaried income always saves an empty list.
        loIncome.UnpaidHolidays = New List(Of String)
        For Each holiday As C_Holiday In Me.clbHolidays.CheckedItems()
            loIncome.AddHoliday(holiday.Key)
        Next

        If rdoHourly.Checked Then
            For Each holiday As C_Holiday In Me.clbUnpaidHolidays.CheckedItems()
                loIncome.AddUnpaidHoliday(holiday.Key)
            Next
        End If

        ' Casts the combobox's SelectedIndex straight to OnWeekendAction, so the item order has to
        ' match the enum's values.
        loIncome.OnWeekend = CType(cmbOccursOnWeekend.SelectedIndex,
                                   M_Enums.OnWeekendAction)

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                ' The new income's key is kept in mtNewIncomeKey after Add.
                loIncomes.Add(loIncome)
                mtNewIncomeKey = loIncome.Key
            Case M_Enums.EventMode.EditEvent
                loIncomes.Item(lnIncomeIndex) = loIncome
                ' Warns only when the edit changed the normal amount and the income already holds
                ' amount changes; the save still goes ahead.
                If loIncome.NormalAmount <> mcOriginalNormalAmt Then
                    If loIncome.AmountChangeCount > 0 Then
                        MessageBox.Show("There are amount changes for this income that may prevent the new net receipt amount from being used",
                                        "Edit Income",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Exclamation)
                    End If
                End If
        End Select

        loIncomes.Save()
        loIncome = Nothing
        loIncomes = Nothing
        lbOK = True

' Both labels fall through to the same Return, so each GoTo gives lbOK as it stood when the jump
' was made.
FunctionExit:
        ' if savedOK = TRUE, then Me.DialogResult be set to DialogResult.Ok when the txn window is closed in the calling method
EarlyExit:
        Return lbOK

    End Function

    ''' <summary>
    ''' Hides every paycheck, pay period and payday group, then shows the set that fits salary or
    ''' hourly pay. If neither option is checked, everything stays hidden.
    ''' </summary>
    Private Sub SelectPaycheck()
        ' called by rdoPayChecks_Click
        ' HidePaycheckGroups
        HidePaycheckGroups()

        HidePayPeriodGroups()

        ' show the Paycheck groups depending on the Paycheck Source Selected

        HidePaydayGroups()
        ' show/hide the PaydayHoliday and OnWeekend Paydays and UnpaidHolidays groups

        If rdoSalary.Checked Then 'earned through a job
            grpIncomeLifespan.Visible = True
            grpNormalCheckAmount.Visible = True
            grpPayPeriods.Visible = True
            ' Salary defaults to the monthly days pattern. SelectPayPeriod is then called directly
            ' so the groups are stacked for that choice.
            cmbPayPeriods.SelectedIndex = 2 ' index 2 = monthly days
            SelectPayPeriod()
            grpPaydays.Visible = True
            grpPaydayHolidays.Visible = True
            grpPaydaysOnWeekends.Visible = True

        ElseIf rdoHourly.Checked Then 'earned by i/c work schedule
            grpIncomeLifespan.Visible = True

            grpNetHourlyPay.Visible = True
            grpWorkSchedule.Visible = True
            ' Places the unpaid holidays group 5 pixels below the work schedule, which is the only
            ' place it is used.
            grpUnpaidHolidays.Top = grpWorkSchedule.Top + grpWorkSchedule.Height + 5
            grpUnpaidHolidays.Visible = True
            grpPayPeriods.Visible = True
            ' Hourly pay defaults to the weekly pattern.
            cmbPayPeriods.SelectedIndex = 1 ' index 1 = weekly days
            SelectPayPeriod()
            grpPaydays.Visible = True
            grpPaydayHolidays.Visible = True
            grpPaydaysOnWeekends.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Shows the pattern group for the selected pay period and moves grpPayPeriodStart 5 pixels
    ''' below it. For example, a weekly group with Top 40 and Height 60 puts the start group at 105.
    ''' </summary>
    Private Sub SelectPayPeriod()
        ' called by sub PayPeriods_SelectedIndexChanged
        ' called by SelectPaycheck (above)

        HidePayPeriodGroups()
        grpPayPeriods.Visible = True

        ' If no item is selected (SelectedIndex -1), no case matches, so only the start and
        ' lifespan groups are shown, at their previous positions.
        Select Case cmbPayPeriods.SelectedIndex
            Case 0 '"daily", "days"
                grpDailyPayPeriods.Visible = True
                grpPayPeriodStart.Top = grpDailyPayPeriods.Top + grpDailyPayPeriods.Height + 5
            Case 1 '"weekly", "weeks"
                grpWeeklyPayPeriods.Visible = True
                grpPayPeriodStart.Top = grpWeeklyPayPeriods.Top + grpWeeklyPayPeriods.Height + 5
            Case 2 '"monthly", "months" ' days or weekdays in a month
                grpMonthlyDaysPayPeriods.Visible = True
                ' Each of the three monthly layouts inserts grpMonthlyPayPeriodsEnd under its own
                ' pattern group, and the start group goes under that.
                grpMonthlyPayPeriodsEnd.Top = grpMonthlyDaysPayPeriods.Top + grpMonthlyDaysPayPeriods.Height + 5
                grpMonthlyPayPeriodsEnd.Visible = True
                grpPayPeriodStart.Top = grpMonthlyPayPeriodsEnd.Top + grpMonthlyPayPeriodsEnd.Height + 5

            Case 3 '"monthly", "months" ' days or weekdays in a month
                grpMonthlyWorkdayPayPeriods.Visible = True
                grpMonthlyPayPeriodsEnd.Top = grpMonthlyWorkdayPayPeriods.Top + grpMonthlyWorkdayPayPeriods.Height + 5
                grpMonthlyPayPeriodsEnd.Visible = True
                grpPayPeriodStart.Top = grpMonthlyPayPeriodsEnd.Top + grpMonthlyPayPeriodsEnd.Height + 5

            Case 4 '"monthly", "months" ' days or weekdays in a month
                grpMonthlyWeekdayPayPeriods.Visible = True
                grpMonthlyPayPeriodsEnd.Top = grpMonthlyWeekdayPayPeriods.Top + grpMonthlyWeekdayPayPeriods.Height + 5
                grpMonthlyPayPeriodsEnd.Visible = True
                grpPayPeriodStart.Top = grpMonthlyPayPeriodsEnd.Top + grpMonthlyPayPeriodsEnd.Height + 5

            Case 5 '"annually", "annual"
                ' The yearly layout has a single group, so the start group goes directly under it.
                grpYearlyPayPeriodsEnd.Visible = True
                grpPayPeriodStart.Top = grpYearlyPayPeriodsEnd.Top + grpYearlyPayPeriodsEnd.Height + 5

        End Select
        grpPayPeriodStart.Visible = True
        grpIncomeLifespan.Visible = True
    End Sub

#End Region

End Class
