' Computes the fixed periodic payment on a loan from an amount, an annual percentage rate and a
' count of payments in months or years, using the Visual Basic Pmt function, and shows it
' formatted as money. Keystrokes and Ctrl+V pastes into the three inputs go through one shared
' C_NumericTextbox, and the amount is reformatted when it loses focus. Any edit to an input clears
' the shown result, so a result never outlives the inputs that produced it. The result can be
' copied with its per-month label, and Escape closes the form.
Option Explicit On

Imports Microsoft.VisualBasic.Financial
Imports Microsoft.VisualBasic.DueDate

Public Class F_Loan_Payment

    ''' <summary>
    ''' One instance serves all three inputs, from both the textbox KeyDown handler and the form's
    ''' Ctrl+V branch.
    ''' </summary>
    Private moNT As New C_NumericTextbox ' used to verify entries

    Private Sub F_Loan_Payment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        With e
            If .Control = True Then
                Select Case .KeyCode
                    Case Keys.V
                        With Me.ActiveControl
                            Select Case .Name
                                ' Only the three numeric inputs get paste checking; Ctrl+V in any
                                ' other control is left to default handling.
                                Case "txtLoanAmount", "txtRate", "txtNumberOfPayments"
                                    moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e) ' determine if the item in the clipboard may be pasted
                            End Select
                        End With ' me.activecontrol
                End Select ' keycode
            Else
                Select Case .KeyCode
                    Case Keys.Escape
                        ' Suppressing the key means no KeyPress follows for the Escape press
                        ' before the form closes.
                        .SuppressKeyPress = True
                        Me.Close()
                    Case Else
                        ' falls through to do default handling
                End Select
            End If ' shift state
        End With ' e
    End Sub ' f_loan_payment_keydown

    Private Sub F_Loan_Payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' initialize the comboboxes
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Interval Beginning")
        cmbDueAt.Items.Add("Interval End")
        ' Index 0 is beginning and index 1 is end, matching the Case values in DoCalculation, so
        ' the item order must stay aligned with that Select Case.
        cmbDueAt.SelectedIndex = 1 ' end
    End Sub ' f_loan_payment_load


    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtLoanAmount.TextChanged, txtRate.TextChanged, txtNumberOfPayments.TextChanged, rdoYears.CheckedChanged, rdoMonths.CheckedChanged, cmbDueAt.SelectedIndexChanged
        ' Every input in the Handles list, including the unit radio buttons and the due-at
        ' combobox, lands here, so any change blanks the old payment.
        Me.txtCalculatedValue.Text = String.Empty ' clear prior value
    End Sub


    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub ' piccalculate_click


    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    ' selects the whole text of the textbox receiving the focus
    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.GotFocus, txtNumberOfPayments.GotFocus, txtRate.GotFocus
        Dim oTxt As TextBox = CType(sender, TextBox)

        oTxt.SelectAll()
    End Sub


    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtLoanAmount.KeyDown, txtNumberOfPayments.KeyDown, txtRate.KeyDown

        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub


    Private Sub txtLoanAmount_LostFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.LostFocus
        Dim lSt As New C_StringMethods

        ' Reformatting keeps the same amount, so the shown payment is not cleared.
        RemoveHandler txtLoanAmount.TextChanged, AddressOf ControlChanged
        ' Empty text becomes a formatted zero, so the box is not left blank after it loses focus.
        If Me.txtLoanAmount.Text.Length > 0 Then
            Me.txtLoanAmount.Text = lSt.MoneyFormat(lSt.DecimalFromText(Me.txtLoanAmount.Text), True, 2, False)
        Else
            Me.txtLoanAmount.Text = lSt.MoneyFormat(0D, True, 2, False)
        End If ' length
        ' Re-attaching only after the assignment lets later typing clear the result again.
        AddHandler txtLoanAmount.TextChanged, AddressOf ControlChanged
    End Sub


    Private Sub CopyIt()
        With Me
            ' An empty result means nothing has been calculated since the last input change, so
            ' there is nothing to copy.
            If .txtCalculatedValue.Text.Length > 0 Then
                Dim lST As New C_StringMethods
                lST.CopyToClipboard(.txtCalculatedValue.Text & " " & .lblPerMonth.Text, "") ' copy to the system clipboard
            Else
                Beep()
            End If
            ' Focus goes to the label in both branches, moving it off the inputs.
            .lblLoanAmount.Focus()
        End With 'me
    End Sub 'copyit


    ''' <summary>
    ''' Returns True only when a non-negative payment was shown; every Exit Function returns False,
    ''' and picCalculate_Click ignores the value.
    ''' </summary>
    Private Function DoCalculation() As Boolean
        Dim bRtn As Boolean = False

        With Me
            Dim lSt As New C_StringMethods
            Dim dlnAmountRef As Decimal = lSt.DecimalFromText(.txtLoanAmount.Text)
            If dlnAmountRef <= 0 Then
                Dim oError2 As New C_DisplayError("A loan amount more than zero is required", "Error", False)
                .txtLoanAmount.Focus()
                .txtLoanAmount.SelectAll()
                Exit Function
            End If

            ' check rate
            If .txtRate.TextLength <= 0 Then
                ' A blank rate is written back as 0, so Pmt gets a zero rate and the payment is
                ' simply the amount divided by the payment count.
                .txtRate.Text = "0"
            End If
            Dim dlnRateRef As Decimal = lSt.DecimalFromText(.txtRate.Text)
            ' The rate is read as percent and divided by 100, so 6 becomes 0.06 and 0.5 becomes
            ' 0.005.
            dlnRateRef /= 100
            ' The rate becomes monthly in both unit modes, so 6 becomes 0.06 and then 0.005.
            dlnRateRef /= 12.0F ' interest calculated per period

            ' check nper
            Dim dlnPayments As Decimal = lSt.DecimalFromText(.txtNumberOfPayments.Text)
            If dlnPayments <= 0 Then
                Dim oError2 As New C_DisplayError("A number of payments more than zero is required", "Error", False)
                .txtNumberOfPayments.Focus()
                .txtNumberOfPayments.SelectAll()
                Exit Function
            End If

            ' number of payments converted from years
            If .rdoYears.Checked = True Then
                ' Years become months, so the count and the rate share the monthly period; 5 years
                ' gives 60 payments.
                dlnPayments *= 12
            End If

            ' calculate the payments needed
            Dim DueDate As DueDate ' input from the listboxes above
            ' If neither index matched, DueDate would keep its default value, EndOfPeriod.
            Select Case Me.cmbDueAt.SelectedIndex
                Case 0 ' begin
                    DueDate = DueDate.BegOfPeriod
                Case 1 ' end
                    DueDate = DueDate.EndOfPeriod
            End Select

            ' calculate the payment
            Dim dblPayment As Double = 0
            Try
                ' Pmt returns a payment with the opposite sign to the present value, so negating
                ' the amount yields a positive payment, and a future value of 0 means the loan is
                ' paid off; for example, 10000 at 0.005 over 60 periods gives 193.33.
                dblPayment = Math.Round(Pmt(CDbl(dlnRateRef), CDbl(dlnPayments), -CDbl(dlnAmountRef), 0, DueDate), 2)
            Catch ex As Exception
                Dim oError2 As New C_DisplayError("Calculation failed with given values", "Error", False)
                .lblLoanAmount.Focus()
                Exit Function
            End Try

            ' check for a negative result
            If dblPayment < 0 Then
                Dim oError2 As New C_DisplayError("The given values result in a negative payment", "Error", False)
                .lblLoanAmount.Focus()
                Exit Function
            Else
                .txtCalculatedValue.Text = lSt.MoneyFormat(CDec(dblPayment), True, 2, False)
                .lblLoanAmount.Focus()
                bRtn = True
            End If 'dblpayment
        End With ' me
        Return bRtn
    End Function ' docalculation


End Class
