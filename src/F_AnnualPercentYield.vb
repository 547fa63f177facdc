Public Class F_AnnualPercentYield

    Private moNT As New C_NumericTextbox

    ' Event Handlers
    Private Sub F_AnnualPercentYield_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' If CTRL+V intended for appropriate textbox

        If e.Control = True Then

            Select Case e.KeyCode

                Case Keys.V
                    ' Which control has focus?

                    Select Case Me.ActiveControl.Name

                        Case "txtRate"
                            Call moNT.ValidateCtrlV(sender, e)
                            Exit Sub

                    End Select

            End Select

        Else

            ' If pressing Escape
            Select Case e.KeyCode

                ' KeyPreview is True, so Escape closes the dialog whichever control has focus.
                Case Keys.Escape
                    Me.Close()

            End Select
        End If

    End Sub

    Private Sub F_AnnualPercentYield_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate Compounding Intervals combobox
        Dim clsPCB As New C_Populate_Intervals_Combobox(cmbIntervals, False)

    End Sub

    ''' <summary>
    ''' Any input change clears the result, so Copy can never put a value on the clipboard that no
    ''' longer matches the inputs.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIntervals.SelectedIndexChanged, txtRate.TextChanged, nudDecimalPlaces.ValueChanged

        Call ClearCalculatedValue()

    End Sub

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click

        Call CalculateIt()

    End Sub

    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click

        Call CopyIt()

    End Sub

    Private Sub TextBoxGetsFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.GotFocus

        ' Select all text in textbox
        CType(sender, TextBox).SelectAll()

    End Sub

    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown

        ' Validate keystroke
        moNT.ValidateKeystroke(sender, e, False, True)

    End Sub

    Private Sub CalculateIt()

        ' TO calculate APY
        ' APY = ((1 + r/n)^n - 1) * 100
        '       WHERE r = annual nominal interest rate
        '             n = compounding interval

        ' Variables
        Dim sCalculatedValue As Double

        ' (interest rate)
        Dim sRate As Double
        Dim sCompoundingIntervals As Single

        ' Objects
        Dim objStr As C_StringMethods
        Dim iDecimalPlaces As Integer

        ' An empty rate is treated as zero so the conversion always gets a number. Setting Text
        ' fires TextChanged, which clears any old result first.
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If

        ' Populate annual nominal interest rate
        Dim objCNS As New C_CleanNumericString
        sRate = Convert.ToSingle(objCNS.CleanString(txtRate.Text, False))

        ' Use original decimal places
        Dim objMath As New C_Math
        ' Rounds to the decimal places the user typed. After this, the value is read as a
        ' percent and divided by 100, so 5 becomes 0.05 and 0.5 becomes 0.005.
        sRate = objMath.RoundSingle(sRate, objCNS.OriginalDecimalPlaces)

        ' Interest rates (Double)
        ' If a non-zero rate was entered
        If sRate <> 0.0F Then

            ' Convert numerator to percent
            sRate = sRate / 100.0F

        End If

        ' Populate compounding interval
        sCompoundingIntervals = CType(CType(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag, Single)
        ' (n)

        ' Populate decimal places value
        iDecimalPlaces = nudDecimalPlaces.Value

        ' Worked example: 5 with 12 periods per year gives (1 + 0.05/12)^12 - 1 = 0.051162, shown
        ' as 5.116 at 3 decimal places. On failure the result stays empty and Copy stays disabled.
        Try

            ' Calculate

            sCalculatedValue = Math.Round((((1 + (sRate / sCompoundingIntervals)) ^
                                          sCompoundingIntervals) - 1) * 100.0#,
                                          iDecimalPlaces)

        Catch oex As Exception
            Dim objDE As New C_DisplayError("Calculation failed with the given values", "Error", False)
            lblRate.Focus()

            ' Exit procedure
            Exit Sub

        End Try

        objStr = New C_StringMethods


        ' Populate calculated value textbox
        txtCalculatedValue.Text = objStr.MoneyFormat(sCalculatedValue, True, nudDecimalPlaces.Value, False)

        ' New button control
        picCalculate.Enabled = False
        ' Calculate stays disabled until an input changes, and Copy is enabled only while a result
        ' is shown.
        picCopy.Enabled = True

        ' Change focus (removes focus from button, thereby preventing keystrokes from being captured by button)
        lblRate.Focus()

    End Sub

    Private Sub ClearCalculatedValue()

        ' Set calculated value text to empty string
        txtCalculatedValue.Text = ""

        ' New button control
        picCalculate.Enabled = True
        picCopy.Enabled = False

    End Sub

    Private Sub CopyIt()

        ' Strips the display formatting so the clipboard gets a plain number.
        Dim objCNS As New C_CleanNumericString(txtCalculatedValue.Text, "")

        ' Place calculated value on clipboard
        Clipboard.SetText(objCNS.CleanedString)

        ' Change focus (removes focus from button, thereby preventing keystrokes from being captured by button)
        lblRate.Focus()

    End Sub


End Class
