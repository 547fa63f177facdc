''' <summary>
''' Dialog for calculating the Doubling Time.
''' </summary>
Public Class F_DoublingTime

    ''' <summary>
    ''' Used to clean any Numeric TextBox.
    ''' </summary>
    Private moNT As New C_NumericTextbox

    ''' <summary>
    '''Catches hotkeys before the ActiveControl gets to see them.
    ''' </summary>
    Private Sub F_DoublingTime_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V is handed to moNT.ValidateCtrlV only when txtRate has focus, and Escape without
        ' Ctrl closes the dialog.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtRate"
                                moNT.ValidateCtrlV(DirectCast(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub


    Private Sub F_DoublingTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The populator is not kept after this line, so anything it does to cmbIntervals happens
        ' while it is being constructed.
        Dim oListPopulator As New C_Populate_Intervals_Combobox(cmbIntervals, True)
    End Sub

    Private Sub chkSimpleInterest_CheckedChanged(sender As Object, e As EventArgs) Handles chkSimpleInterest.CheckedChanged
        ' Simple interest ignores compounding, so the interval choice is disabled while it is
        ' checked.
        cmbIntervals.Enabled = Not chkSimpleInterest.Checked
        ClearCalculatedValue()
    End Sub

    ''' <summary>
    ''' Any change to an input clears the shown answer, so a displayed result always matches the
    ''' current inputs; the check box therefore clears twice, which is harmless.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtRate.TextChanged, cmbIntervals.SelectedIndexChanged, chkSimpleInterest.CheckedChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    ''' <summary>
    ''' The whole rate is selected on focus, so typing replaces it rather than appending.
    ''' </summary>
    Private Sub TextBoxGetsFocus(sender As Object, e As EventArgs) Handles txtRate.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As KeyEventArgs) Handles txtRate.KeyDown
        moNT.ValidateKeystroke(DirectCast(sender, TextBox), e, False, True)
    End Sub

    Private Sub CalculateIt()
        ' An empty rate becomes "0", which then fails the more-than-zero check below and shows the
        ' error.
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If

        ' Get rid of invalid numeric entries
        Dim oCleanString As New C_CleanNumericString
        Dim fValue As Single = Convert.ToSingle(oCleanString.CleanString(txtRate.Text, False))

        ' Adjust to match what's displayed.
        Dim oMath As New C_Math
        ' The parsed value is rounded to the decimal places the cleaner recorded from the text.
        fValue = oMath.RoundSingle(fValue, oCleanString.OriginalDecimalPlaces)

        ' Convert to a percent, if necessary.
        If fValue <= 0 Then
            Dim oError As New C_DisplayError("The Rate must be more than zero", "Error", False)
            txtRate.Focus()
            Exit Sub
        Else
            ' The rate is read as a percentage, so 7 becomes 0.07 and 0.5 becomes 0.005.
            fValue = fValue / 100
        End If

        ' The selected item's tag gives compoundings per year, and 0 selects the continuous
        ' formula.
        Dim fIntervals As Single = CType(CType(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag, Single)
        Dim fAnswer As Single
        Try
            Select Case chkSimpleInterest.Checked
                Case True
                    ' With simple interest, a 5% rate gives 0.05, so 1 / 0.05 = 20.
                    fAnswer = 1 / fValue
                ' For example, 6% compounded 12 times gives Log(1.005) ≈ 0.0049875, times 12 ≈
                ' 0.05985, and 0.6931 / 0.05985 ≈ 11.58.
                Case False
                    ' If compounded continuously, it's just Log(2)/Rate...
                    If fIntervals = 0 Then
                        ' For example, 5% continuous gives 0.6931 / 0.05 ≈ 13.86.
                        fAnswer = Math.Log(2) / fValue
                    Else
                        ' ...Otherwise, it's Log(2)/(n * Log(1 + Rate/n)) for n compoundings a year
                        fAnswer = Math.Log(2) / (fIntervals * Math.Log(1 + fValue / fIntervals))
                    End If
            End Select
        Catch ex As Exception
            ' On failure the answer stays cleared, so Copy remains disabled.
            Dim oError As New C_DisplayError("Calculation failed with the given values", "Error", False)
            lblRate.Focus()
            Exit Sub
        End Try

        Dim oStringMethods As New C_StringMethods

        txtCalculatedValue.Text = oStringMethods.MoneyFormat(Convert.ToDecimal(fAnswer), True, 2, False)

        ' Calculate stays disabled until an input change calls ClearCalculatedValue, and Copy is
        ' enabled only while an answer is shown.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblRate.Focus()
    End Sub

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies txtCalculatedValue.Text to the Clipboard
    ''' </summary>
    Private Sub CopyIt()
        Dim oStringMethods As New C_StringMethods
        ' The number parsed back from the formatted text is copied, not the display string itself.
        oStringMethods.CopyToClipboard(oStringMethods.DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblRate.Focus()
    End Sub

End Class
