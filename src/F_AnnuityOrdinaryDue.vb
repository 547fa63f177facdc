Public Class F_AnnuityOrdinaryDue
    Private moNT As New C_NumericTextbox
    Private mtCalcText As String = "Future"

    '! <summary>
    '!   Close the form if the Escape key is pressed
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Contains the key that was pressed.</param>
    Private Sub F_Annuity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+V is checked only in the three input boxes. Escape closes the form only when Ctrl
        ' is not held.
        Select Case e.Control
            Case True

                Select e.KeyCode
                    Case Keys.V
                        Select Me.ActiveControl.Name
                            Case "txtPayment", "txtPeriods", "txtRate"
                                Dim oActiveTextbox As TextBox = CType(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(oActiveTextbox, e)
                        End Select

                End Select

            Case False
                If e.KeyCode = Keys.Escape Then Me.Close()
        End Select
    End Sub

    '! <summary>
    '!   Prepare the form
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Not used</param>
    Private Sub F_Annuity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Beginning (Due)")
        cmbDueAt.Items.Add("End (Ordinary)")
        ' Defaults to "End (Ordinary)".
        cmbDueAt.SelectedIndex = 1
        SetValueLabel()
    End Sub

    '! <summary>
    '!   Clear the calculated value if something changes
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Not used</param>
    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayment.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, cmbDueAt.SelectedIndexChanged
        ' Any input change drops the old result and re-enables Calculate, so a stale value can
        ' never be copied.
        ClearCalculatedValue()
    End Sub

    '! <summary>
    '!   Calculate the result when user clicks the calculate button
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Not used</param>
    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    '! <summary>
    '!   Copy the result when user clicks the Copy button
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Not used</param>
    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    '! <summary>
    '!   Select all the text in the textbox when one gets into the focus
    '! </summary>
    '! <param name="sender">Contains a reference to the textbox that gets the focus</param>
    '! <param name="e">Not used</param>
    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPayment.GotFocus, txtPeriods.GotFocus, txtRate.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    '! <summary>
    '!   Process keydowns
    '! </summary>
    '! <param name="sender">Contains a reference to the textbox that sent the message</param>
    '! <param name="e">Contains the key that was pressed</param>
    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPayment.KeyDown, txtRate.KeyDown, txtPeriods.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    '! <summary>
    '!   Apply money format to Payment textbox
    '! </summary>
    '! <param name="sender">Not used</param>
    '! <param name="e">Not used</param>
    Private Sub txtPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPayment.LostFocus
        ' Add monetary formating to the payment amount
        If txtPayment.TextLength > 0 Then
            Dim mcSM As New C_StringMethods
            txtPayment.Text = mcSM.MoneyFormat(mcSM.DecimalFromText(txtPayment.Text), False, 2, False)
        End If
    End Sub

    '! <summary>
    '!   Calculate the value
    '! </summary>
    Private Sub CalculateIt()
        ' An empty payment becomes 0 so it is rejected below with a message.
        If txtPayment.TextLength <= 0 Then txtPayment.Text = "0"
        Dim mcCNS As New C_CleanNumericString
        Dim mnPayment As Double = mcCNS.CleanString(txtPayment.Text, False)
        Dim mcMath As New C_Math
        mnPayment = mcMath.RoundSingle(mnPayment, mcCNS.OriginalDecimalPlaces)
        If mnPayment <= 0 Then
            Dim mcDE As New C_DisplayError("The Payment must be more than zero", "Error", False)
            txtPayment.Focus()
            Exit Sub
        End If
        Dim mcSM As New C_StringMethods
        txtPayment.Text = mcSM.MoneyFormat(mnPayment, False, 2, False)

        ' An empty rate becomes 0 and takes the zero-rate branch.
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        ' Input rate is interest PER YEAR in PERCENT ==> convert to rate PER MONTH
        Dim mnRate As Double = mcCNS.CleanString(txtRate.Text, False)
        mnRate = mcMath.RoundSingle(mnRate, mcCNS.OriginalDecimalPlaces)
        ' The rate is read as a percent and divided by 100. It is then split into a monthly
        ' rate, e.g. 6 becomes 0.06, then
        ' 0.005 per month.
        mnRate = mnRate / 100
        mnRate = mnRate / 12

        ' Unlike the rate, an empty period count is an error.
        If txtPeriods.TextLength <= 0 Then
            Dim mcDE As New C_DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        Dim mnPeriod As Double = mcCNS.CleanString(txtPeriods.Text, False)
        mnPeriod = mcMath.RoundSingle(mnPeriod, mcCNS.OriginalDecimalPlaces)
        If mnPeriod <= 0 Then
            Dim mcDE As New C_DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        ' The rate is monthly, so a term in years is turned into months.
        If rdoYears.Checked Then mnPeriod = mnPeriod * 12

        Dim result As Double
        Try
            If mnRate > 0 Then
                ' Future value of an ordinary annuity. Example: payment 100, 12% a year (0.01 a
                ' month), 12 periods gives 100 * (1.01^12 - 1) / 0.01, about 1268.25.
                result = mnPayment * ((((1 + mnRate) ^ mnPeriod) - 1) / mnRate)
                ' Index 0 is "Beginning (Due)" as added in Load, so the item order there must stay
                ' in step with this test. Each payment earns one more month, so the example above
                ' becomes about 1280.93.
                If cmbDueAt.SelectedIndex = 0 Then result *= (1 + mnRate)
            Else
                ' A zero rate would divide by zero above, so the payments are simply summed. Due
                ' and ordinary give the same total here.
                result = mnPayment * mnPeriod
            End If
        Catch ex As Exception
            Dim mcDE As New C_DisplayError("Calculation failed with the given values", "Error", False)
            lblPayment.Focus()
            Exit Sub
        End Try

        txtCalculatedValue.Text = mcSM.MoneyFormat(result, False, 2, False)
        ' Calculate stays disabled until ControlChanged runs again.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblPayment.Focus()
    End Sub

    '! <summary>
    '!   Clear the calculated value
    '! </summary>
    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub

    '! <summary>
    '!   Copy the result
    '! </summary>
    Private Sub CopyIt()
        Dim mcSM As New C_StringMethods
        ' Copies the bare number without the money format.
        mcSM.CopyToClipboard(mcSM.DecimalFromText(txtCalculatedValue.Text).ToString, "")

        lblPayment.Focus()
    End Sub

    '! <summary>
    '!   Set the label of the calculated value
    '!   (Present value is what you have to begin with. Future value is a result of periodic payments.)
    '! </summary>
    Private Sub SetValueLabel()
        mtCalcText = "Future"
        lblCalculatedValue.Text = mtCalcText & " value"
        ClearCalculatedValue()
    End Sub

End Class
