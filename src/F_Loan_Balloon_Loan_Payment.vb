''' <summary>
''' Computes the periodic payment on a balloon loan from a loan amount, balloon amount, annual rate
''' and payment count, then shows it and lets it be copied. Keystrokes and pastes into the four
''' input boxes are filtered through the shared moNT helper. Any edit to an input clears the shown
''' payment, so a result never outlives the values it came from. Leaving an amount box reformats it
''' as money, with the clear handler detached so the payment survives. Clicking calculate runs the
''' validation and calculation; clicking copy puts a non-empty result on the clipboard or beeps.
''' </summary>
Public Class F_Loan_Balloon_Loan_Payment
#Region "DeclarationsAndProperties"
    Dim moNT As New C_NumericTextbox()

#End Region

#Region "NumericTextBox"
    Private Sub F_Loan_Balloon_Loan_Payment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case ActiveControl.Name
                            ' Paste checking applies only to these four input boxes; Ctrl+V in any
                            ' other control is left alone.
                            Case "txtLoanAmount", "txtBalloonAmount", "txtRate", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(DirectCast(ActiveControl, TextBox), e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' Suppressing the key press keeps Escape from reaching the focused control
                        ' before the form closes.
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select

    End Sub
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtLoanAmount.TextChanged, txtBalloonAmount.TextChanged, txtNumberOfPayments.TextChanged, txtRate.TextChanged
        txtCalculatedValue.Text = String.Empty
    End Sub
    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtNumberOfPayments.GotFocus, txtRate.GotFocus, txtLoanAmount.GotFocus, txtBalloonAmount.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtNumberOfPayments.KeyDown, txtRate.KeyDown, txtLoanAmount.KeyDown, txtBalloonAmount.KeyDown
        moNT.ValidateKeystroke(DirectCast(sender, TextBox), e, False, True)
    End Sub

    Private Sub TextboxLostFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.LostFocus, txtBalloonAmount.LostFocus
        Dim oSTR As New C_StringMethods
        Dim otBox = DirectCast(sender, TextBox)
        ' Reformatting keeps the same amount, so the shown payment is not cleared.
        RemoveHandler otBox.TextChanged, AddressOf ControlChanged
        ' An empty box is written back as a formatted zero rather than left blank.
        If otBox.Text.Length > 0 Then
            otBox.Text = oSTR.MoneyFormat(oSTR.DecimalFromText(otBox.Text), True, 2, False)
        Else
            otBox.Text = oSTR.MoneyFormat(0D, True, 2, False)
        End If
        AddHandler otBox.TextChanged, AddressOf ControlChanged
    End Sub
#End Region

#Region "Methods"
    Private Sub CopyIt()
        ' The result is empty after any input edit, and stays empty until a calculation succeeds,
        ' so copying then only beeps.
        If txtCalculatedValue.Text.Length > 0 Then
            Dim oString As New C_StringMethods
            oString.CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If
        lblLoanAmount.Focus()
    End Sub
    Private Function DoCalculation() As Boolean
        'answer = PMT(rate, nper, -pv, [fv], [type])
        'return = PMT(monthly rate, number of payments, -principal amount, future value, 0)
        DoCalculation = False
        Dim nLoanAmount As Decimal
        Dim nBalloonAmount As Decimal
        Dim nRate As Decimal
        Dim oStr As New C_StringMethods
        Dim nNopmts As Decimal
        Dim oErr As C_DisplayError
        Dim nPayment As Single
        Dim sText As String

        nLoanAmount = oStr.DecimalFromText(txtLoanAmount.Text)
        ' Each failed check builds an error with its message, focuses and selects the offending
        ' box, and exits with the function still False.
        If nLoanAmount <= 0 Then
            oErr = New C_DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()
            Exit Function
        End If
        nBalloonAmount = oStr.DecimalFromText(txtBalloonAmount.Text)
        If nBalloonAmount <= 0 Then
            oErr = New C_DisplayError("A balloon amount more than zero is required", "Error", False)
            txtBalloonAmount.Focus()
            txtBalloonAmount.SelectAll()
            Exit Function
        End If
        If nBalloonAmount >= nLoanAmount Then
            oErr = New C_DisplayError("The balloon amount must be less than the loan amount", "Error", False)
            txtBalloonAmount.Focus()
            txtBalloonAmount.SelectAll()
            Exit Function
        End If

        ' An empty rate is written back as "0", which sends the calculation down the zero-rate
        ' branch.
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        nRate = oStr.DecimalFromText(txtRate.Text)
        ' The entry is read as a percentage, so 6 becomes 0.06 and 0.5 becomes 0.005.
        nRate = nRate / 100
        ' The annual fraction is turned into a monthly rate at single precision: 6 gives 0.06,
        ' then 0.005.
        nRate = CSng(nRate) / 12

        nNopmts = oStr.DecimalFromText(txtNumberOfPayments.Text)
        If nNopmts <= 0 Then
            oErr = New C_DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            txtNumberOfPayments.SelectAll()
            Exit Function
        End If
        ' With years selected, the entry is a year count: 5 becomes 60 monthly payments.
        If rdoYears.Checked Then nNopmts = nNopmts * 12
        Try
            If nRate > 0 Then
                ' The balloon's present value is taken off the loan, and the remainder is
                ' amortized with the annuity factor. For 10000 loan, 4000 balloon, 0.005 and 60:
                ' 10000 − 4000/1.34885 ≈ 7034.51, times 0.005/(1 − 1/1.34885) ≈ 0.019333, gives
                ' about 136.00.
                nPayment = CSng((nLoanAmount - (nBalloonAmount / (1 + nRate) ^ nNopmts)) * (nRate / (1 - (1 + nRate) ^ -nNopmts)))
            Else
                ' With a zero rate, Pmt spreads the unpaid principal evenly. For a 10000 loan, a
                ' 4000 balloon and 60 payments, that is 6000/60 = 100.00.
                nPayment = Math.Round(Microsoft.VisualBasic.Financial.Pmt(Rate:=nRate / 12, Nper:=CDbl(nNopmts), PV:=-nLoanAmount + nBalloonAmount), 2)
            End If
        Catch ex As Exception
            oErr = New C_DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
            Exit Function
        End Try
        ' A payment below zero is reported rather than displayed.
        If nPayment < 0 Then
            oErr = New C_DisplayError("The given values result in a negative payment", "Error", False)
            lblLoanAmount.Focus()
            Exit Function
        End If

        ' The Single payment goes through Decimal into two-place money text, and True is returned
        ' only after it is shown.
        sText = oStr.MoneyFormat(CDec(nPayment), True, 2, False)
        txtCalculatedValue.Text = sText
        lblLoanAmount.Focus()
        DoCalculation = True
    End Function
#End Region


End Class
