' Moves a bill record between the bill editor's controls and the bill collection stored at
' gtApp_Bills_Path. DisplayBill reads the bill whose key is mtBillKey and sets every control from
' it. SavedOK checks the inputs, builds or updates a C_Bill from the controls, and writes the
' whole collection back. ReinitializeAllControls returns the form to a blank new-bill state.
' DisplayBill and SavedOK share state that ties a load to the later save: mtBillKey, meMode and
' mcOriginalNormalAmt, the last being compared on save to warn about a changed normal amount. Both
' methods also use the same control orderings: due-date check boxes, month check boxes and pattern
' text boxes are always sorted by TabIndex, so array position N on load and on save refers to the
' same control.
Partial Public Class F_Bill
    Inherits System.Windows.Forms.Form

#Region "Private Methods"

    ''' <summary>
    ''' Fills the form from the stored bill whose key is mtBillKey, so mtBillKey must be set before
    ''' this is called. Each pattern value is turned back into the combo index or check box position
    ''' that SavedOK reads, using the same zero-means-last rule that the builders apply on save.
    ''' </summary>
    Private Sub DisplayBill()
        ' A new collection is built from the bills path on every call, so the form shows what is
        ' currently stored.
        Dim mBills As New C_Bills(gtApp_Bills_Path)
        Dim mBill As C_Bill = mBills.ItemByKey(mtBillKey)

        ' Kept in form fields because the controls filled below do not hold the bill's ledger
        ' link.
        mtLinkLedgerKey = mBill.LinkLedgerKey
        moLinkLedgerType = mBill.LinkLedgerType

        ' make sure this bill is patterned
        If mBill.HasMonthlyPatternPayments Then
            ' This changes only the local copy, which is never saved here. It makes the when-due
            ' Select below pick the pattern radio whenever pattern amounts exist, whatever style
            ' was stored.
            mBill.PaymentStyle = M_Enums.BillPaymentStyle.Patterned
        End If

        ' name
        txtName.Text = mBill.Name

        ' outgo category
        With New C_ComboboxMethods
            ' The category combo is matched on each item's Tag against the bill's category key,
            ' not by position.
            .SelectComboboxItemByTag(cmbCategories, mBill.OutgoCategoryKey)
        End With

        ' normal amount
        With New C_StringMethods
            txtNormalAmount.Text = .MoneyFormat(mBill.NormalAmount, True, 2, False)
        End With
        ' Stored so that SavedOK can tell whether the user changed the normal amount while
        ' editing.
        mcOriginalNormalAmt = mBill.NormalAmount

        ' how paid
        cmbHowPaid.SelectedIndex = mBill.HowPaidIndex

        ' credit cards
        If mBill.CreditCardKey.Length > 0 Then
            ' Only a bill with a non-empty card key selects a card, so the card combo keeps its
            ' earlier selection for other bills.
            With New C_ComboboxMethods
                .SelectComboboxItemByTag(cmbCreditCards, mBill.CreditCardKey)
            End With
        End If

        ' Payment pattern controls
        Select Case mBill.TypeOfPattern
            Case M_Enums.PatternType.Monthly
                Dim mPattern As C_MonthlyPattern = mBill.MonthlyPattern
                Dim iCtr As Integer

                Select Case mPattern.TypeOfPattern
                    Case M_Enums.TypeOfMonthlyPattern.NthDay
                        rdoMonthlyDays.Checked = True
                        ' The due-day check boxes are sorted by TabIndex so that position N is day
                        ' N+1. The same ordering is used when the pattern is built on save.
                        Dim orderedDueDateCBoxes As IOrderedEnumerable(Of CheckBox) =
                           grpMonthlyDaysPayments.Controls.OfType(Of CheckBox).OrderBy(Function(cBox As CheckBox) cBox.TabIndex)

                        ' Return "black" to all due date checkboxes
                        For Each cBox As CheckBox In orderedDueDateCBoxes
                            ' Clears the highlight left by a previously shown bill before the due
                            ' days of this bill are marked.
                            cBox.ForeColor = Color.Black
                        Next

                        ' click the check boxes of the due dates
                        For iCtr = 0 To mPattern.NthValue.GetUpperBound(0)
                            ' Each NthValue entry is one due day. For example, a value of 15
                            ' checks ElementAt(14), the fifteenth box, and a value of 0 checks the
                            ' last box.
                            Select Case mPattern.NthValue(iCtr)
                                Case 0
                                    ' end of month
                                    orderedDueDateCBoxes.ElementAt(orderedDueDateCBoxes.Count - 1).Checked = True
                                    orderedDueDateCBoxes.ElementAt(orderedDueDateCBoxes.Count - 1).ForeColor = grChecked
                                Case Else
                                    ' day of month
                                    orderedDueDateCBoxes.ElementAt(mPattern.NthValue(iCtr) - 1).Checked = True
                                    orderedDueDateCBoxes.ElementAt(mPattern.NthValue(iCtr) - 1).ForeColor = grChecked
                            End Select
                        Next

                    Case M_Enums.TypeOfMonthlyPattern.NthWorkday
                        rdoMonthlyWorkday.Checked = True
                        ' Only the first NthValue is used for workday and ordinal patterns. Zero
                        ' selects the last combo entry and N selects index N-1, so a value of 2
                        ' selects the second entry.
                        Select Case mPattern.NthValue(0)
                            Case 0
                                ' last workday
                                cmbMonthlyWorkdayInMonth.SelectedIndex = cmbMonthlyWorkdayInMonth.Items.Count - 1
                            Case Else
                                ' workday of month
                                cmbMonthlyWorkdayInMonth.SelectedIndex = mPattern.NthValue(0) - 1
                        End Select

                    Case M_Enums.TypeOfMonthlyPattern.Ordinal
                        rdoMonthlyWeekday.Checked = True
                        Select Case mPattern.NthValue(0)
                            Case 0
                                ' last week in month
                                cmbMonthlyWeekInTheMonth.SelectedIndex = cmbMonthlyWeekInTheMonth.Items.Count - 1
                            Case Else
                                ' week of the month
                                cmbMonthlyWeekInTheMonth.SelectedIndex = mPattern.NthValue(0) - 1
                        End Select
                        ' The combo index is the enum's integer value minus 3, so an
                        ' OrdinalSelectionPattern whose value is 3 selects the first day-of-week
                        ' entry.
                        cmbMonthlyDayOfWeek.SelectedIndex = CType(mPattern.OrdinalSelectionPattern, Integer) - 3

                End Select

                Select Case mPattern.MonthlyProgressionPattern
                    Case M_Enums.MonthlyProgression.EveryNMonths
                        rdoMonthlyEveryMMonths.Checked = True
                        ' The numeric control takes a Decimal, so the month interval is converted
                        ' with CDec.
                        nudMonthlyEveryMMonths.Value = CDec(mPattern.EveryMMonths)

                    Case M_Enums.MonthlyProgression.InOneOrMoreMonths
                        rdoPayPeriodsInSpecificMonths.Checked = True
                        Dim orderedMonthCBoxes As IOrderedEnumerable(Of CheckBox) =
                           grpMonthlyPayments.Controls.OfType(Of CheckBox).OrderBy(Function(cBox As CheckBox) cBox.TabIndex)

                        For iCtr = 0 To mPattern.Months.GetUpperBound(0)
                            orderedMonthCBoxes.ElementAtOrDefault(iCtr).Checked = mPattern.Months(iCtr)
                        Next

                End Select

            Case M_Enums.PatternType.Yearly
                rdoDueYearly.Checked = True
                Dim mPattern As C_YearlyPattern = mBill.YearlyPattern
                ' SelectedMonth is 1-based and the combo is 0-based, so month 1 selects index 0.
                cmbYearlyMonth.SelectedIndex = mPattern.SelectedMonth - 1
                nudYearlyEveryYYears.Value = CDec(mPattern.EveryYYears)

                Select Case mPattern.TypeOfPattern
                    Case M_Enums.TypeOfYearlyPattern.NthDay
                        rdoYearlyDayInTheMonth.Checked = True
                        ' The yearly NthValue is a single value, not an array. Zero again means
                        ' the last entry and N means index N-1.
                        Select Case mPattern.NthValue
                            Case 0
                                ' last day of  month
                                cmbYearlyDayInMonth.SelectedIndex = cmbYearlyDayInMonth.Items.Count - 1
                            Case Else
                                ' day of the month
                                cmbYearlyDayInMonth.SelectedIndex = mPattern.NthValue - 1
                        End Select

                    Case M_Enums.TypeOfYearlyPattern.NthWorkday
                        rdoYearlyWorkdayInTheMonth.Checked = True
                        Select Case mPattern.NthValue
                            Case 0
                                ' last workday
                                cmbYearlyWorkdayInMonth.SelectedIndex = cmbYearlyWorkdayInMonth.Items.Count - 1
                            Case Else
                                ' workday of the month
                                cmbYearlyWorkdayInMonth.SelectedIndex = mPattern.NthValue - 1
                        End Select

                    Case M_Enums.TypeOfYearlyPattern.Ordinal
                        rdoYearlyWeekdayInTheMonth.Checked = True
                        Select Case mPattern.NthValue
                            Case 0
                                ' last week
                                cmbYearlyWeekInTheMonth.SelectedIndex = cmbYearlyWeekInTheMonth.Items.Count - 1
                            Case Else
                                ' week of the month
                                cmbYearlyWeekInTheMonth.SelectedIndex = mPattern.NthValue - 1
                        End Select
                        ' The same minus-3 mapping as in the monthly ordinal case turns the stored
                        ' enum into a combo index.
                        cmbYearlyDayOfWeek.SelectedIndex = CType(mPattern.OrdinalSelectionPattern, Integer) - 3

                End Select

            ' No daily or weekly controls are set in this Select, so those groups keep whatever
            ' values they already hold.
            Case M_Enums.PatternType.Daily, M_Enums.PatternType.Weekly
                ' Daily and weekly bills go on to load payment style, due date, pattern amounts,
                ' lifespan, holidays, weekend handling, active and show-always below.
        End Select

        ' when due
        Select Case mBill.PaymentStyle
            Case M_Enums.BillPaymentStyle.VariesSlightly
                rdoAmountVariesSlightly.Checked = True
            Case M_Enums.BillPaymentStyle.Patterned
                rdoMonthlyPattern.Checked = True
            Case Else
                rdoSameAmount.Checked = True
        End Select

        ' ---------------------- start and lifespan ----------------------
        ' payment start date
        SelectDueDate()

        ' Pattern amounts are written only when the bill is flagged as having them, so otherwise
        ' the text boxes keep their current contents.
        If mBill.HasMonthlyPatternPayments Then
            ' due date buckets
            Dim orderedTextBoxes As IOrderedEnumerable(Of TextBox) =
               grpPatternPayments.Controls.OfType(Of TextBox).OrderBy(Function(tBox As TextBox) tBox.TabIndex)

            ' set the monthly payment texts
            Dim iCtr As Integer = -1
            With New C_StringMethods
                ' The amounts are formatted the same way as the normal amount. Amounts below zero
                ' are skipped, which leaves that box as it was.
                For Each monthlyAmt As Decimal In mBill.MonthlyPatternPayments
                    iCtr += 1
                    Select Case monthlyAmt
                        ' Amounts of zero or more are shown. The -1 written for blank boxes
                        ' leaves the box untouched.
                        Case Is >= 0
                            orderedTextBoxes.ElementAtOrDefault(iCtr).Text = .MoneyFormat(monthlyAmt, True, 2, False)
                    End Select
                Next
            End With
        End If

        ' lifespan group
        Dim lifespan As C_Lifespan = mBill.LifeSpan
        dtpStartDate.Value = lifespan.StartDate
        Select Case lifespan.LifespanEnd
            Case M_Enums.LifespanEnding.NoEndDate
                rdoNoEndDate.Checked = True
            Case M_Enums.LifespanEnding.OccursNTimes
                rdoOccursNTimes.Checked = True
                nudOccursNTimes.Value = CDec(lifespan.OccursTimes)
            Case M_Enums.LifespanEnding.StopDate
                rdoStopDate.Checked = True
                dtpStopDate.Value = lifespan.StopDate
        End Select
        ' Only the local reference is cleared here; nothing else reads it afterwards.
        lifespan = Nothing

        '  holidays
        ChangeCheckState(clbHolidays, CheckState.Unchecked)
        ' Each saved holiday key is matched against the Key of the C_Holiday items in the list. A
        ' key with no matching item is ignored.
        For Each sHoliday As String In mBill.Holidays
            For iCtr As Integer = 0 To clbHolidays.Items.Count - 1
                If CType(clbHolidays.Items.Item(iCtr), C_Holiday).Key = sHoliday Then
                    ' we found the holiday
                    clbHolidays.SetItemCheckState(iCtr, CheckState.Checked)
                    ' Leaves only the inner search once a match is found; the outer loop goes on
                    ' to the next saved key.
                    Exit For
                End If
            Next
        Next

        ' occurs on weekend
        cmbOccursOnWeekend.SelectedIndex = CInt(mBill.OnWeekend)

        ' active checkbox
        chkActive.Checked = mBill.Active

        ' always show
        chkShowAlways.Checked = mBill.ShowWhenNoPaymentsScheduled


    End Sub

    ''' <summary>
    ''' Opens the holiday editor as a modal dialog and reloads the holiday list only when the editor
    ''' reports changes, so checks the user has set on an unchanged list are kept. Reloading
    ''' rebuilds clbHolidays from the pattern-tab populator, and focus then goes to the list passed
    ''' in.
    ''' </summary>
    Private Sub EditHolidays(ByRef Holidays As CheckedListBox)
        Dim frmEditor As New F_Holidays
        frmEditor.ShowDialog()

        ' reload the clb if any changes were made
        If frmEditor.ChangesMade Then
            With New C_Populate_Pattern_Tabs
                .PopulateHolidays(clbHolidays)
            End With
        End If

        Holidays.Focus()
    End Sub

    ''' <summary>
    ''' Hides every due-date group, including the lead-time group, so a caller can then show only
    ''' the groups for the chosen pattern.
    ''' </summary>
    Private Sub HideDueDateGroups()
        grpDailyDueDates.Visible = False
        grpWeeklyDueDates.Visible = False
        grpMonthlyDaysPayments.Visible = False
        grpMonthlyWorkdayPayments.Visible = False
        grpMonthlyWeekdayPayments.Visible = False
        grpYearlyPayments.Visible = False
        grpMonthlyPayments.Visible = False
        grpLeadTime.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the three payment-amount groups so a caller can show only the one that fits the chosen
    ''' amount style.
    ''' </summary>
    Private Sub HidePaymentAmountGroups()
        grpPayments.Visible = False
        grpNormalPaymentAmount.Visible = False
        grpPatternPayments.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the start, lifespan, holiday and weekend groups that describe when a scheduled bill
    ''' applies.
    ''' </summary>
    Private Sub HideWhenDueGroups()
        grpPaymentStart.Visible = False
        grpPaymentLifespan.Visible = False
        grpPaymentHolidays.Visible = False
        grpPaymentsOnWeekends.Visible = False
    End Sub

    ''' <summary>
    ''' Resets every editor control to the defaults for a new bill, ending with focus on the name
    ''' box.
    ''' </summary>
    Private Sub ReinitializeAllControls()
        ' billls name and category
        txtName.Text = String.Empty
        ' Index 0 requires the category combo to have at least one item when this runs.
        cmbCategories.SelectedIndex = 0

        ' how bill paid
        cmbHowPaid.SelectedIndex = M_Enums.HowPaid.Online
        ClearCreditCard()

        ' pattern checkbox
        chkSelect.Enabled = False

        ' due dates

        ' daily tab
        mbLoadingForm = True
        rdoMonthlyDays.Checked = True
        rdoSameAmount.Checked = True
        ' A zero original amount means a bill saved after this reset is compared against 0 if it
        ' is ever saved in edit mode.
        mcOriginalNormalAmt = 0
        mbLoadingForm = False

        ' daily
        rdoDailyEveryNDays.Checked = True
        nudDailyEveryNDays.Value = 1
        chkDailySunday.Checked = False
        chkDailyMonday.Checked = False
        chkDailyTuesday.Checked = False
        chkDailyWednesday.Checked = False
        chkDailyThursday.Checked = False
        chkDailyFriday.Checked = False
        chkDailySaturday.Checked = False

        ' weekly
        nudWeeklyEveryNWeeks.Value = 1
        rdoWeeklySunday.Checked = True

        ' monthly 
        Dim orderedMonthlyDueDatesCB As IOrderedEnumerable(Of CheckBox) =
           grpMonthlyDaysPayments.Controls.OfType(Of CheckBox).OrderBy(Function(cBox As CheckBox) cBox.TabIndex)

        ' Unchecks each due-day box and removes the highlight that DisplayBill may have applied.
        For Each cc As CheckBox In orderedMonthlyDueDatesCB
            cc.Checked = False
            cc.ForeColor = Color.Black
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

        ' The lead time starts at zero, matching the value SavedOK writes for bills that use
        ' neither a monthly nor a yearly pattern.
        nudPaymentLeadTime.Value = 0
        cmbMonthlyWorkdayInMonth.SelectedIndex = 0
        rdoMonthlyEveryMMonths.Checked = True
        nudMonthlyEveryMMonths.Value = 1
        cmbMonthlyWeekInTheMonth.SelectedIndex = 0
        cmbMonthlyDayOfWeek.SelectedIndex = 0

        ' yearly
        cmbYearlyMonth.SelectedIndex = 0
        nudYearlyEveryYYears.Value = 1
        rdoYearlyDayInTheMonth.Checked = True
        cmbYearlyDayInMonth.SelectedIndex = 0
        cmbYearlyWorkdayInMonth.SelectedIndex = 0
        cmbYearlyWeekInTheMonth.SelectedIndex = 0
        cmbYearlyDayOfWeek.SelectedIndex = 0

        ' payments group
        txtNormalAmount.Text = String.Empty
        ' The pattern text boxes are ordered by TabIndex, as in DisplayBill and SavedOK, and each
        ' one is blanked. On save a blank box becomes -1.
        Dim orderedPatternTextBoxes As IOrderedEnumerable(Of TextBox) =
               grpPatternPayments.Controls.OfType(Of TextBox).OrderBy(Function(tBox As TextBox) tBox.TabIndex)
        For iCtr As Integer = 0 To orderedPatternTextBoxes.Count - 1
            orderedPatternTextBoxes.ElementAt(iCtr).Text = String.Empty
        Next

        ' lifespan group
        rdoNoEndDate.Checked = True
        nudOccursNTimes.Value = 1
        ' Both dates start at the current date and time.
        dtpStartDate.Value = Now
        dtpStopDate.Value = Now

        ' holidays
        ChangeCheckState(clbHolidays, CheckState.Unchecked)

        ' occurs on
        cmbOccursOnWeekend.SelectedIndex = M_Enums.OnWeekendAction.WorkdayAfter

        ' active checkbox
        chkActive.Checked = True

        ' shoud it always be shown?
        chkShowAlways.Checked = False

        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order and saves the bill, returning True only after the
    ''' collection has been written. Each failed check shows an error, moves focus to the bad input
    ''' and leaves through Exit Function. The implicit return value was never set on those paths, so
    ''' they return False.
    ''' </summary>
    Private Function SavedOK() As Boolean
        ' The result stays False unless one of the two save branches below sets it.
        Dim bSaved As Boolean = False
        Dim mBillEditor As New C_Bill_Editor

        ' Name cannot be empty or all blanks
        txtName.Text = txtName.Text.Trim
        If txtName.TextLength <= 0 Then
            ' error
            With New C_DisplayError("A Name is required", "Error", False)
            End With

            txtName.Focus()
            Exit Function
        End If

        ' This runs before the how-paid check, so even an unscheduled bill needs a category.
        If cmbCategories.SelectedIndex < 0 Then
            With New C_DisplayError("An outgo category is required", "Error", False)
            End With
            cmbCategories.Focus()
            Exit Function
        End If

        ' how paid check
        Dim eHowPaid As M_Enums.HowPaid
        ' HowPaidOK validates the payment method against the card combo and returns the chosen
        ' method through eHowPaid, which both save branches use.
        If mBillEditor.HowPaidOK(cmbHowPaid, cmbCreditCards, eHowPaid) Then

            ' see if this is an unscheduled or variable bill
            If rdoDueUnscheduled.Checked OrElse
                     rdoUnpredictableAmount.Checked Then

                ' this is a unscheduled or unpredictable amount bill
                bSaved = AddUnscheduledBill(eHowPaid)

            Else
                ' this is a scheduled bill
                ' verify the outgo category has been selected
                If mBillEditor.OutgoCategoryOK(cmbCategories) Then

                    ' normal amount ot ok
                    Dim mcNormalAmt As Decimal = 0
                    ' NormalAmountOK parses the amount text into mcNormalAmt, and a failure stops
                    ' the save here.
                    If mBillEditor.NormalAmountOK(txtNormalAmount, mcNormalAmt) Then


                        Dim oComboboxMthds As New C_ComboboxMethods
                        Dim oBillsColl As New C_Bills(gtApp_Bills_Path)
                        Dim oBill As C_Bill = Nothing
                        ' A new bill starts from a fresh C_Bill. An edit starts from the stored
                        ' bill with key mtBillKey, so fields this method does not set keep their
                        ' stored values.
                        Select Case meMode
                            Case M_Enums.EventMode.NewEvent
                                oBill = New C_Bill

                            Case M_Enums.EventMode.EditEvent
                                oBill = oBillsColl.ItemByKey(mtBillKey)
                        End Select

                        ' ----------------- Save fields that do not depend on the pattern -----------------
                        ' common properties

                        oBill.Name = txtName.Text
                        oBill.OutgoCategoryKey = oComboboxMthds.ComboboxItemTagAsString(cmbCategories)
                        oBill.NormalAmount = mcNormalAmt
                        oBill.HowIsPaid = eHowPaid
                        Select Case eHowPaid
                            Case M_Enums.HowPaid.CreditCard
                                ' A plain credit-card payment may have no card selected, and then
                                ' the card key is stored as empty.
                                If cmbCreditCards.SelectedIndex > -1 Then
                                    ' there is a credit card selected
                                    oBill.CreditCardKey = oComboboxMthds.ComboboxItemTagAsString(cmbCreditCards)
                                Else
                                    ' no credit card is selected
                                    oBill.CreditCardKey = String.Empty
                                End If

                            ' Automatic card payment reads the card tag without checking the
                            ' selection, relying on HowPaidOK having accepted the combo.
                            Case M_Enums.HowPaid.AutomaticCreditCard
                                oBill.CreditCardKey = oComboboxMthds.ComboboxItemTagAsString(cmbCreditCards)

                            Case Else
                                ' Every other payment method clears any card key left from an
                                ' earlier setting.
                                oBill.CreditCardKey = String.Empty

                        End Select

                        ' The style follows the three radios in order, and pattern is used when
                        ' neither of the first two is checked.
                        If rdoSameAmount.Checked Then
                            oBill.PaymentStyle = M_Enums.BillPaymentStyle.SameAmount
                        ElseIf rdoAmountVariesSlightly.Checked Then
                            oBill.PaymentStyle = M_Enums.BillPaymentStyle.VariesSlightly
                        Else
                            oBill.PaymentStyle = M_Enums.BillPaymentStyle.Patterned
                        End If

                        ' Reset to zero first, so only monthly and yearly patterns below carry a
                        ' lead time.
                        oBill.PaymentLeadTime = 0

                        ' ----------------- Save fields that depend on the pattern -----------------
                        Dim mMthlyPtrnBuilder As C_Build_Monthly_Pattern
                        ' Any of the three monthly radios means a monthly pattern. The builder
                        ' reads the controls and either gives a pattern or reports AnError with a
                        ' message.
                        If rdoMonthlyDays.Checked OrElse
                                 rdoMonthlyWorkday.Checked OrElse
                                 rdoMonthlyWeekday.Checked Then
                            ' Monthly pattern

                            mMthlyPtrnBuilder = New C_Build_Monthly_Pattern(rdoMonthlyDays.Checked,
                                                                        grpMonthlyDaysPayments,
                                                                        rdoMonthlyWorkday.Checked,
                                                                        cmbMonthlyWorkdayInMonth,
                                                                        cmbMonthlyWeekInTheMonth,
                                                                        cmbMonthlyDayOfWeek,
                                                                        rdoMonthlyEveryMMonths.Checked,
                                                                        nudMonthlyEveryMMonths.Value,
                                                                        grpMonthlyPayments)

                            With mMthlyPtrnBuilder
                                ' A builder error ends the save before the collection is written,
                                ' since Save is called only at the end of this method.
                                If .AnError Then
                                    With New C_DisplayError(.ErrorMsg, "Error", False)
                                    End With
                                    grpPaymentIsDue.Focus()
                                    Exit Function
                                Else
                                    oBill.MonthlyPattern = .MonthlyPattern
                                End If
                            End With
                            mMthlyPtrnBuilder = Nothing
                            oBill.PaymentLeadTime = nudPaymentLeadTime.Value

                        ElseIf rdoDueYearly.Checked Then
                            ' Yearly pattern

                            Dim yearlyPatternBuilder As New C_Build_Yearly_Pattern(rdoYearlyDayInTheMonth,
                                                                              rdoYearlyWorkdayInTheMonth,
                                                                              cmbYearlyDayInMonth,
                                                                              cmbYearlyWorkdayInMonth,
                                                                              cmbYearlyWeekInTheMonth,
                                                                              cmbYearlyDayOfWeek,
                                                                              cmbYearlyMonth,
                                                                              nudYearlyEveryYYears)
                            oBill.YearlyPattern = yearlyPatternBuilder.YearlyPattern
                            yearlyPatternBuilder = Nothing
                            oBill.PaymentLeadTime = nudPaymentLeadTime.Value
                        End If

                        ' Monthly payment group
                        With New C_StringMethods
                            Dim mPayment As Decimal

                            ' Pattern amounts are rebuilt when the pattern style is chosen.
                            ' Otherwise they are cleared to -1 and HasMonthlyPatternPayments is
                            ' set to False, so DisplayBill keeps the chosen style on the next load.
                            If rdoMonthlyPattern.Checked Then
                                Dim orderedPatternBoxes As IOrderedEnumerable(Of TextBox) =
                                   grpPatternPayments.Controls.OfType(Of TextBox).OrderBy(Function(tBox As TextBox) tBox.TabIndex)

                                ' Twelve slots, indices 0 to 11, one for each pattern text box in
                                ' tab order.
                                Dim mtMonthlyPattern(11) As Decimal
                                Dim iCtr As Integer = -1
                                Dim bHasAmount As Boolean = False

                                For Each orderedPatternBox As TextBox In orderedPatternBoxes
                                    iCtr += 1
                                    ' A blank box is stored as -1, which DisplayBill skips. For
                                    ' example, if only the first box holds 100, the array is 100
                                    ' followed by eleven -1 values and the has-amounts flag
                                    ' becomes True.
                                    If orderedPatternBox.TextLength <= 0 Then
                                        mtMonthlyPattern(iCtr) = -1
                                    Else
                                        mPayment = .DecimalFromText(orderedPatternBox.Text)
                                        mtMonthlyPattern(iCtr) = mPayment
                                        bHasAmount = True
                                    End If
                                Next
                                ' The new values are copied into the bill's existing array rather
                                ' than replacing that array.
                                Array.Copy(mtMonthlyPattern, oBill.MonthlyPatternPayments, mtMonthlyPattern.Length)
                                ' If every box is blank the flag stays False, so DisplayBill will
                                ' not force the pattern style for this bill on the next load.
                                oBill.HasMonthlyPatternPayments = bHasAmount
                            Else
                                For iCtr As Integer = 0 To oBill.MonthlyPatternPayments.GetUpperBound(0)
                                    oBill.MonthlyPatternPayments(iCtr) = -1
                                Next
                                oBill.HasMonthlyPatternPayments = False
                            End If
                        End With

                        ' ---------------------- start and lifespan ----------------------
                        ' lifespan group
                        Dim eLifespanEnd As M_Enums.LifespanEnding
                        ' The lifespan end follows the first checked radio. If none is checked,
                        ' eLifespanEnd keeps its default enum value.
                        If rdoNoEndDate.Checked Then
                            eLifespanEnd = M_Enums.LifespanEnding.NoEndDate
                        ElseIf rdoOccursNTimes.Checked Then
                            eLifespanEnd = M_Enums.LifespanEnding.OccursNTimes
                        ElseIf rdoStopDate.Checked Then
                            eLifespanEnd = M_Enums.LifespanEnding.StopDate
                        End If
                        ' All the lifespan inputs are passed every time. C_Lifespan itself
                        ' validates them and reports AnError, and an error stops the save here.
                        Dim mLifespan As New C_Lifespan(eLifespanEnd,
                                                        dtpStartDate.Value,
                                                        CInt(nudOccursNTimes.Value),
                                                        dtpStopDate.Value)
                        If mLifespan.AnError Then
                            With New C_DisplayError(mLifespan.ErrorMsg, "Error", False)
                            End With
                            grpPaymentLifespan.Focus()
                            Exit Function
                        Else
                            oBill.LifeSpan = mLifespan
                            eLifespanEnd = Nothing
                            mLifespan = Nothing
                        End If

                        ' holidays
                        oBill.RemoveAllHolidays()
                        For Each oHoliday As C_Holiday In clbHolidays.CheckedItems
                            oBill.AddHoliday(oHoliday.Key)
                        Next

                        ' when occurs on a weekend
                        oBill.OnWeekend = CType(cmbOccursOnWeekend.SelectedIndex, M_Enums.OnWeekendAction)

                        ' active checkbox
                        oBill.Active = chkActive.Checked

                        'always show
                        oBill.ShowWhenNoPaymentsScheduled = chkShowAlways.Checked

                        ' reconcile form member vars
                        mbActive = chkActive.Checked

                        Select Case meMode
                            Case M_Enums.EventMode.NewEvent
                                ' A new bill is added, and its key and category are kept in form
                                ' fields so later code on this form can refer to the bill just
                                ' created.
                                oBillsColl.Add(oBill, True)

                                ' save information on the added bill
                                mtBillKey = oBill.Key
                                mtNewBillOutgoCategoryKey = oBill.OutgoCategoryKey
                            Case M_Enums.EventMode.EditEvent
                                ' The stored bill is replaced at the position of mtBillKey.
                                oBillsColl.Item(oBillsColl.IndexOf(mtBillKey)) = oBill

                                ' The amount is compared with the value captured in DisplayBill. A
                                ' change triggers a warning only when the bill already has
                                ' recorded amount changes. The warning does not stop the save.
                                If oBill.NormalAmount <> mcOriginalNormalAmt Then
                                    ' normal amount has changed
                                    If oBill.AmountChangeCount > 0 Then
                                        ' there are amount changes for this bill
                                        MessageBox.Show("There are amount changes for this bill that may prevent the new normal amount from being used", "Edit Bill", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                                End If

                        End Select

                        ' The whole collection is written once, after every check has passed and
                        ' the bill has been added or replaced.
                        oBillsColl.Save()
                        oBill = Nothing
                        oBillsColl = Nothing

                        ' Only this branch and the unscheduled branch above set a True result.
                        bSaved = True


                    End If
                End If
            End If

        End If
        Return bSaved
    End Function

#End Region

End Class
