''' <summary>
''' Windows form that works out how many payments it takes to repay a loan, given the loan amount,
''' the payment per interval, an annual rate and whether payments fall due at the beginning or the
''' end of each interval. Keystrokes and pastes in the three input boxes go through the shared
''' C_NumericTextbox helper. Any change to an input or to the due-at choice clears the shown result,
''' so a stale figure never stays next to edited values. The calculate button checks the inputs,
''' converts the rate to a monthly one and calls NPer. The copy button sends the last result to the
''' clipboard.
''' </summary>
Public Class F_Loan_Number_Of_Payments

    ''' <summary>
    ''' One helper instance serves both the form-level Ctrl-V check and the per-textbox keystroke
    ''' check.
    ''' </summary>
    Dim moNT As New C_NumericTextbox

#Region " Form functions "
    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
    Private Sub F_Loan_Number_Of_Payments_KeyDown(ByVal sender As Object,
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '--------------------------------------------------------------------------------------------------------
        Select Case e.Control
            ' The form gets these keystrokes first, so Ctrl-V can be checked before the paste
            ' reaches the textbox.
            Case True 'Control was pressed
                Select Case e.KeyCode
                    Case Keys.V 'Control-V, paste
                        ' Only the three numeric inputs get the paste check; a paste into any
                        ' other control passes through unchecked.
                        Select Case ActiveControl.Name
                            Case "txtLoanAmount", "txtPayment", "txtRate"
                                moNT.ValidateCtrlV(CType(ActiveControl, TextBox), e)
                        End Select
                End Select

            Case Else 'No control
                Select Case e.KeyCode
                    Case Keys.Escape 'Toets Escape
                        ' Suppressing the key press stops Escape from also reaching the focused
                        ' control once the form starts closing.
                        e.SuppressKeyPress = True
                        Close()
                End Select
        End Select
    End Sub 'F_Loan_Number_Of_Payments_KeyDown

    Private Sub F_Loan_Number_Of_Payments_Load(ByVal sender As Object,
            ByVal e As System.EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------------------------------
        cmbDueAt.Items.Clear()
        ' Item order matters: DoCalculation maps index 0 to the beginning of the period and index
        ' 1 to the end.
        cmbDueAt.Items.Add("Interval Beginning")
        cmbDueAt.Items.Add("Interval End")
        ' Setting the index raises SelectedIndexChanged, so ControlChanged runs once here and
        ' starts the form with an empty result.
        cmbDueAt.SelectedIndex = 1
    End Sub 'F_Loan_Number_Of_Payments_Load
    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
#End Region

#Region " Control events "
    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
    Private Sub ControlChanged(ByVal sender As Object, ByVal e As EventArgs
                               ) Handles cmbDueAt.SelectedIndexChanged,
                              txtLoanAmount.TextChanged,
                              txtPayment.TextChanged,
                              txtRate.TextChanged
        '--------------------------------------------------------------------------------------------------------
        'Wanneer wordt aangeroepen, resultaat is onjuist, verwijderen
        txtCalculatedValue.Text = String.Empty
    End Sub 'ControlChanged

    '--------------------------------------------------------------------------------------------------------
    Private Sub picCalculate_Click(ByVal sender As Object,
         ByVal e As System.EventArgs) Handles picCalculate.Click
        '--------------------------------------------------------------------------------------------------------
        'Bereken de nodige waarden
        'Wordt aangeroepen wanneer op calculate wordt gekikt
        DoCalculation()
    End Sub 'picCalculate_Click 

    '--------------------------------------------------------------------------------------------------------
    Private Sub picCopy_Click(ByVal sender As Object,
        ByVal e As System.EventArgs) Handles picCopy.Click
        '--------------------------------------------------------------------------------------------------------
        CopyIt()
    End Sub 'picCopy_Click

    '--------------------------------------------------------------------------------------------------------
    Private Sub TextboxGotFocus(ByVal sender As Object,
        ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus,
                      txtPayment.GotFocus,
                      txtRate.GotFocus
        '--------------------------------------------------------------------------------------------------------
        'Met de txtLoanAmount.Focus() ...
        'worden bijbehorende SelectAll acties alleen na de GotFocus actie uitgevoerd
        'De oplossing is om in de GotFocus actie daaraan te refereren
        CType(sender, TextBox).SelectAll()
    End Sub 'TextboxGotFocus 

    '--------------------------------------------------------------------------------------------------------
    Private Sub TextboxKeyDown(ByVal sender As Object,
            ByVal e As System.Windows.Forms.KeyEventArgs
            ) Handles txtLoanAmount.KeyDown,
                      txtPayment.KeyDown,
                      txtRate.KeyDown
        '--------------------------------------------------------------------------------------------------------
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub 'TextboxKeyDown

    '--------------------------------------------------------------------------------------------------------
    Private Sub TextboxLostFocus(ByVal sender As Object, ByVal e As System.EventArgs
        ) Handles txtLoanAmount.LostFocus,
                  txtPayment.LostFocus
        '--------------------------------------------------------------------------------------------------------
        Dim osm As New C_StringMethods
        ' Reformatting keeps the same amount, so the shown result is not cleared.
        RemoveHandler CType(sender, TextBox).TextChanged, AddressOf ControlChanged
        'Check value or format
        With CType(sender, TextBox)
            ' An empty box is filled with a formatted zero rather than left blank.
            If .Text.Length <= 0 Then
                .Text = osm.MoneyFormat(0, True, 2, False)
            Else
                ' Parses the typed text and writes it back in money format with 2 decimals, so
                ' "1500" and "1,500.00" end up shown alike.
                .Text = osm.MoneyFormat(osm.DecimalFromText(.Text), True, 2, False)
            End If
        End With 'With CType
        ' Re-attaching the handler means later user edits clear the result again.
        AddHandler CType(sender, TextBox).TextChanged, AddressOf ControlChanged
    End Sub 'TextboxLostFocus

    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
#End Region

#Region " Class functions "
    '--------------------------------------------------------------------------------------------------------
    Private Sub CopyIt()
        '--------------------------------------------------------------------------------------------------------
        If txtCalculatedValue.Text.Length > 0 Then
            ' Only a non-empty result is copied; an empty one gives a beep instead.
            Dim osm As New C_StringMethods
            osm.CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If
        ' Focus moves to the label after either branch, so neither the copy picture nor the result
        ' box keeps it.
        lblLoanAmount.Focus()
    End Sub 'CopyIt

    '--------------------------------------------------------------------------------------------------------
    Private Function DoCalculation() As Boolean
        '--------------------------------------------------------------------------------------------------------
        'Returns True if successfull
        Dim oSC As New C_StringMethods
        Dim dAmount As Decimal
        Dim dPayment As Decimal
        Dim dRate As Decimal
        Dim dResult As Double
        Dim DueAt As DueDate
        Dim oErr As Exception

        ' Every failure path below creates a C_DisplayError with its message and leaves the
        ' function returning False.
        Dim oError As C_DisplayError
        'Initialize stuff
        DoCalculation = False
        'Start calculation
        'Check input
        'A loanamount is supplied?
        dAmount = oSC.DecimalFromText(txtLoanAmount.Text)
        ' Zero and negative amounts are both rejected; focus and selection return to the box so
        ' the value can be retyped at once.
        If dAmount <= 0 Then 'No amount
            oError = New C_DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()
            Exit Function
        End If
        'A payment is supplied?
        dPayment = oSC.DecimalFromText(txtPayment.Text)
        ' The payment must be positive here, because its sign is flipped when it is passed to
        ' NPer.
        If dPayment <= 0 Then 'No payment
            oError = New C_DisplayError("A payment more than zero is required", "Error", False)
            txtPayment.Focus()
            txtPayment.SelectAll()
            Exit Function
        End If
        'A rate is supplied?
        If txtRate.TextLength <= 0 Then
            'If no rate supplied, set default value 0
            txtRate.Text = "0"
        End If
        ' A blank rate has already been replaced by "0", so an empty box means a zero rate and not
        ' an error.
        dRate = oSC.DecimalFromText(txtRate.Text)
        'Rate 5 gives 60% not 5% so divide by 100
        ' So 5 gives 5% a year (about 0.4167% a month after dividing by 12) and 0.5 gives 0.5%.
        dRate = dRate / 100
        'Transform annual rate to monthly
        dRate = CSng(dRate) / 12
        'Determine payment due at
        Select Case cmbDueAt.SelectedIndex
            Case 0
                DueAt = DueDate.BegOfPeriod
            Case 1
                DueAt = DueDate.EndOfPeriod
        End Select
        'Do the calculation
        Try
            ' The loan is positive (money received) and the payment negative (money paid out),
            ' with a future value of 0. For example, 10000 at 200 with 5% a year (a monthly rate
            ' of about 0.0041667) gives about 56.2 payments. With a zero rate, NPer gives amount
            ' divided by payment, so 1000 at 100 gives 10.
            dResult = NPer(dRate, -dPayment, dAmount, 0, DueAt)
        Catch oErr
            oError = New C_DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
            Exit Function
        End Try
        'Evaluate result
        If CInt(Math.Round(dResult, 0, MidpointRounding.AwayFromZero)) < 0 Then
            oError = New C_DisplayError("The given values result in a negative number of payments", "Error", False)
            lblLoanAmount.Focus()
        Else
            'All OK, return result
            txtCalculatedValue.Text = oSC.MoneyFormat(dResult, True, 0, False)
            lblLoanAmount.Focus()
            DoCalculation = True
        End If
    End Function 'DoCalculation
    '--------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------
#End Region

End Class 'F_Loan_Number_Of_Payments
