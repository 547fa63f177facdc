''' <summary>
''' Works out the yearly interest rate of a loan from its amount, a fixed payment and the number of
''' payments, and shows it as a percentage that can be copied. Keystrokes and Ctrl+V pastes into the
''' three input boxes go through the shared numeric textbox helper. When the amount or payment box
''' loses focus, its text is reformatted as money. Any edit to an input, the period unit, the due
''' timing or the decimal places clears the shown rate, so a stale result is not left on screen. The
''' rate is only worked out when the calculate picture is clicked, and Escape closes the form.
''' </summary>
Public Class F_Loan_Interest_Rate

    ' Class level declarations
    '-------------------------
    Private moNT As C_NumericTextbox = New C_NumericTextbox

    ''' <summary>
    ''' Ctrl+V goes to the helper only when one of the three input boxes is active, and the name
    ''' check is what makes the cast to TextBox valid. Escape closes the form only without Ctrl
    ''' held, and its key press is suppressed.
    ''' </summary>
    Private Sub F_Loan_Interest_Rate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtPayment", "txtNumberOfPayments"
                                Dim txtActive As TextBox = CType(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(txtActive, e)
                            Case Else
                                ' Intentionally blank
                        End Select
                    Case Else
                        ' Intentionally blank
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                    Case Else
                        ' Intentionally blank
                End Select
        End Select

    End Sub

    Private Sub F_Loan_Interest_Rate_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Populate the combobox
        Me.cmbDueAt.Items.Clear()
        Me.cmbDueAt.Items.Add("Interval Beginning")
        Me.cmbDueAt.Items.Add("Interval End")
        ' Index 1 makes interval end the default, which DoCalculation maps to DueDate.EndOfPeriod.
        Me.cmbDueAt.SelectedIndex = 1

    End Sub

    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles nudDecimalPlaces.ValueChanged, txtLoanAmount.TextChanged, txtPayment.TextChanged, txtNumberOfPayments.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, cmbDueAt.SelectedIndexChanged

        ' Because the result is cleared here, CopyIt beeps instead of copying a rate that no
        ' longer fits the inputs.
        Me.txtCalculatedValue.Text = String.Empty

    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        Me.DoCalculation()
    End Sub
    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        Me.CopyIt()
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.GotFocus, txtPayment.GotFocus, txtNumberOfPayments.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtLoanAmount.KeyDown, txtPayment.KeyDown, txtNumberOfPayments.KeyDown
        Me.moNT.ValidateKeystroke(sender, e, False, True)
    End Sub
    ''' <summary>
    ''' The number of payments box is left out, so it is never money-formatted, and an empty amount
    ''' or payment box becomes a formatted zero.
    ''' </summary>
    Private Sub TextboxLostFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.LostFocus, txtPayment.LostFocus
        Dim oSM As C_StringMethods = New C_StringMethods
        ' Reformatting keeps the same amount, so the shown rate is not cleared.
        RemoveHandler CType(sender, TextBox).TextChanged, AddressOf ControlChanged
        With CType(sender, TextBox)
            If .Text.Length <= 0 Then
                .Text = oSM.MoneyFormat(0D, True, 2, False)
            Else
                .Text = oSM.MoneyFormat(oSM.DecimalFromText(.Text), True, 2, False)
            End If
        End With
        ' This must pair with the RemoveHandler above, or later edits to this box would stop
        ' clearing the result.
        AddHandler CType(sender, TextBox).TextChanged, AddressOf ControlChanged
    End Sub

    Private Sub CopyIt()
        If Me.txtCalculatedValue.Text.Length > 0 Then
            Dim oSM As C_StringMethods = New C_StringMethods
            ' The per-year label text is appended so the clipboard holds the rate together with
            ' its unit.
            oSM.CopyToClipboard(Me.txtCalculatedValue.Text & Me.lblPerYear.Text, "")
        Else
            Beep()
        End If
        Me.lblLoanAmount.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when a rate is shown. Inputs are checked in the order amount, payment,
    ''' count, and the first bad one takes focus. Each Exit Function leaves the result at False.
    ''' </summary>
    Private Function DoCalculation() As Boolean
        Dim blnOk As Boolean = False
        Dim oSM As C_StringMethods = New C_StringMethods
        Dim decLoan As Decimal
        Dim decPayment As Decimal
        Dim decNum As Decimal
        Dim datDue As Microsoft.VisualBasic.DueDate

        decLoan = oSM.DecimalFromText(Me.txtLoanAmount.Text)
        If decLoan <= 0 Then
            Dim oEM As New C_DisplayError("A loan amount more than zero is required", "Error", False) : oEM = Nothing
            Me.txtLoanAmount.Focus()
            Me.txtLoanAmount.SelectAll()
            Exit Function
        End If

        decPayment = oSM.DecimalFromText(Me.txtPayment.Text)
        If decPayment <= 0 Then
            Dim oEM As New C_DisplayError("A payment more than zero is required", "Error", False) : oEM = Nothing
            Me.txtPayment.Focus()
            Me.txtPayment.SelectAll()
            Exit Function
        End If

        decNum = oSM.DecimalFromText(Me.txtNumberOfPayments.Text)
        If decNum <= 0 Then
            Dim oEM As New C_DisplayError("A number of payments more than zero is required", "Error", False) : oEM = Nothing
            Me.txtNumberOfPayments.Focus()
            Me.txtNumberOfPayments.SelectAll()
            Exit Function
        End If

        If Me.rdoYears.Checked = True Then
            ' Years are turned into monthly payments, so 5 years becomes 60, because the rate
            ' found is always taken as monthly.
            decNum = decNum * 12
        End If

        ' Any other index leaves datDue at its zero value, EndOfPeriod.
        Select Case Me.cmbDueAt.SelectedIndex
            Case 0
                datDue = DueDate.BegOfPeriod
            Case 1
                datDue = DueDate.EndOfPeriod
            Case Else
                ' Intentionally blank
        End Select

        Dim dblRate As Double = 0
        Try
            ' The payment is negated because Rate wants money paid out as negative and the loan
            ' received as positive. A future value of 0 means the loan is fully repaid, and 0.1 is
            ' the starting guess. The monthly rate is scaled to an annual percentage: 1000 repaid
            ' by 12 end payments of 87.92 gives about 0.00833, so about 10.0. Rate throws when it
            ' cannot converge, and the catch turns that into a message.
            dblRate = Rate(decNum, -decPayment, decLoan, 0, datDue, 0.1) * 100 * 12
        Catch ex As Exception
            Dim oEM As New C_DisplayError("Calculation failed with given values", "Error", False) : oEM = Nothing
            Me.lblLoanAmount.Focus()
            Exit Function
        End Try

        ' A negative rate happens when the payments total less than the loan, for example 12
        ' payments of 80 on 1000.
        If dblRate < 0 Then
            Dim oEM As New C_DisplayError("The given values result in a negative interest rate", "Error", False) : oEM = Nothing
            Me.lblLoanAmount.Focus()
            Exit Function
        End If

        Me.txtCalculatedValue.Text = oSM.MoneyFormat(CDec(dblRate), True, CType(Me.nudDecimalPlaces.Value, Int16), False)
        Me.lblLoanAmount.Focus()
        blnOk = True
        Return blnOk
    End Function

End Class
