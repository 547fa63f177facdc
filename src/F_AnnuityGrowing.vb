''' <summary>
''' Computes the future value of a growing annuity from a first payment, an annual interest rate, an
''' annual growth rate, a period count and a due-at choice, then shows the result and can copy it.
''' Any change to an input clears the shown result, so a displayed value always matches the current
''' inputs. The calculate and copy pictures alternate: a successful calculation disables calculate
''' and enables copy, and clearing does the reverse. Paste and keystroke checks go through the
''' shared moNT helper.
''' </summary>
Public Class F_AnnuityGrowing

    ''' <summary>
    ''' Shared helper for paste and keystroke filtering, so one instance serves every input box.
    ''' </summary>
    Dim moNT As C_NumericTextbox = New C_NumericTextbox
    ''' <summary>
    ''' Label prefix for the result, set to "Future" when the form loads.
    ''' </summary>
    Dim mtCalcText As String = "Present"

#Region "FORM EVENTS"

    ''' <summary>
    ''' With Ctrl held, only Ctrl+V in the four input boxes is checked. Without Ctrl, Escape closes
    ''' the form.
    ''' </summary>
    Private Sub F_GrowingAnnuity_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V

                        Select Case Me.ActiveControl.Name
                            Case "txtFirstPayment", "txtRate", "txtGrowthRate", "txtPeriods"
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

    ''' <summary>
    ''' The item order matters because CalculateIt treats index 0 as an annuity due. The default is
    ''' index 1, which is ordinary.
    ''' </summary>
    Private Sub F_GrowingAnnuity_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Beginning (Due)")
        cmbDueAt.Items.Add("End (Ordinary)")
        cmbDueAt.SelectedIndex = 1    'default to end
        SetValueLabel()

    End Sub


    ''' <summary>
    ''' Clearing on every input change stops a stale result from being copied.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles cmbDueAt.SelectedIndexChanged, txtRate.TextChanged, txtPeriods.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, txtFirstPayment.TextChanged, txtGrowthRate.TextChanged

        ClearCalculatedValue()

    End Sub


    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click

        CalculateIt()

    End Sub


    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click

        CopyIt()

    End Sub

    Private Sub TextBoxGetsFocus(sender As Object, e As EventArgs) Handles txtPeriods.GotFocus, txtFirstPayment.GotFocus, txtRate.GotFocus

        CType(sender, TextBox).SelectAll()

    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtFirstPayment.KeyDown, txtPeriods.KeyDown, txtRate.KeyDown

        moNT.ValidateKeystroke(sender, e, False, True)

    End Sub

    ''' <summary>
    ''' Reformats the payment to two-decimal money text on leaving the box. An empty box is left
    ''' unchanged.
    ''' </summary>
    Private Sub txtFirstPayment_LostFocus(sender As Object, e As EventArgs) Handles txtFirstPayment.LostFocus

        If txtFirstPayment.TextLength > 0 Then
            Dim oSS As C_StringMethods = New C_StringMethods
            txtFirstPayment.Text = oSS.MoneyFormat(oSS.DecimalFromText(txtFirstPayment.Text), False, 2, False)
        End If

    End Sub

#End Region

#Region "PROCEDURES"

    ''' <summary>
    ''' Example: payment 100, rate 12, growth 0 and 1 year give r = 0.01, g = 0 and n = 12. The
    ''' result is 100 × (1.126825 − 1) / 0.01 = 1268.25, or 1280.93 when due at the beginning.
    ''' </summary>
    Private Sub CalculateIt()


        ' An empty payment becomes "0", which then fails the more-than-zero check below.
        If (txtFirstPayment.TextLength <= 0) Then
            txtFirstPayment.Text = "0"
        End If

        Dim oCC As C_CleanNumericString = New C_CleanNumericString
        ' The value passes through Single, so only Single precision survives. It is then rounded
        ' to the decimal places the cleaner found in the text.
        Dim r4PMT As Double = Convert.ToSingle(oCC.CleanString(txtFirstPayment.Text, False))
        Dim oM As C_Math = New C_Math
        r4PMT = oM.RoundSingle(r4PMT, oCC.OriginalDecimalPlaces)

        If r4PMT <= 0 Then
            Dim dummy As C_DisplayError = New C_DisplayError("The Payment must be more than zero", "Error", False)
            txtFirstPayment.Focus()
            Exit Sub
        End If
        Dim oSS As C_StringMethods = New C_StringMethods
        ' Writing the text raises TextChanged and clears the result, which is harmless because the
        ' result is only set at the end.
        txtFirstPayment.Text = oSS.MoneyFormat(Convert.ToDecimal(r4PMT), False, 2, False)


        'Validate Rate
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If
        Dim r4RateYr As Double = Convert.ToSingle(oCC.CleanString(txtRate.Text, False))
        r4RateYr = oM.RoundSingle(r4RateYr, oCC.OriginalDecimalPlaces)
        ' The rate is read as a percent, so 5 becomes 0.05 and 0.5 becomes 0.005.
        r4RateYr = r4RateYr / 100
        ' The monthly rate is a nominal split of the annual rate, not a compounded one.
        Dim r4RateMth As Double = r4RateYr / 12

        'Validate growth Rate
        If txtGrowthRate.TextLength <= 0 Then
            ' Unlike the period count, an empty growth rate is simply treated as zero.
            txtGrowthRate.Text = "0"
        End If
        Dim r4RateGrowthYr As Double = Convert.ToSingle(oCC.CleanString(txtGrowthRate.Text, False))
        r4RateGrowthYr = oM.RoundSingle(r4RateGrowthYr, oCC.OriginalDecimalPlaces)
        r4RateGrowthYr = r4RateGrowthYr / 100
        Dim r4RateGrowthMth As Double = r4RateGrowthYr / 12

        'validate periods
        If txtPeriods.TextLength <= 0 Then
            Dim dummy As C_DisplayError = New C_DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        Dim r4Periods As Double = Convert.ToSingle(oCC.CleanString(txtPeriods.Text, False))
        r4Periods = oM.RoundSingle(r4Periods, oCC.OriginalDecimalPlaces)
        If r4Periods <= 0 Then
            Dim dummy As C_DisplayError = New C_DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        Else
            ' When months are chosen, the count stays as typed. Fractional periods pass, because
            ' the count is rounded to its own decimal places, not to whole numbers.
            If rdoYears.Checked = True Then r4Periods *= 12      'convert to months. All factors are now monthly.
        End If

        Dim r4NetResult As Double = 0
        Try
            ' Equal monthly rates would make the divisor below zero, so the limit form n * PMT *
            ' (1 + r)^(n - 1) is used instead. The test is exact Double equality.
            If r4RateGrowthMth = r4RateMth Then
                r4NetResult = CDbl(r4PMT * r4Periods * (1 + r4RateMth) ^ (r4Periods - 1))
            Else
                ' This computes PMT × ((1 + r)^n − (1 + g)^n) / (r − g), with both rates monthly.
                r4NetResult = CDbl(r4PMT * ((((1 + r4RateMth) ^ r4Periods) - ((1 + r4RateGrowthMth) ^ r4Periods)) / (r4RateMth - r4RateGrowthMth)))
            End If
            ' An annuity due earns one more month of interest on every payment.
            If cmbDueAt.SelectedIndex = 0 Then
                r4NetResult *= (1 + r4RateMth)
            End If
        Catch ex As Exception
            ' Any exception in the formula block leaves the result box empty and the calculate
            ' picture still enabled.
            Dim dummy As C_DisplayError = New C_DisplayError("Calculation failed with the given values", "Error", False)
            lblFirstPayment.Focus()
            Exit Sub
        End Try


        txtCalculatedValue.Text = oSS.MoneyFormat(Convert.ToDecimal(r4NetResult), False, 2, False)
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblFirstPayment.Focus()

    End Sub

    Private Sub ClearCalculatedValue()

        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False

    End Sub

    Private Sub CopyIt()

        Dim oSS As C_StringMethods = New C_StringMethods
        ' The clipboard gets the plain decimal text, without the money formatting shown on screen.
        oSS.CopyToClipboard(oSS.DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblFirstPayment.Focus()

    End Sub

    Private Sub SetValueLabel()

        ' Calling ClearCalculatedValue here sets the initial state, with calculate enabled and
        ' copy disabled.
        mtCalcText = "Future"
        lblCalculatedValue.Text = mtCalcText & " value"
        ClearCalculatedValue()
    End Sub

#End Region

End Class
