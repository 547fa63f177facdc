Public Class F_Loan_Remaining_Balance
    Private moNT As C_NumericTextbox = New C_NumericTextbox

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' With KeyPreview set, the form sees keys before the text boxes. Ctrl+V in an input is passed
    ''' to moNT, and Escape closes the dialog.
    ''' </summary>
    Private Sub F_Loan_Balloon_Loan_Payment_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Is = Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtPayment", "txtRate", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Case Else
                'All other key downs that do not have a Control modifier
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Any edit blanks the result, so a shown balance always matches the current inputs.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLoanAmount.TextChanged,
                                                                                     txtPayment.TextChanged,
                                                                                     txtRate.TextChanged,
                                                                                     txtNumberOfPayments.TextChanged
        'Clear the calculated fields when any control is changed

        Me.txtCalculatedValue.Text = String.Empty
    End Sub

    Private Sub picCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picCalculate.Click
        'Attempt to calculate remaining balance

        DoCalculation()
    End Sub

    Private Sub picCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus,
                                                                                             txtPayment.GotFocus,
                                                                                             txtRate.GotFocus,
                                                                                             txtNumberOfPayments.GotFocus
        'Select all when control receives focus

        Dim loTxtB As TextBox = CType(sender, TextBox)
        loTxtB.SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown,
                                                                                                                    txtPayment.KeyDown,
                                                                                                                    txtRate.KeyDown,
                                                                                                                    txtNumberOfPayments.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    ''' <summary>
    ''' Only the two money fields are reformatted; rate and count keep the text as typed. An empty
    ''' money field becomes a formatted zero.
    ''' </summary>
    Private Sub TextboxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus,
                                                                                                     txtPayment.LostFocus
        'Make sure the textbox has a money format when it loses focus

        Dim loTxtB As TextBox = CType(sender, TextBox)
        Dim loST As C_StringMethods = New C_StringMethods

        ' Reformatting keeps the same amount, so the shown balance is not cleared.
        RemoveHandler loTxtB.TextChanged, AddressOf ControlChanged
        If loTxtB.Text.Length > 0 Then
            loTxtB.Text = loST.MoneyFormat(loST.DecimalFromText(loTxtB.Text), True, 2, False)
        Else
            loTxtB.Text = loST.MoneyFormat(0, True, 2, False)
        End If
        AddHandler loTxtB.TextChanged, AddressOf ControlChanged
    End Sub

    Private Sub CopyIt()
        ' An empty result gives a beep instead of copying.
        If txtCalculatedValue.Text.Length > 0 Then
            Dim loSt As C_StringMethods = New C_StringMethods
            loSt.CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If

        'Move the focus to get the Leave event      
        lblLoanAmount.Focus()
    End Sub

    ''' <summary>
    ''' Inputs are checked in field order and focus goes to the first invalid one. The result
    ''' returns True only when a balance is displayed.
    ''' </summary>
    Private Function DoCalculation() As Boolean
        'Do the calculation and returns True if successful

        Dim loStringMeth As C_StringMethods = New C_StringMethods
        Dim ldLoanAmount As Decimal = loStringMeth.DecimalFromText(txtLoanAmount.Text)      'Loan amount

        'Loan amount is required and must be > 0
        If ldLoanAmount <= 0 Then
            Dim loError As C_DisplayError = New C_DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()
            Return False
        End If

        Dim ldPayment As Decimal = loStringMeth.DecimalFromText(txtPayment.Text)            'Periodic payments

        'Payment amount is required and must be > 0
        If ldPayment <= 0 Then
            Dim loError As C_DisplayError = New C_DisplayError("A payment more than zero is required", "Error", False)
            txtPayment.Focus()
            txtPayment.SelectAll()
            Return False
        End If

        ' An empty rate is written back as "0" so the loan is treated as interest-free. This fires
        ' TextChanged and clears the old result first.
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If

        Dim ldRate As Decimal = loStringMeth.DecimalFromText(txtRate.Text)                  'Periodic interest rate
        ' The rate is read as a percentage, so 6 means 6% per year and 0.5 means 0.5%.
        ldRate = ldRate / 100                                                               'Normalize rate
        ' Dividing by 12 assumes monthly payments. For example, 6 becomes 0.06 and then 0.005.
        ldRate = ldRate / 12                                                                'Convert from annual rate to monthly rate
        Dim ldNumberOfPayments As Decimal = loStringMeth.DecimalFromText(txtNumberOfPayments.Text)      'Number of periods

        'Number of payments made is required and must be > 0
        If ldNumberOfPayments <= 0 Then
            Dim loError As C_DisplayError = New C_DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            txtNumberOfPayments.SelectAll()
            Return False
        End If

        Dim lnRemainingBalance As Double            'Remaining balance calc

        ' The zero-rate branch keeps the formula from dividing by r = 0, as in 1000 - 100 * 3 =
        ' 700. Leaving through Exit Function returns False, the Boolean default.
        Try
            ' The closing-balance formula is B = P(1+r)^n - A((1+r)^n - 1)/r. For example, P =
            ' 1000, a 12% yearly rate (r = 0.01), A = 100 and n = 1 give 1010 - 100 = 910. The "^"
            ' operator works in Double, so the result is kept in Double.
            If ldRate > 0 Then
                'Balance formula for interest bearing loan
                lnRemainingBalance = CDbl(ldLoanAmount * ((1 + ldRate) ^ ldNumberOfPayments) -
                                          ldPayment * ((((1 + ldRate) ^ ldNumberOfPayments) - 1) / ldRate))
            Else
                'Balance formula for non-interest bearing loan
                lnRemainingBalance = CDbl(ldLoanAmount - ldPayment * ldNumberOfPayments)
            End If
        Catch loEx As Exception
            Dim loError As C_DisplayError = New C_DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
            Exit Function
        End Try

        'Check for valid balance
        If lnRemainingBalance < 0 Then
            'The given values result in a negative balance
            Dim loError As C_DisplayError = New C_DisplayError("The given values result in a negative balance", "Error", False)
            lblLoanAmount.Focus()
            Return False
        Else
            'Display remaining loan balance
            txtCalculatedValue.Text = loStringMeth.MoneyFormat(CDec(lnRemainingBalance), True, 2, False)

            lblLoanAmount.Focus()

            Return True
        End If
    End Function
End Class
