''' <summary>
''' A form that works out a simple-interest future value from a present value, an annual percentage
''' rate and a count of months or years. The three input boxes send keystrokes and Ctrl+V pastes
''' through a shared numeric-textbox helper. Any edit to an input or to the months/years choice
''' clears the result, enables Calculate and disables Copy. A successful calculation fills the
''' result, disables Calculate and enables Copy, so the two buttons take turns. Load sets the labels
''' and starts the form in the cleared state.
''' </summary>
Public Class F_SimpleInterest

    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' These defaults are the reverse of what SetValueLabel assigns on load; mtValueText then names
    ''' the input in the zero-value error message.
    ''' </summary>
    Private mtValueText As String = "Future"
    Private mtCalcText As String = "Present"

    Private Sub F_SimpleInterest_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Select Case True takes the first true branch, so Escape closes the form only while
        ' Control is not held.
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Is = Keys.V
                        Dim tcName As String = Me.ActiveControl.Name
                        Select Case tcName
                            Case Is = "txtValue", "txtRate", "txtPeriods"
                                moNT.ValidateCtrlV(sender, e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_SimpleInterest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetValueLabel()
    End Sub

    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus, txtPeriods.GotFocus, txtRate.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown, txtPeriods.KeyDown, txtRate.KeyDown
        'Used for key down generic checks.
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    ''' <summary>
    ''' Leaving the box rewrites its text as money with two decimals, while an empty box stays
    ''' empty.
    ''' </summary>
    Private Sub txtValue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        If Me.txtValue.TextLength > 0 Then
            Dim oSM As New C_StringMethods
            Me.txtValue.Text = oSM.MoneyFormat(oSM.DecimalFromText(Me.txtValue.Text), False, 2, False)
        End If
    End Sub

    Private Sub CalculateIt()

        'If we can't calculate stop now.
        If txtValue.TextLength <= 0 Then txtValue.Text = "0"
        ' CleanString must run before each OriginalDecimalPlaces read, because that property
        ' reflects the most recently cleaned string.
        Dim oCNS As New C_CleanNumericString
        Dim nValue As Double = Convert.ToDouble(oCNS.CleanString(txtValue.Text, False))
        Dim oMath As New C_Math
        ' The value is rounded away from zero to the decimal places that were typed. An empty box
        ' became "0", which fails the check below and shows the error message.
        nValue = Math.Round(CDec(nValue), oCNS.OriginalDecimalPlaces, MidpointRounding.AwayFromZero)
        If nValue <= 0 Then
            Dim tcMessage As String = "The " & mtValueText & " Value must be more than zero"
            Dim oError As New C_DisplayError(tcMessage, "Error", False)
            Me.txtValue.Focus()
            Exit Sub
        End If

        Dim oSM As New C_StringMethods
        txtValue.Text = oSM.MoneyFormat(Convert.ToDecimal(nValue), False, 2, False)

        ' An empty rate becomes zero, which is allowed and makes the result equal the present
        ' value.
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        Dim nRate As Double = Convert.ToSingle(oCNS.CleanString(txtRate.Text, False))
        nRate = oMath.RoundSingle(nRate, oCNS.OriginalDecimalPlaces)
        ' The rate is read as a percentage: 6 becomes 0.06 and 0.5 becomes 0.005.
        nRate /= 100
        ' Dividing by 12 gives a monthly rate to match periods counted in months, so 6 becomes
        ' 0.005.
        nRate /= 12

        If txtPeriods.TextLength <= 0 Then
            Dim oError As New C_DisplayError("Number of periods is required", "Error", False)
            Me.txtPeriods.Focus()
            Exit Sub
        End If

        ' A blank periods box has already exited above, so this check catches only zero and
        ' negative counts.
        Dim nAdjustTo As Double = Convert.ToSingle(oCNS.CleanString(txtPeriods.Text, False))
        nAdjustTo = oMath.RoundSingle(nAdjustTo, oCNS.OriginalDecimalPlaces)
        If nAdjustTo <= 0 Then
            Dim oError As New C_DisplayError("The number of periods must be more than zero", "Error", False)
            Me.txtPeriods.Focus()
            Exit Sub
        End If

        'If year radio box is checked then convert periods to months.
        If rdoYears.Checked Then nAdjustTo *= 12

        'A = P + PRT
        Dim nCalcValue As Double
        Try
            ' For example, a value of 1000, a rate of 6 and 2 years give 1000 + 1000 × 0.005 × 24
            ' = 1120.
            nCalcValue = nValue + (nValue * nRate * nAdjustTo)
        Catch ex As Exception
            Dim oError As New C_DisplayError("Calculation failed with the given values", "Error", False)
            Me.lblPeriods.Focus()
            Exit Sub
        End Try

        'Set the value and change the buttons.
        Me.txtCalculatedValue.Text = oSM.MoneyFormat(Convert.ToDecimal(nCalcValue), False, 2, False)
        Me.picCalculate.Enabled = False
        Me.picCopy.Enabled = True
        Me.lblPeriods.Focus()

    End Sub

    ''' <summary>
    ''' Every input change runs this, so no result stays on screen once its inputs differ.
    ''' </summary>
    Private Sub ClearCalculatedValue()
        Me.txtCalculatedValue.Text = ""
        Me.picCalculate.Enabled = True
        Me.picCopy.Enabled = False
    End Sub

    Private Sub CopyIt()
        Dim oSM As New C_StringMethods
        ' The money-formatted result is parsed back to a decimal, so the clipboard receives a
        ' plain number.
        oSM.CopyToClipboard(oSM.DecimalFromText(txtCalculatedValue.Text).ToString, "")
        Me.lblPeriods.Focus()
    End Sub

    Private Sub SetValueLabel()
        mtValueText = "Present"
        mtCalcText = "Future"
        Me.lblValue.Text = mtValueText & " value"
        Me.lblCalculatedValue.Text = mtCalcText & " value"
        ClearCalculatedValue()
    End Sub

End Class
