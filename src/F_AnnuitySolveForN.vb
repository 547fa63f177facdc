''' <summary>
''' Solves for the number of annuity periods needed to reach a future value, given an annual
''' percentage rate, a payment interval and a payment amount. The event handlers funnel into
''' CalculateIt, ClearCalculatedValue and CopyIt. Any edit to an input clears the result, re-enables
''' Calculate and disables Copy, while a successful calculation fills the result box, disables
''' Calculate and enables Copy. Each input is cleaned, rounded to the decimal places it was typed
''' with, checked to be positive and rewritten in money format before the formula runs. Keystroke
''' and paste filtering goes through the shared moNT instance.
''' </summary>
Public Class F_AnnuitySolveForN
    Dim moNT As C_NumericTextbox = New C_NumericTextbox()
    ''' <summary>
    ''' Used both in the value label and in the value error message; SetValueLabel sets it back to
    ''' "Future" each time it runs.
    ''' </summary>
    Private mtValueText As String = "Future"

    Private Sub F_AnnuitySolveForN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim lbKeyCombinationDetected As Boolean = True

        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        ' Ctrl+V is checked only when one of the three numeric input boxes has
                        ' focus, so pasting into any other control is left alone.
                        Select Case Me.ActiveControl.Name
                            Case "txtValue", "txtRate", "txtPayment"
                                moNT.ValidateCtrlV(sender, e)
                        End Select
                End Select
            Case False
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_AnnuitySolveForN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The object is not kept, since its constructor fills cmbIntervals. CalculateIt reads each
        ' item's ItemTag as the number of periods per year.
        Dim loPI As New C_Populate_Intervals_Combobox(cmbIntervals, False)
        Me.SetValueLabel()
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIntervals.SelectedIndexChanged, txtValue.TextChanged, txtRate.TextChanged, txtPayment.TextChanged
        ' Any change to an input makes the displayed result stale, so it is cleared and Calculate
        ' becomes available again.
        Me.ClearCalculatedValue()
    End Sub
    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        Me.CalculateIt()
    End Sub
    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        Me.CopyIt()
    End Sub
    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus, txtRate.GotFocus, txtPayment.GotFocus
        ' Selecting all the text lets the next keystroke replace the old number instead of
        ' appending to it.
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown, txtRate.KeyDown, txtPayment.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        If Me.txtValue.TextLength > 0 Then
            Dim loString As New C_StringMethods
            Me.txtValue.Text = loString.MoneyFormat(loString.DecimalFromText(Me.txtValue.Text), False, 2, False)
        End If
    End Sub
    Private Sub CalculateIt()
        'If the txtValue is empty, made it 0
        If Me.txtValue.TextLength <= 0 Then
            ' Setting an empty box to "0" lets the conversion succeed, and the value then fails
            ' the positive check with a clear message.
            Me.txtValue.Text = "0"
        End If

        'Load the variables
        Dim loStringClean As New C_CleanNumericString
        Dim lnValue As Double = Convert.ToDouble(loStringClean.CleanString(Me.txtValue.Text, False))

        Dim loMath As New C_Math
        ' OriginalDecimalPlaces reflects the most recent CleanString call, so the rounding must
        ' come right after cleaning that field. The same pairing is repeated for rate and payment.
        lnValue = Math.Round(CDec(lnValue), loStringClean.OriginalDecimalPlaces, MidpointRounding.AwayFromZero)

        'Value validation
        If lnValue <= 0 Then
            Dim loError As New C_DisplayError("The " & mtValueText & " Value must be more than zero", "Error", False)
            Me.txtValue.Focus()
            Exit Sub
        End If

        Dim loString As New C_StringMethods
        Me.txtValue.Text = loString.MoneyFormat(Convert.ToDecimal(lnValue), False, 2, False)

        Dim lnIntervals As Single = CSng(CType(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag)

        If Me.txtRate.TextLength <= 0 Then
            Dim loError As New C_DisplayError("The Rate is required", "Error", False)
            Me.txtRate.Focus()
            Exit Sub
        End If

        Dim lnRate As Single = Convert.ToSingle(loStringClean.CleanString(Me.txtRate.Text, False))
        lnRate = loMath.RoundSingle(lnRate, loStringClean.OriginalDecimalPlaces)

        'Rate validation
        If lnRate <= 0 Then
            Dim loError As New C_DisplayError("The Rate must be more than zero", "Error", False)
            Me.txtRate.Focus()
            Exit Sub
        End If

        ' The rate is always read as a percentage, so 5 becomes 0.05
        ' and 0.5 becomes 0.005, meaning half a percent.
        If lnRate > 0 Then
            lnRate = lnRate / 100
        End If

        ' This turns the annual rate into a per-period rate. For example, 6 entered with 12
        ' intervals gives 0.06 / 12 = 0.005 per period.
        lnRate = lnRate / lnIntervals

        If Me.txtPayment.TextLength <= 0 Then
            Dim loError As New C_DisplayError("A Payment is required", "Error", False)
            Me.txtPayment.Focus()
            Exit Sub
        End If

        Dim lnPayment As Single = Convert.ToSingle(loStringClean.CleanString(Me.txtPayment.Text, False))
        lnPayment = loMath.RoundSingle(lnPayment, loStringClean.OriginalDecimalPlaces)

        'Payment validation
        If lnPayment <= 0 Then
            Dim loError As New C_DisplayError("The Payment must be more than zero", "Error", False)
            Me.txtPayment.Focus()
            Exit Sub
        End If

        Me.txtPayment.Text = loString.MoneyFormat(Convert.ToDecimal(lnPayment), False, 2, False)

        'Calculate.
        Dim lnNumberOfPayments As Single
        Try
            ' This computes n = ln(1 + FV·r / P) / ln(1 + r). With FV 1000, r 0.005 and P 100,
            ' that is ln(1.05) / ln(1.005) ≈ 0.04879 / 0.0049875 ≈ 9.78 periods. Because every
            ' input was already checked to be positive, both logarithms receive arguments above 1.
            lnNumberOfPayments = CSng(System.Math.Log(1 + ((lnValue * lnRate) / lnPayment)))
            lnNumberOfPayments = CSng(lnNumberOfPayments / System.Math.Log(1 + lnRate))
        Catch ex As Exception
            Dim loError As New C_DisplayError("Calculation failed with the given values", "Error", False)
            Me.lblPayment.Focus() 'Set the focus to avoid a loop on the textbox's validating function
            Exit Sub
        End Try

        'Show the result
        Me.txtCalculatedValue.Text = loString.MoneyFormat(Convert.ToDecimal(lnNumberOfPayments), True, 2, False)
        Me.picCalculate.Enabled = False
        Me.picCopy.Enabled = True

        'Set the focus to avoid a loop on the textbox's validating function
        Me.lblPayment.Focus()
    End Sub
    Private Sub ClearCalculatedValue()
        Me.txtCalculatedValue.Text = ""
        Me.picCalculate.Enabled = True
        Me.picCopy.Enabled = False
    End Sub
    Private Sub CopyIt()
        'Output the result to the clipboard
        Dim loString As New C_StringMethods
        ' DecimalFromText removes the money formatting, so the clipboard gets a plain number
        ' rather than the displayed text.
        loString.CopyToClipboard(loString.DecimalFromText(Me.txtCalculatedValue.Text).ToString, "")

        'Set the focus to avoid a loop on the textbox's validating function
        Me.lblPayment.Focus()
    End Sub
    Private Sub SetValueLabel()
        Me.mtValueText = "Future"
        Me.lblValue.Text = Me.mtValueText & " value"
        ' Changing the label also clears any earlier result, which leaves the form in its
        ' ready-to-calculate state when it loads.
        Me.ClearCalculatedValue()
    End Sub
End Class
