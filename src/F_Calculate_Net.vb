''' <summary>
''' A dialog that computes a net hourly rate in one of three modes chosen by radio buttons, and
''' writes the result into txtNetHourlyRate. Every edit in the seven input boxes and every mode
''' switch calls CalculateNet. That method reads the current mode and all inputs and passes them to
''' C_NetHourlyRate. The mbLoadingForm flag keeps those calls inert until the form is shown. OK
''' returns DialogResult.OK only when a result exists, while Escape always cancels.
''' </summary>
Public Class F_Calculate_Net

    ''' <summary>
    ''' Starts True and is cleared only in the Shown handler, so TextChanged and CheckedChanged
    ''' events raised while the form initializes do not run a calculation.
    ''' </summary>
    Private mbLoadingForm As Boolean = True

    ''' <summary>
    ''' One shared instance serves the keystroke checks for all seven input boxes.
    ''' </summary>
    Private moNT As New C_NumericTextbox


    ' ********************************************************************************************
    '   Form hotkeys
    ' ********************************************************************************************
    Private Sub F_Calculate_Net_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' Ctrl combinations are handled separately, so Ctrl+Escape does not close the form.
        If e.Control Then

            Select Case e.KeyCode

                Case Keys.V      '   Disable CTRL-V (Paste)

                    ' Paste is blocked only in the seven input boxes, so text reaches them only
                    ' through keystrokes that Textbox_KeyDown hands to moNT; other controls still
                    ' accept Ctrl-V.
                    Select Case Me.ActiveControl.Name

                        Case "txtHours", "txtGrossHourlyRate", "txtDeductionsPercent", "txtPaycheckAmount", "txtPaycheckCalcGrossRate", "txtPaycheckCalcNetAmt", "txtPaycheckCalcGrossAmt"
                            e.SuppressKeyPress = True
                            Exit Select

                    End Select
            End Select

        Else

            Select Case e.KeyCode

                Case Keys.Escape

                    ' Suppressing the key keeps it from also reaching the active control before
                    ' the form closes.
                    e.SuppressKeyPress = True
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()

            End Select

        End If


    End Sub
    ' ********************************************************************************************
    '   Form is shown
    ' ********************************************************************************************
    Private Sub F_Calculate_Net_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        mbLoadingForm = False

    End Sub
    ' ********************************************************************************************
    '   User clicks OK to enter the calculated rate
    ' ********************************************************************************************
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' An empty result box means nothing was calculated, so the caller sees Cancel instead of
        ' OK.
        If Me.txtNetHourlyRate.TextLength > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()

    End Sub
    ' ********************************************************************************************
    '   User selects calculation using the Paycheck amount and gross hourly rate
    ' ********************************************************************************************
    Private Sub rdoPaycheckCalcGross_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPaycheckCalcGross.CheckedChanged

        ' CheckedChanged fires on unchecking as well as checking, so only the newly checked button
        ' acts. Clearing the other two fires their handlers, and each exits at its own Checked
        ' test.
        If Me.rdoPaycheckCalcGross.Checked Then
            ' Disable other calculation choices
            Me.rdoPaycheckAmount.Checked = False
            Me.rdoGrossHourlyRate.Checked = False
            ' Recalculate the output
            Call Me.CalculateNet()
            ' Focus goes to the first input of the chosen mode, and the GotFocus handler then
            ' selects its text.
            Me.txtPaycheckCalcGrossRate.Focus()
        End If

    End Sub
    ' ********************************************************************************************
    '   User selects calculation using the Paycheck amount and hours worked
    ' ********************************************************************************************
    Private Sub rdoPaycheckAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPaycheckAmount.CheckedChanged

        ' Same pattern as the paycheck-and-gross handler: the guard stops the cascade from the
        ' other buttons being cleared.
        If Me.rdoPaycheckAmount.Checked Then
            ' Disable other calculation choices
            Me.rdoPaycheckCalcGross.Checked = False
            Me.rdoGrossHourlyRate.Checked = False
            ' Recalculate the output
            Call Me.CalculateNet()
            Me.txtPaycheckAmount.Focus()
        End If

    End Sub
    ' ********************************************************************************************
    '   User selects calculation using the Gross hourly rate
    ' ********************************************************************************************
    Private Sub rdoGrossHourlyRate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoGrossHourlyRate.CheckedChanged

        ' Same guarded pattern, and this one feeds the DeductionPercent mode in CalculateNet.
        If Me.rdoGrossHourlyRate.Checked Then
            ' Disable other calculation choices
            Me.rdoPaycheckCalcGross.Checked = False
            Me.rdoPaycheckAmount.Checked = False
            ' Recalculate the output
            Call Me.CalculateNet()
            Me.txtGrossHourlyRate.Focus()
        End If

    End Sub
    ' ********************************************************************************************
    '   User gets focus in a text box
    ' ********************************************************************************************
    Private Sub Textbox_GotFocus(sender As Object, e As EventArgs) Handles txtPaycheckCalcNetAmt.GotFocus, txtPaycheckCalcGrossRate.GotFocus, txtPaycheckCalcGrossAmt.GotFocus, txtPaycheckAmount.GotFocus, txtHours.GotFocus, txtGrossHourlyRate.GotFocus, txtDeductionsPercent.GotFocus

        ' Selecting the whole text lets the next typed value replace the old one instead of being
        ' appended.
        CType(sender, TextBox).SelectAll()

    End Sub
    ' ********************************************************************************************
    '   User presses a key in a text box
    ' ********************************************************************************************
    Private Sub Textbox_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPaycheckCalcNetAmt.KeyDown, txtPaycheckCalcGrossRate.KeyDown, txtPaycheckCalcGrossAmt.KeyDown, txtPaycheckAmount.KeyDown, txtHours.KeyDown, txtGrossHourlyRate.KeyDown, txtDeductionsPercent.KeyDown

        With Me.moNT
            ' Every input box goes through the same helper with the same two flags, so they all
            ' accept the same keystrokes.
            .ValidateKeystroke(CType(sender, TextBox), e, False, True)
        End With

    End Sub
    ' ********************************************************************************************
    '   User changes the text in a text box
    ' ********************************************************************************************
    Private Sub Textbox_TextChanged(sender As Object, e As EventArgs) Handles txtPaycheckCalcNetAmt.TextChanged, txtPaycheckCalcGrossRate.TextChanged, txtPaycheckCalcGrossAmt.TextChanged, txtPaycheckAmount.TextChanged, txtHours.TextChanged, txtGrossHourlyRate.TextChanged, txtDeductionsPercent.TextChanged

        ' Calculate the amount
        Me.CalculateNet()

    End Sub
    ' ********************************************************************************************
    '   User leaves a text box
    ' ********************************************************************************************
    Private Sub Textbox_LostFocus(sender As Object, e As EventArgs) Handles txtPaycheckCalcNetAmt.LostFocus, txtPaycheckCalcGrossRate.LostFocus, txtPaycheckCalcGrossAmt.LostFocus, txtPaycheckAmount.LostFocus, txtGrossHourlyRate.LostFocus

        ' Only the five money boxes are reformatted; txtHours and txtDeductionsPercent keep their
        ' text as typed.
        Dim oSM As New C_StringMethods
        With CType(sender, TextBox)
            ' Writing Text here raises TextChanged, so leaving a money box triggers one more
            ' recalculation with the reformatted value.
            .Text = oSM.MoneyFormat(oSM.DecimalFromText(.Text), True, 2, False)
        End With

    End Sub
    ' ********************************************************************************************
    '   Calculate the net hourly rate
    ' ********************************************************************************************
    Private Sub CalculateNet()

        Dim oType As C_NetHourlyRate.calcType
        ' Returns silently during loading, leaving txtNetHourlyRate untouched.
        If Not Me.mbLoadingForm Then
            If Me.rdoPaycheckCalcGross.Checked Then
                oType = C_NetHourlyRate.calcType.Paycheck
            ElseIf Me.rdoGrossHourlyRate.Checked Then
                oType = C_NetHourlyRate.calcType.DeductionPercent
            Else
                ' This branch covers rdoPaycheckAmount and also the case where no button is
                ' checked.
                oType = C_NetHourlyRate.calcType.PaycheckWithNoOvertime
            End If
            Dim oSM As New C_StringMethods
            Dim oNet As C_NetHourlyRate
            ' All seven boxes are parsed and passed on every call, whatever the mode, so the
            ' constructor receives the mode together with the full set of values.
            oNet = New C_NetHourlyRate(oType, oSM.DecimalFromText(Me.txtPaycheckCalcGrossRate.Text), oSM.DecimalFromText(Me.txtPaycheckCalcGrossAmt.Text), oSM.DecimalFromText(Me.txtPaycheckCalcNetAmt.Text), oSM.DecimalFromText(Me.txtGrossHourlyRate.Text), oSM.DecimalFromText(Me.txtDeductionsPercent.Text), oSM.DecimalFromText(Me.txtPaycheckAmount.Text), oSM.DecimalFromText(Me.txtHours.Text))
            ' txtNetHourlyRate is not among the handled boxes, so this assignment does not call
            ' CalculateNet again.
            Me.txtNetHourlyRate.Text = oNet.HourlyRate
        End If

    End Sub

End Class
