''' <summary>
''' Builds a month-by-month payoff schedule for one debt, in one of two modes chosen by tabMethod:
''' with a known payment it solves for the number of payments, and with a known number of payments
''' it solves for the payment. Every change to an input clears the schedule and runs DoCalculation,
''' which fills the read-only result boxes. The Calculate button runs CalculatePlan, which reads
''' those result boxes, so it relies on DoCalculation having already filled them. CalculatePlan
''' writes the rows and two totals rows into lvwSchedule and then enables print and export. PrintIt
''' reuses a cached heading until the name or the inputs change.
''' </summary>
Public Class F_DebtPayoffPlan

#Region "   Member Variables"

    Private Const strPAYOFF_PLAN_TITLE As String = "Debt Payoff Plan"

    ''' <summary>
    ''' Set while chkShowDates resizes the date column, so that the resulting ColumnWidthChanged
    ''' event does not overwrite the saved width with 0.
    ''' </summary>
    Private mbIgnoreChange As Boolean = False
    ''' <summary>
    ''' Stays True until the Shown event, so that a checkbox change raised during load does not
    ''' resize the date column.
    ''' </summary>
    Private mbLoadingForm As Boolean = True

    ''' <summary>
    ''' Last visible width of schedule column 2 (the date column), restored when dates are shown
    ''' again.
    ''' </summary>
    Private miDateColWidth As Integer

    Private moCN As New C_Debt_Number_Of_Payments
    Private moNumericTextbox As New C_NumericTextbox(gtDecimalPoint)
    Private moRB As New C_Debt_Remaining_Balance
    ''' <summary>
    ''' Cached print heading; an empty value makes PrintIt rebuild it from the current name, balance
    ''' and rate.
    ''' </summary>
    Private mtHeading As String = ""

#End Region

#Region "   Form Handlers"

    ''' <summary>Process any form level key handling.</summary>
    ''' <param name="sender">The parent form.</param>
    ''' <param name="e">Key event arguments.</param>
    ''' <remarks>Handle ctrl-V paste which is done after validation.  Handled
    ''' at this level to allow ESC to close the form even when focus is on
    ''' a textbox.</remarks>
    Private Sub F_AmortizeCreditCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl-V is routed by control name to the numeric validator for the four numeric boxes
        ' only; a paste into txtName is not checked.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.V
                    Select Case ActiveControl.Name
                        Case "txtBalance"
                            moNumericTextbox.ValidateCtrlV(txtBalance)
                        Case "txtRate"
                            moNumericTextbox.ValidateCtrlV(txtRate)
                        Case "txtNumberOfPayments"
                            moNumericTextbox.ValidateCtrlV(txtNumberOfPayments)
                        Case "txtPayment"
                            moNumericTextbox.ValidateCtrlV(txtPayment)
                        Case Else
                    End Select
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
            End Select
        End If
    End Sub

    ''' <summary>Setup the form.</summary>
    ''' <param name="sender">The parent form.</param>
    ''' <param name="e">Standard event arguments.</param>
    Private Sub F_AmortizeCreditCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The first payment date defaults to one month from today.
        dtpFirstPayment.Value = Now.AddMonths(1)
        ' The designer width of the date column is captured here, before anything can hide it.
        GetDateColWidth()
    End Sub

    ''' <summary>Flag that the form is loaded.</summary>
    ''' <param name="sender">The module level form.</param>
    ''' <param name="e">standard event arguments.</param>
    Private Sub F_AmortizeCreditCard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mbLoadingForm = False
    End Sub

    Private Sub chkShowDates_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowDates.CheckedChanged
        If mbLoadingForm Then Return
        mbIgnoreChange = True
        Select Case chkShowDates.Checked
            Case False
                ' A width of 0 hides the date column without removing it, so each row's subitem
                ' positions stay the same.
                lvwSchedule.Columns(2).Width = 0

            Case True
                lvwSchedule.Columns(2).Width = miDateColWidth
        End Select
        mbIgnoreChange = False
        ' Focus moves off the checkbox once the column change is done.
        lblName.Focus()
    End Sub
    ''' <summary>
    ''' This also handles chkShowDates, so toggling the dates clears the schedule and Calculate must
    ''' be pressed again.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtBalance.TextChanged, _
            txtPayment.TextChanged, txtRate.TextChanged, txtNumberOfPayments.TextChanged, _
            chkShowDates.CheckedChanged, dtpFirstPayment.ValueChanged
        lvwSchedule.Items.Clear()
        lblRemainingBalance.Visible = False
        picCalculate.Enabled = True
        picPrint.Enabled = False
        picExport_Comma.Enabled = False
        picExport_Tab.Enabled = False
        ' Clearing the heading makes the next print rebuild it from the changed inputs.
        mtHeading = ""
        DoCalculation()
    End Sub

    Private Sub lvwSchedule_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles lvwSchedule.ColumnWidthChanged
        ' Only a change to the date column updates the saved width, and GetDateColWidth ignores
        ' changes made by the checkbox handler.
        If e.ColumnIndex = 2 Then GetDateColWidth()
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        CalculatePlan()
    End Sub

    Private Sub picExport_Comma_Click(sender As Object, e As EventArgs) Handles picExport_Comma.Click
        Dim oExport As New C_ExportPlan(M_Enums.SpreadsheetType.CommaDelimited, lvwSchedule, True)
    End Sub

    Private Sub picExport_Tab_Click(sender As Object, e As EventArgs) Handles picExport_Tab.Click
        Dim oExport As New C_ExportPlan(M_Enums.SpreadsheetType.TabDelimited, lvwSchedule, True)
    End Sub

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

    Private Sub tabMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabMethod.SelectedIndexChanged
        lvwSchedule.Items.Clear()
        picCalculate.Enabled = True
        picPrint.Enabled = False
        picExport_Comma.Enabled = False
        picExport_Tab.Enabled = False
        mtHeading = ""
        ' Switching modes recomputes the results, because each tab writes a different result box.
        DoCalculation()
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        mtHeading = ""
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus, txtBalance.GotFocus, _
                txtNumberOfPayments.GotFocus, txtPayment.GotFocus, txtRate.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtRate.KeyDown, txtPayment.KeyDown, _
        txtNumberOfPayments.KeyDown, txtBalance.KeyDown
        moNumericTextbox.ValidateKeystroke(sender, e, False, True)
    End Sub

#End Region

#Region "   Methods and Functions"
    Private Sub CalculatePlan()
        'Validation
        txtName.Text = txtName.Text.Trim
        If txtName.TextLength <= 0 Then
            Dim oErr As New C_DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Return
        End If

        If txtBalance.TextLength <= 0 Then
            Dim oErr As New C_DisplayError("A Balance is required", "Error", False)
            txtBalance.Focus()
            Return
        End If
        Dim oSM As New C_StringMethods
        Dim decStartBalance As Decimal = oSM.DecimalFromText(txtBalance.Text)
        If decStartBalance <= 0D Then
            Dim oErr As New C_DisplayError("The Balance must be more than zero", "Error", False)
            txtBalance.Focus()
            Return
        End If
        'Don't complain about missing rate if it's zero
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        Dim decAPR As Decimal = oSM.DecimalFromText(txtRate.Text)
        ' The rate is taken as a percentage, so 18 becomes 0.18 and 0.5 becomes 0.005.
        decAPR = decAPR / 100

        ' The annual rate is divided by this to get the monthly rate used by IPmt.
        Dim fMonthsPerPeriod As Single = 12
        Dim DueDate As DueDate = Microsoft.VisualBasic.DueDate.EndOfPeriod
        Dim blnIncomplete As Boolean = False
        Dim iNumberOfPayments As Integer = 0
        Dim decPayment As Decimal = 0
        ' Tab 0 is the known-payment mode, where the count comes from txtResultingNumberOfPayments
        ' as set by DoCalculation.
        If tabMethod.SelectedIndex = 0 Then
            'Then we know the amount of the payment and need to calculate the number of payments
            If txtPayment.TextLength <= 0 OrElse _
                txtResultingNumberOfPayments.TextLength <= 0 Then
                ' A blank result box means DoCalculation could not solve the inputs, so the
                ' schedule is refused below.
                blnIncomplete = True
            Else
                iNumberOfPayments = Convert.ToInt32(txtResultingNumberOfPayments.Text)
                decPayment = oSM.DecimalFromText(txtPayment.Text)
                Dim decRemainingBalance As Decimal = oSM.DecimalFromText(txtResultingRemainingBalance.Text)
                ' The label is shown for any nonzero remaining balance, positive or negative, and
                ' hidden only when it is exactly zero.
                If decRemainingBalance > 0D Then
                    lblRemainingBalance.Visible = True
                ElseIf decRemainingBalance < 0D Then
                    lblRemainingBalance.Visible = True
                Else
                    lblRemainingBalance.Visible = False
                End If
            End If
        Else
            'We know the number of payments and we calculate the amount of the payment
            If txtNumberOfPayments.TextLength <= 0 OrElse _
                txtResultingPayment.TextLength <= 0 Then
                blnIncomplete = True
            Else
                ' Known-count mode takes the count as typed and the payment that DoCalculation
                ' rounded to cents.
                iNumberOfPayments = Convert.ToInt32(txtNumberOfPayments.Text)
                decPayment = oSM.DecimalFromText(txtResultingPayment.Text)
            End If
        End If
        If blnIncomplete Then
            Dim oErr As New C_DisplayError("The selected calculation method is missing needed information", "Error", False)
            txtRate.Focus()
            Return
        End If

        Dim odtCurrentDate As New C_Date(dtpFirstPayment.Value)

        ' The loop works in Double because IPmt takes and returns Double; values go back to money
        ' text only when formatted.
        Dim dblLoanBalance As Double = Convert.ToDouble(decStartBalance)
        Dim dblInterestPart As Double = 0
        Dim dblPrincipalPart As Double = 0
        Dim dblDebtAppreciation As Double = 0
        Dim dblDebtPortion As Double = 0
        Dim dblPrincipalTotal As Double = 0
        Dim decRegularPayment As Double = Convert.ToDouble(decPayment)

        lvwSchedule.Items.Clear()
        lvwSchedule.BeginUpdate()

        Dim oLVI As New ListViewItem
        Dim iPaymentNumber As Integer
        ' With a count of zero the loop adds no rows, and only the two totals rows are written.
        For iPaymentNumber = 1 To iNumberOfPayments
            ' With nper 1 and period 1, IPmt gives one month's interest on the running balance;
            ' for example, a balance of 1000 at 12% gives -IPmt(0.01,1,1,1000) = 10.
            Try
                ' IPmt is given the running balance for a single period, so each row's interest
                ' comes from the balance still owed. IPmt returns interest as a negative figure
                ' for a positive balance, so it is negated here.
                dblInterestPart = -IPmt(decAPR / fMonthsPerPeriod, _
                                        1, _
                                        1, _
                                        dblLoanBalance, _
                                        0, _
                                        DueDate)
            Catch Ex As Exception
                Dim oErr As New C_DisplayError("Interest calculation failed with given values", "Error", False)
                txtBalance.Focus()
                Exit Sub
            End Try

            ' The principal is whatever remains of the payment after interest; with a payment of
            ' 100 and interest of 10, 90 goes to principal and the balance drops to 910.
            dblPrincipalPart = decRegularPayment - dblInterestPart
            dblLoanBalance -= dblPrincipalPart
            ' Because the payment was rounded to cents, the last row can push the balance slightly
            ' below zero. That excess is taken off the last payment and its principal so that the
            ' balance ends at exactly 0.
            If iPaymentNumber = iNumberOfPayments AndAlso dblLoanBalance < 0 Then
                'Then we overshot and created a negative balance
                'Add in the negative balance to the interest payment to get
                'the right historical interest calculated.  Cash flow won't reflect
                'negative balance, but we know that it only gets caught up in the last
                'payment.
                decRegularPayment += dblLoanBalance
                dblPrincipalPart += dblLoanBalance
                dblLoanBalance = 0
            End If
            ' Running totals for payments, principal and interest feed the totals row after the
            ' loop.
            dblDebtAppreciation += dblInterestPart
            dblDebtPortion += decRegularPayment
            dblPrincipalTotal += dblPrincipalPart
            oLVI = New ListViewItem
            With oLVI
                ' Subitem 0 is left blank. Column 1 holds the payment number, column 2 the date
                ' (the column hidden by chkShowDates), and the rest hold payment, principal,
                ' interest and balance.
                .SubItems(0).Text = String.Empty
                .SubItems.Add(iPaymentNumber.ToString)
                .SubItems.Add(odtCurrentDate.BaseDate.ToShortDateString)
                .SubItems.Add(oSM.MoneyFormat(decRegularPayment, True, 2, False))
                .SubItems.Add(oSM.MoneyFormat(dblPrincipalPart, False, 2, False))
                .SubItems.Add(oSM.MoneyFormat(dblInterestPart, False, 2, False))
                .SubItems.Add(oSM.MoneyFormat(dblLoanBalance, False, 2, False))
            End With
            lvwSchedule.Items.Add(oLVI)
            ' Each next date is worked out from the chosen first date plus the number of months so
            ' far, not from the previous row's date.
            odtCurrentDate.BaseDate = dtpFirstPayment.Value
            odtCurrentDate.AddMonths(iPaymentNumber)
        Next
        ' In known-payment mode, DoCalculation may have rounded the count down and left a positive
        ' balance. One extra row pays it off: that balance plus one month's interest on it.
        If tabMethod.SelectedIndex = 0 Then
            If dblLoanBalance > 0 Then
                dblInterestPart = -IPmt(decAPR / fMonthsPerPeriod, _
                                        1, _
                                        1, _
                                        dblLoanBalance, _
                                        0, _
                                        DueDate)
                dblPrincipalPart = dblLoanBalance
                decRegularPayment = dblPrincipalPart + dblInterestPart
                dblDebtAppreciation += dblInterestPart
                dblDebtPortion += decRegularPayment
                dblPrincipalTotal += dblPrincipalPart
                oLVI = New ListViewItem
                With oLVI
                    .SubItems(0).Text = String.Empty
                    ' After the For loop, iPaymentNumber is one past the last payment, so this
                    ' extra row is numbered n+1 and dated n months after the first payment.
                    .SubItems.Add(iPaymentNumber.ToString)
                    .SubItems.Add(odtCurrentDate.BaseDate.ToShortDateString)
                    .SubItems.Add(oSM.MoneyFormat(decRegularPayment, True, 2, False))
                    .SubItems.Add(oSM.MoneyFormat(dblPrincipalPart, False, 2, False))
                    .SubItems.Add(oSM.MoneyFormat(dblInterestPart, False, 2, False))
                    .SubItems.Add(oSM.MoneyFormat(0D, False, 2, False))
                End With
                lvwSchedule.Items.Add(oLVI)
            End If
        End If
        Dim strPayment As String = oSM.MoneyFormat(dblDebtPortion, True, 2, False)
        Dim strPrincipal As String = oSM.MoneyFormat(dblPrincipalTotal, True, 2, False)
        Dim strInterest As String = oSM.MoneyFormat(dblDebtAppreciation, True, 2, False)

        Dim oTotalsLine As New ListViewItem
        With oTotalsLine
            .SubItems(0).Text = ""
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            ' Each dashed underline is as long as the total text beneath it, so the dashes line up
            ' with the totals in the next row.
            .SubItems.Add(New String("-"c, strPayment.Length))
            .SubItems.Add(New String("-"c, strPrincipal.Length))
            .SubItems.Add(New String("-"c, strInterest.Length))
            .SubItems.Add(" ")
        End With
        lvwSchedule.Items.Add(oTotalsLine)

        Dim oTotalLine As New ListViewItem
        With oTotalLine
            .SubItems(0).Text = ""
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(strPayment)
            .SubItems.Add(strPrincipal)
            .SubItems.Add(strInterest)
            .SubItems.Add(" ")
        End With
        lvwSchedule.Items.Add(oTotalLine)

        ' Items(0) always exists, because the two totals rows are added even when there are no
        ' payment rows.
        lvwSchedule.Items(0).EnsureVisible()
        lvwSchedule.EndUpdate()
        ' Calculate stays disabled until an input change re-enables it, while print and export
        ' need a finished schedule.
        picCalculate.Enabled = False
        picPrint.Enabled = True
        picExport_Comma.Enabled = True
        picExport_Tab.Enabled = True
        lblName.Focus()
    End Sub

    Private Sub DoCalculation()
        ' All result boxes are cleared first, so any input that fails to parse or solve leaves
        ' them blank. CalculatePlan then treats the mode as incomplete.
        txtResultingNumberOfPayments.Text = String.Empty
        lblRemainingBalance.Visible = False
        txtResultingRemainingBalance.Text = String.Empty
        txtResultingPayment.Text = String.Empty
        Dim oSM As New C_StringMethods
        Try
            Dim fResultingBalance As Single = Convert.ToSingle(oSM.DecimalFromText(txtBalance.Text))
            ' The percentage is turned into a monthly fraction: 18 becomes 0.18 and then 0.015.
            Dim fRate As Double = Convert.ToSingle(oSM.DecimalFromText(txtRate.Text))
            fRate = fRate / 100
            fRate = fRate / 12
            Dim DueDate As DueDate = Microsoft.VisualBasic.DueDate.EndOfPeriod
            Dim dblPayment As Double = 0
            If tabMethod.SelectedIndex = 0 Then
                Dim fRegularPayment As Single = Convert.ToSingle(txtPayment.Text)
                ' NPer gives a fractional count. For example, a balance of 1000 at 1% a month with
                ' a payment of 100 gives about 10.59.
                dblPayment = Microsoft.VisualBasic.NPer(fRate, -fRegularPayment, fResultingBalance, 0, DueDate)
                ' Convert.ToInt32 rounds to the nearest whole number, with halves going to the
                ' even number, so 10.59 becomes 11 and 10.4 becomes 10. The leftover balance below
                ' can therefore be negative or positive.
                Dim iPayment As Integer = Convert.ToInt32(dblPayment)
                If fRate > 0 Then
                    ' This is the future-value formula: the balance after iPayment months minus
                    ' the grown value of the payments. For 11 payments on the example it comes to
                    ' about 1115.67 - 1156.68 = -41.01.
                    dblPayment = fResultingBalance * _
                        (Math.Pow((1 + fRate), iPayment))
                    dblPayment -= fRegularPayment * _
                             (CDbl((Math.Pow((1 + fRate), iPayment)) - 1) / fRate)
                Else
                    ' With a zero rate there is no growth, so the balance simply drops by the
                    ' payment times the count.
                    dblPayment = fResultingBalance - (fRegularPayment * iPayment)
                End If
                Dim decResultingBalance As Decimal = Convert.ToDecimal( _
                                           Math.Round(dblPayment, 2, _
                                                      MidpointRounding.ToEven))
                txtResultingRemainingBalance.Text = oSM.MoneyFormat(decResultingBalance, True, 2, False)
                Select Case decResultingBalance
                    Case Is > 0D
                        lblRemainingBalance.Visible = True
                    Case Is < 0D
                        lblRemainingBalance.Visible = True
                        ' A negative result means the rounded count overpays, so one payment is
                        ' dropped. The balance is then stepped back one month: (-41.01 + 100) /
                        ' 1.01 ≈ 58.40, which is what remains after 10 payments.
                        iPayment -= 1
                        txtResultingRemainingBalance.Text = oSM.MoneyFormat((dblPayment + fRegularPayment) / (1 + fRate), True, 2, False)
                    Case Else
                        lblRemainingBalance.Visible = False
                End Select
                ' A count that rounds to zero or less leaves the result box blank, which
                ' CalculatePlan reports as missing information.
                If iPayment <= 0 Then
                    txtResultingNumberOfPayments.Text = String.Empty
                Else
                    txtResultingNumberOfPayments.Text = iPayment.ToString
                End If
            Else
                'Then we're solving for the payment amount
                Dim fNumberOfMonths As Single = Convert.ToSingle(txtNumberOfPayments.Text)
                ' Pmt is given the balance as a negative present value, so a positive payment
                ' comes back. For 1000 over 12 months at 1% a month it gives 88.85.
                dblPayment = Math.Round(Microsoft.VisualBasic.Pmt(fRate, fNumberOfMonths, _
                                       -fResultingBalance, 0, DueDate), 2)
                If dblPayment <= 0 Then
                    txtResultingPayment.Text = String.Empty
                Else
                    Dim decPayment As Decimal = Convert.ToDecimal( _
                    Math.Round(dblPayment, 2, _
                               MidpointRounding.AwayFromZero))
                    txtResultingPayment.Text = oSM.MoneyFormat(decPayment, True, 2, False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GetDateColWidth()
        ' Widths set by chkShowDates, including the 0 used to hide the column, are not saved.
        If mbIgnoreChange Then Return
        miDateColWidth = lvwSchedule.Columns(2).Width
    End Sub

    Private Sub PrintIt()

        ' The heading is built only when it is empty, so repeated prints reuse it until an input
        ' or the name changes.
        If mtHeading.Length <= 0 Then
            Dim oSB As New C_StringBuilder
            Dim oSM As New C_StringMethods
            With oSB
                .AppendString(strPAYOFF_PLAN_TITLE)
                .AppendString(vbNewLine)
                .AppendString(vbNewLine)
                .AppendString(txtName.Text)
                .AppendString(vbNewLine)
                .AppendString("Balance: ")
                .AppendString(oSM.MoneyFormat(oSM.DecimalFromText(txtBalance.Text), False, 2, False))
                .AppendString(vbNewLine)
                .AppendString("Interest Rate: ")
                .AppendString(txtRate.Text)
                mtHeading = .FullText
            End With
        End If

        Dim oFM As New C_FormMethods
        ' When GetPrintParameters returns False, nothing is printed and focus goes back to the
        ' schedule.
        If oFM.GetPrintParameters(Me, mtHeading, True) = False Then
            lvwSchedule.Focus()
            Return
        End If
        ' The list view is turned into a listbox for printing, using the column spacing and font
        ' size from the local settings.
        Dim oCLLB As New C_ConvertListviewToListbox(lvwSchedule, LocalINIValues.PrintColumnSpacing, 8.0F, True)
        With oCLLB
            .FontSize = LocalINIValues.PrintFontSize
        End With
        Dim oPS As New C_Print_Source(oCLLB.Listbox(False))
        With oPS
            .HeaderText = mtHeading
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            ' The footer comes from the shared gtPreparedWith value, and the header is the cached
            ' heading.
            .FooterText = gtPreparedWith
        End With

        Dim odlgPrint As New F_Print_Window
        With odlgPrint
            .DocumentName = strPAYOFF_PLAN_TITLE
            .Go(oPS, Me)
        End With

        lvwSchedule.Focus()
    End Sub

#End Region

End Class
