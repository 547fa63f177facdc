Partial Public Class F_Bill
  Inherits System.Windows.Forms.Form

  ''' --------------------------------------------------------------------------------
  ''' <summary>
  ''' Based on which of the Due Date radio buttons is checked, make the correct
  ''' date logic groupboxes visible and invisible.
  ''' </summary>
  ''' 
  Private Sub SelectDueDate()


    'Initialize form
    HideDueDateGroups()              'Make all the due date groupboxes invisible
    HidePaymentAmountGroups()        'Make all the payment amount groupboxes invisible


    'Select the correct payment date groupboxes
    If rdoMonthlyDays.Checked Then
      grpMonthlyDaysPayments.Visible = True
      ' The three monthly date groups share one slot, so the monthly payments group is placed 5
      ' pixels below whichever one is shown. For example, Top 100 and Height 80 give Top 185.
      grpMonthlyPayments.Top = grpMonthlyDaysPayments.Top + grpMonthlyDaysPayments.Height + 5
      grpMonthlyPayments.Visible = True
      grpLeadTime.Visible = True
      ShowWhenDueGroups()
    ElseIf rdoMonthlyWorkday.Checked Then
      grpMonthlyWorkdayPayments.Visible = True
      grpMonthlyPayments.Top = grpMonthlyWorkdayPayments.Top + grpMonthlyWorkdayPayments.Height + 5
      grpMonthlyPayments.Visible = True
      grpLeadTime.Visible = True
      ShowWhenDueGroups()
    ElseIf rdoMonthlyWeekday.Checked Then
      grpMonthlyWeekdayPayments.Visible = True
      grpMonthlyPayments.Top = grpMonthlyWeekdayPayments.Top + grpMonthlyWeekdayPayments.Height + 5
      grpMonthlyPayments.Visible = True
      grpLeadTime.Visible = True
      ShowWhenDueGroups()
    ElseIf rdoDueYearly.Checked Then
      ' Yearly bills never show the monthly payments group, so its position is left alone here.
      grpYearlyPayments.Visible = True
      grpLeadTime.Visible = True
      ShowWhenDueGroups()
    Else
      ' With no due-date choice checked, the amount is forced to unpredictable.
      ' ShowPaymentAmountGroups then keeps the normal amount and pattern groups hidden.
      rdoUnpredictableAmount.Checked = True
      HideWhenDueGroups()
    End If

    'Select the correct amount groupboxes
    ShowPaymentAmountGroups()       'Make the correct groupboxes visible

  End Sub

  ''' --------------------------------------------------------------------------------
  ''' <summary>
  ''' Set the monthly pattern radio button to enable or disable, based whether the
  ''' same date of the month is chosen for the monthly payment.<br/>
  ''' If the pattern button is disabled and there is currently no payment
  ''' choice selected, then select the "Give me the normal payment amount" choice.
  ''' </summary>
  ''' 
  Private Sub SetMonthlyPatternOption()

    'Enable the pattern radio button if a monthly date is chosen
    If rdoMonthlyDays.Checked OrElse rdoMonthlyWorkday.Checked OrElse
       rdoMonthlyWeekday.Checked Then
      rdoMonthlyPattern.Enabled = True
    Else
      rdoMonthlyPattern.Enabled = False
      ' A disabled pattern button must not stay checked, so the choice moves to the same-amount
      ' option. Other amount choices are kept as they are.
      If rdoMonthlyPattern.Checked = True Then rdoSameAmount.Checked = True
    End If

  End Sub

  ''' --------------------------------------------------------------------------------
  ''' <summary>
  ''' Based on which of the Payment Amount radio buttons is checked, make the correct
  ''' payment amount groupboxes visible and invisible.
  ''' </summary>
  ''' 
  Private Sub ShowPaymentAmountGroups()

    'Initialize form
    HidePaymentAmountGroups()         'Make invisible the payment amount groupboxes

    'Select groups that are always visible once Payment Date group is selected
    grpPayments.Visible = True

    'Highest expected amount - convert the label words
    If rdoAmountVariesSlightly.Checked Then
      lblNormAmount.Text = "Highest expected amount"
    Else
      ' The label text is blanked for every choice except the slightly varying amount.
      lblNormAmount.Text = ""
    End If

    'Select the correct groups based on payment amount group selection
    Select Case True
      ' Select Case True takes the first true case, so unpredictable overrides the pattern choice
      ' and both amount detail groups stay hidden.
      Case rdoUnpredictableAmount.Checked
        grpNormalPaymentAmount.Visible = False
        grpPatternPayments.Visible = False
      Case Else
        grpNormalPaymentAmount.Visible = True
        Select Case True

          'Monthly pattern
          Case rdoMonthlyPattern.Checked
            grpPatternPayments.Visible = True

          Case Else
            grpPatternPayments.Visible = False

        End Select
    End Select

  End Sub

  ''' --------------------------------------------------------------------------------
  ''' <summary>
  ''' Show the When Due groups.
  ''' </summary>
  ''' 
  Private Sub ShowWhenDueGroups()
    ' The lead time group is not shown here. Each caller sets its visibility itself.
    grpPaymentStart.Visible = True
    grpPaymentLifespan.Visible = True
    grpPaymentHolidays.Visible = True
    grpPaymentsOnWeekends.Visible = True
  End Sub

End Class
