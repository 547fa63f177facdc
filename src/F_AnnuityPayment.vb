' Works out the monthly payment that builds up a target future value, with payments at the
' beginning (due) or end (ordinary) of each month. Inputs are a value, an annual percentage rate
' and a period count in years or months. Any edit to an input, the unit or the timing clears the
' shown result and re-enables calculate. A successful calculation disables calculate and enables
' copy. A shared numeric-textbox helper screens keystrokes and Ctrl+V pastes, and Escape closes
' the form.
Imports System.Math

Public Class F_AnnuityPayment
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Fills the word in the negative-value error message; SetValueLabel replaces it with "Future"
    ''' at load.
    ''' </summary>
    Private mtCalcText As String = "Present"

    Private Sub F_AnnuityPaymentOrdinaryDue_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V is sent to the paste validator only when the active control has one of the listed
        ' names; other controls paste unchecked.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtCalculatedValue", "txtPeriods", "txtRate"
                                Dim loTextbox As TextBox = DirectCast(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(loTextbox, e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_AnnuityPaymentOrdinaryDue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Beginning (Due)")
        cmbDueAt.Items.Add("End (Ordinary)")
        ' CalculateIt relies on this order: index 0 is due and index 1 is ordinary, the default.
        cmbDueAt.SelectedIndex = 1

        SetValueLabel()
    End Sub

    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtValue.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, rdoYears.CheckedChanged, rdoMonths.CheckedChanged, cmbDueAt.SelectedIndexChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextBoxGetsFocus(sender As Object, e As System.EventArgs) Handles txtValue.GotFocus, txtRate.GotFocus, txtPeriods.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown, txtRate.KeyDown, txtPeriods.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' An empty box is left empty rather than formatted, so CalculateIt later treats it as 0.
        If txtValue.TextLength > 0 Then
            Dim lo As New C_StringMethods
            txtValue.Text = lo.MoneyFormat(lo.DecimalFromText(txtValue.Text), False, 2, False)
        End If
    End Sub

    Private Sub CalculateIt()
        Dim lnVal, lnRate, lnPeriods As Double
        Dim loCCN As New C_CleanNumericString
        Dim lmMath As New C_Math
        Dim lnPayment As Double = 0

        If txtValue.TextLength <= 0 Then
            txtValue.Text = "0"
        End If
        lnVal = loCCN.CleanString(txtValue.Text, False)
        ' Rounds to as many decimal places as were typed.
        lnVal = Math.Round(CDec(lnVal), loCCN.OriginalDecimalPlaces, MidpointRounding.AwayFromZero)
        If lnVal < 0 Then
            Dim loError As New C_DisplayError("The " & mtCalcText & " Value cannot be less than zero", "Error", False)
            txtValue.Focus()
            Exit Sub
        End If
        Dim loStringMethod As New C_StringMethods
        txtValue.Text = loStringMethod.MoneyFormat(lnVal, False, 2, False)

        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If
        lnRate = loCCN.CleanString(txtRate.Text, False)
        lnRate = lmMath.RoundSingle(lnRate, loCCN.OriginalDecimalPlaces)
        ' The rate is read as a percentage, so 6 gives 0.06 and 0.5 gives 0.005; then it becomes
        ' monthly, e.g. 0.06 / 12 = 0.005.
        lnRate /= 100
        lnRate /= 12

        ' Unlike value and rate, which default to 0, the period count must be entered.
        If txtPeriods.TextLength <= 0 Then
            Dim loError As New C_DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        lnPeriods = loCCN.CleanString(txtPeriods.Text, False)
        lnPeriods = lmMath.RoundSingle(lnPeriods, loCCN.OriginalDecimalPlaces)
        If lnPeriods <= 0 Then
            Dim loError As New C_DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        ' Converts years to months to match the monthly rate, e.g. 5 years becomes 60 periods.
        If rdoYears.Checked = True Then
            lnPeriods *= 12
        End If

        Try
            ' Example: value 1000, rate 12, 12 months gives r = 0.01, and 1.01^12 - 1 ≈ 0.126825,
            ' so the ordinary payment is 10 / 0.126825 ≈ 78.85.
            If lnRate > 0 Then
                Select Case cmbDueAt.SelectedIndex
                    Case 0
                        ' For payments due at the start, each payment earns one extra period, so
                        ' the ordinary payment is divided by 1 + r: 78.85 / 1.01 ≈ 78.07.
                        lnPayment = lnVal * (lnRate / (((1 + lnRate) ^ (lnPeriods)) - 1) * (1 / (1 + lnRate)))
                    Case 1
                        lnPayment = lnVal * lnRate / (((1 + lnRate) ^ (lnPeriods)) - 1)
                End Select
            Else
                ' A rate of zero or below skips the formula and splits the value evenly, e.g. 1200
                ' over 12 months gives 100.
                lnPayment = lnVal / lnPeriods
            End If
        Catch ex As Exception
            Dim loError As New C_DisplayError("Calculation failed with the given values", "Error", False)
            lblPayment.Focus()
            Exit Sub
        End Try

        txtCalculatedValue.Text = loStringMethod.MoneyFormat(lnPayment, False, 2, False)
        ' Calculate stays disabled until a change to an input runs ClearCalculatedValue.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblPayment.Focus()
    End Sub

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub

    Private Sub CopyIt()
        Dim loString As New C_StringMethods
        ' Copies the number parsed back out of the formatted result, not the displayed money text.
        loString.CopyToClipboard(loString.DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblPayment.Focus()
    End Sub

    Private Sub SetValueLabel()
        mtCalcText = "Future"
        lblCalculatedValue.Text = mtCalcText & " value"
        ClearCalculatedValue()
    End Sub
End Class
