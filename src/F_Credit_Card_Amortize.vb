' A dialog that spreads a credit card's uncovered balance over generated monthly payments and
' saves them to the card. The caller sets CreditCardKey, BillStartDate, CallingForm and
' ClearPayments before the form loads, because Load reads them. Load (optionally after clearing
' payments) fills the balance boxes through DisplayCreditCard. Every edit then reruns
' DoCalculation, which fills either the payment count and residual or the payment amount. Apply
' turns that result into payments on the card, saves the card store and refreshes the main form's
' Allowance panel.
Option Explicit On
Option Strict On

Public Class F_Credit_Card_Amortize

#Region "Module variables"
    ''' <summary>
    ''' When True, Load removes payments after the bill start date before showing the card, instead
    ''' of only showing it.
    ''' </summary>
    Private mbClearPayments As Boolean = False
    ''' <summary>
    ''' Stays True until Shown fires, so DoCalculation ignores the text changes that happen while
    ''' Load is filling the controls.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Holds the last statement's new balance only when payments made since its closing are zero or
    ''' less and the difference is nonzero; otherwise it stays 0 and adds nothing to the uncovered
    ''' amount.
    ''' </summary>
    Private mcNewBalance As Decimal = 0
    Private mcScheduledPayments As Decimal = 0
    Private moCF As F_MDIMain
    Private moNewActivity As New C_Credit_Cards_New_Activity
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' The earliest allowed payment start date. It is also the cutoff that ClearAllPayments removes
    ''' payments after.
    ''' </summary>
    Private maBillStartDate As Date
    ''' <summary>
    ''' Key used to find the card each time the card store is reloaded from disk, in Apply,
    ''' ClearAllPayments and DisplayCreditCard.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty
#End Region

    ''' <summary>
    ''' Ctrl+V in the three numeric input boxes goes through moNT.ValidateCtrlV; Escape closes the
    ''' form without saving anything.
    ''' </summary>
    Private Sub F_Amortize_Credit_Card_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtRate", "txtPayment", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox))
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Both branches end up displaying the card, because ClearAllPayments calls DisplayCreditCard
    ''' itself.
    ''' </summary>
    Private Sub F_Amortize_Credit_Card_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Select Case mbClearPayments
            Case True
                ClearAllPayments()
            Case Else
                DisplayCreditCard()
        End Select
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished, so calculations are enabled only once the controls hold
    ''' loaded values.
    ''' </summary>
    Private Sub F_Credit_Card_Amortize_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        mbLoadingForm = False
    End Sub

    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        Dim moDM As New C_DateMethods
        ' Compares the values moDM yields for the two dates, the same form DisplayCreditCard
        ' compares as strings.
        If moDM(dtpStartDate.Value) < moDM(maBillStartDate) Then
            Dim moDE As New C_DisplayError("The start date must be on or after " & maBillStartDate.ToShortDateString(), "Error", False)
            dtpStartDate.Focus()
            Return
        End If

        ' Reads the payment count and amount from whichever mode is selected; an empty result box
        ' means DoCalculation produced no usable result.
        Dim mbError As Boolean = False
        Dim miNumberOfPayments As Integer = 0
        Dim mcPayment As Decimal = 0
        Dim moSP As New C_StringMethods
        If rdoPayment.Checked Then
            If txtPayment.TextLength <= 0 OrElse txtResultingNumberOfPayments.TextLength <= 0 Then
                mbError = True
            Else
                miNumberOfPayments = Convert.ToInt32(txtResultingNumberOfPayments.Text)
                mcPayment = moSP.DecimalFromText(txtPayment.Text)
            End If
        Else
            If txtNumberOfPayments.TextLength <= 0 OrElse txtResultingPayment.TextLength <= 0 Then
                mbError = True
            Else
                miNumberOfPayments = Convert.ToInt32(txtNumberOfPayments.Text)
                mcPayment = moSP.DecimalFromText(txtResultingPayment.Text)
            End If
        End If
        If mbError Then
            Dim moDE As New C_DisplayError("The selected calculation has not been completed", "Error", False)
            txtRate.Focus()
            Return
        End If

        Dim moSB As New C_StringBuilder
        With moSB
            .AppendString("The selected amortization schedule is:")
            .AppendString(vbNewLine)
            .AppendString(vbNewLine)
            .AppendString("Make ")
            If rdoPayment.Checked Then
                ' A negative residual means the last full payment would overpay, so the message
                ' shows one fewer full payment plus a smaller final one. For example, 10 payments
                ' of 100 with a residual of -25.78 reads as 9 payments of 100 and a final 74.22.
                If txtResultingRemainingBalance.Text.StartsWith("-") Then
                    Dim iM As Integer = Convert.ToInt32(txtResultingNumberOfPayments.Text) - 1
                    Dim cP As Decimal = Convert.ToDecimal(txtPayment.Text) + Convert.ToDecimal(txtResultingRemainingBalance.Text)
                    .AppendString(iM.ToString)
                    .AppendString(" payments in the amount of ")
                    .AppendString(txtPayment.Text)
                    .AppendString(" with a final residual payment in the amount of ")
                    .AppendString(moSP.MoneyFormat(cP, True, 2, False))
                Else
                    .AppendString(txtResultingNumberOfPayments.Text)
                    .AppendString(" payments in the amount of ")
                    .AppendString(txtPayment.Text)
                    .AppendString(" with a final residual payment in the amount of ")
                    .AppendString(txtResultingRemainingBalance.Text)
                End If
            Else
                .AppendString(txtNumberOfPayments.Text)
                .AppendString(" payments in the amount of ")
                .AppendString(txtResultingPayment.Text)
            End If
        End With
        Dim moFM As New C_FormMethods
        ' If the user declines, nothing is written to the card.
        If Not moFM.UserIsSerious(Me, moSB.FullText, "Amortize", True, True) Then
            txtRate.Focus()
            Return
        End If
        moSB = Nothing

        ' The card is read by index, changed, put back at the same index, and the whole store is
        ' saved.
        Dim moCCs As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim miIndex As Integer = moCCs.IndexOf(mtCreditCardKey)
        Dim moCC As C_Credit_Card = moCCs.Item(miIndex)
        Dim moItem As C_Unscheduled_Payment = Nothing
        Dim [moD] As New C_Date(dtpStartDate.Value)
        Dim cRunningBalance As Decimal = 0
        ' Payment n falls due n-1 months after the start date, since moD is reset to the start
        ' date and moved lCT months after each payment. After the loop, moD sits one month past
        ' the last payment. For example, a Jan 15 start with 3 payments gives Jan 15, Feb 15 and
        ' Mar 15, leaving moD at Apr 15.
        For lCT As Integer = 1 To miNumberOfPayments
            moItem = New C_Unscheduled_Payment()
            moItem.DueDate = [moD].BaseDate
            moItem.Description = "Generated payment"
            moItem.Amount = mcPayment
            ' Only the final AddPayment call passes True.
            If lCT < miNumberOfPayments Then
                moCC.AddPayment(moItem, False)
            Else
                ' In payment mode a negative residual shrinks the last payment. A positive
                ' residual is kept in cRunningBalance and added as one more payment after the
                ' loop. In count mode cRunningBalance stays 0.
                If rdoPayment.Checked Then
                    cRunningBalance = moSP.DecimalFromText(txtResultingRemainingBalance.Text)
                    If cRunningBalance < 0 Then
                        moItem.Amount += cRunningBalance
                    End If
                End If
                moCC.AddPayment(moItem, True)
            End If

            [moD].BaseDate = dtpStartDate.Value
            [moD].AddMonths(lCT)
        Next lCT
        ' The leftover balance becomes an extra payment one month after the last regular payment.
        If rdoPayment.Checked AndAlso cRunningBalance > 0 Then
            moItem = New C_Unscheduled_Payment()
            moItem.DueDate = [moD].BaseDate
            moItem.Description = "Generated payment"
            moItem.Amount = cRunningBalance
            moCC.AddPayment(moItem, True)
        End If
        ' ClearAllPayments sets this flag back to False.
        moCC.Amortized = True
        moCCs.Item(miIndex) = moCC
        moCCs.Save()

        moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        Me.Close()
    End Sub

    Private Sub picTrash_Click(sender As Object, e As System.EventArgs) Handles picTrash.Click
        Dim moFM As New C_FormMethods
        If moFM.UserIsSerious(Me, "All scheduled payments will be deleted", "Serious?", True, True) Then
            ClearAllPayments()
            txtRate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checking one radio button unchecks the other, so a single click can fire both handlers and
    ''' run DoCalculation twice.
    ''' </summary>
    Private Sub rdoNumberOfPayments_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoNumberOfPayments.CheckedChanged
        If rdoNumberOfPayments.Checked Then
            rdoPayment.Checked = False
        End If
        DoCalculation()
    End Sub

    Private Sub rdoPayment_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoPayment.CheckedChanged
        If rdoPayment.Checked Then
            rdoNumberOfPayments.Checked = False
        End If
        DoCalculation()
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the old value.
    ''' </summary>
    Private Sub Textbox_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtNumberOfPayments.GotFocus, txtPayment.GotFocus, txtRate.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtRate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNumberOfPayments.KeyDown, txtPayment.KeyDown, txtRate.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub txtNumberOfPayments_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNumberOfPayments.TextChanged
        DoCalculation()
    End Sub

    ''' <summary>
    ''' A zero or negative payment is cleared and anything else is reformatted as money. Either
    ''' change raises TextChanged and reruns DoCalculation.
    ''' </summary>
    Private Sub txtPayment_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPayment.LostFocus
        Dim moSP As New C_StringMethods
        If moSP.DecimalFromText(txtPayment.Text) <= 0 Then
            txtPayment.Text = String.Empty
        Else
            txtPayment.Text = moSP.MoneyFormat(Convert.ToDecimal(txtPayment.Text), True, 2, False)
        End If
    End Sub

    Private Sub txtPayment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPayment.TextChanged
        DoCalculation()
    End Sub

    Private Sub txtRate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRate.TextChanged
        DoCalculation()
    End Sub

    ''' <summary>
    ''' These properties are write-only inputs; Load reads all of them, so they must be set before
    ''' the form is shown.
    ''' </summary>
    WriteOnly Property BillStartDate As Date
        Set(value As Date)
            maBillStartDate = value
        End Set
    End Property


    WriteOnly Property CallingForm() As F_MDIMain
        Set(value As F_MDIMain)
            moCF = value
        End Set
    End Property

    WriteOnly Property ClearPayments As Boolean
        Set(value As Boolean)
            mbClearPayments = value
        End Set
    End Property

    WriteOnly Property CreditCardKey As String
        Set(value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Removes payments after the bill start date, clears the Amortized flag, saves the store, then
    ''' redisplays the card and refreshes the main panel.
    ''' </summary>
    Private Sub ClearAllPayments()
        Dim moCCs As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim iIndex As Integer = moCCs.IndexOf(mtCreditCardKey)
        Dim moCC As C_Credit_Card = moCCs.Item(iIndex)
        moCC.RemoveAllPaymentsAfter(maBillStartDate)
        moCC.Amortized = False
        moCCs.Item(iIndex) = moCC
        moCCs.Save()
        moCC = Nothing
        DisplayCreditCard()
        moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub DisplayCreditCard()
        Dim moCCs As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim moCC As C_Credit_Card = moCCs.ItemByKey(mtCreditCardKey)
        txtCreditCard.Text = moCC.CardName
        Dim moAP As New C_BuildPaths
        Dim moP As New C_Payments(moAP.BuildPaymentsPath(M_Members.moF_MDIMain.lvwProjection_Projection.Columns(1).Text))
        Dim moStatement As C_Credit_Cards_Statement = Nothing
        Dim moDM As New C_DateMethods
        Dim cPreviousBalance As Decimal = 0
        mcNewBalance = 0
        Dim cPaymentsMade As Decimal = 0
        Dim cPreviousPaymentsMade As Decimal = 0
        ' Advances from the last statement's payment due date month by month until it is no
        ' earlier than the bill start date. For example, a Mar 10 due date and a May 1 bill start
        ' try Apr 10, then stop at May 10.
        If moCC.HasStatement Then
            moStatement = moCC.LastStatement
            Dim stDate As String = moStatement.PaymentDueDateSortDate
            Dim pDate As String = moDM(maBillStartDate)
            Dim lCT As Integer = 0
            While stDate < pDate
                lCT += 1
                ' Adding lCT months to the original due date, rather than chaining one month at a
                ' time, keeps month-end clamping from piling up: Jan 31 gives Feb 28 or 29, then
                ' Mar 31.
                stDate = moDM(moStatement.PaymentDueDate.AddMonths(lCT))
            End While
            dtpStartDate.Value = moDM.BuildDate(stDate)
            If moCC.HasStatement Then
                moStatement = moCC.LastStatement
                If moStatement.NewBalance <> 0 AndAlso moCC.PaymentsMade(moStatement.ClosingDate) <= 0 Then
                    cPaymentsMade = moCC.PaymentsMade(moStatement.ClosingDate)
                    If moStatement.NewBalance - cPaymentsMade <> 0 Then
                        mcNewBalance = moStatement.NewBalance
                        cPreviousPaymentsMade = cPaymentsMade
                    End If
                End If
            End If
        Else
            dtpStartDate.Value = maBillStartDate
        End If

        moNewActivity = moCC.NewActivityAmount
        mcScheduledPayments = moCC.ScheduledPaymentsAmount
        Dim moSP As New C_StringMethods
        txtScheduledPayments.Text = moSP.MoneyFormat(mcScheduledPayments, True, 2, False)
        ' Uncovered = (new balance − payments already made) + new charges − scheduled payments.
        ' For example, 1000 − 0 + 200 − 300 = 900.
        Dim cUncovered As Decimal = ((mcNewBalance - cPreviousPaymentsMade) + moNewActivity.NewCharges) - mcScheduledPayments
        txtUncovered.Text = moSP.MoneyFormat(cUncovered, True, 2, False)

        ' A card that pays any bill is refused: the form is hidden, an error is shown and the form
        ' closes, and Return skips enabling the buttons.
        If New C_Bills(M_Members.gtApp_Bills_Path).AnyBillsPaidWithCard(moCC.Key) Then
            Me.Visible = False
            Dim moSB As New C_StringBuilder
            With moSB
                .AppendString("The selected credit card is used to pay at")
                .AppendString(vbNewLine)
                .AppendString("least one bill and cannot be amortized")
            End With
            Dim moDE As New C_DisplayError(moSB.FullText, "Error", False)
            moSB = Nothing
            Me.Close()
            Return
        End If

        ' Apply ends up enabled only when something is uncovered; the trash icon is enabled only
        ' when scheduled payments exist.
        btnApply.Enabled = True
        If mcScheduledPayments <= 0 Then
            picTrash.Enabled = False
        Else
            picTrash.Enabled = True
        End If

        If cUncovered <= 0 Then
            btnApply.Enabled = False
        Else
            btnApply.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reads the uncovered balance and the annual rate and fills the result boxes of the selected
    ''' mode, leaving them unchanged while loading or when either input is zero or less.
    ''' </summary>
    Private Sub DoCalculation()
        If mbLoadingForm Then Return

        Dim moSP As New C_StringMethods
        ' Rate and balance become Single here.
        Dim cPV As Single = Convert.ToSingle(moSP.DecimalFromText(txtUncovered.Text))
        Dim cRT As Single = Convert.ToSingle(moSP.DecimalFromText(txtRate.Text))
        If cPV <= 0 OrElse cRT <= 0 Then Return

        Try
            ' The rate is read as a percent and then made monthly, so 18 becomes 0.18 and then
            ' 0.015.
            cRT = cRT / 100
            cRT = cRT / 12

            Dim DueType As DueDate = DueDate.EndOfPeriod

            Dim dResult As Double = 0
            If rdoPayment.Checked Then
                Dim cPT As Single = Convert.ToSingle(txtPayment.Text)
                If cPT <= 0 Then Return
                ' The payment is passed as a negative outflow against a positive balance.
                ' Convert.ToInt32 rounds the count to the nearest integer, so the count can land
                ' above or below the exact term and the residual can come out positive or
                ' negative. For example, 900 at 18% with payments of 100 gives about 9.74
                ' payments, which rounds to 10.
                dResult = NPer(Convert.ToDouble(cRT), Convert.ToDouble(-cPT), Convert.ToDouble(cPV), 0, DueType)
                Dim miNP As Integer = Convert.ToInt32(dResult)
                If miNP <= 0 Then
                    txtResultingNumberOfPayments.Text = String.Empty
                Else
                    txtResultingNumberOfPayments.Text = miNP.ToString
                End If

                If cRT > 0 Then
                    ' The balance left after miNP payments. Continuing the example, 900·1.015^10 −
                    ' 100·(1.015^10 − 1)/0.015 ≈ −25.78, meaning the last payment overpays.
                    dResult = cPV * Math.Pow((1 + cRT), miNP) - cPT * ((Math.Pow(1 + cRT, miNP) - 1) / cRT)
                Else
                    dResult = (cPV - (cPT * miNP))
                End If
                Dim cRB As Decimal = Convert.ToDecimal(Math.Round(dResult, 2, MidpointRounding.ToEven))
                txtResultingRemainingBalance.Text = moSP.MoneyFormat(cRB, True, 2, False)
            Else
                ' Count mode: Pmt gives the level payment that clears the balance in that many
                ' months. For example, 900 at 1.5% a month over 12 payments gives about 82.51.
                Dim miNP As Single = Convert.ToSingle(txtNumberOfPayments.Text)
                If miNP <= 0 Then
                    txtResultingPayment.Text = String.Empty
                    Return
                End If
                dResult = Math.Round(Pmt(cRT, miNP, -cPV, 0, DueType), 2)
                If dResult <= 0 Then
                    txtResultingPayment.Text = String.Empty
                Else
                    Dim cPT As Decimal = Convert.ToDecimal(Math.Round(dResult, 2, MidpointRounding.AwayFromZero))
                    txtResultingPayment.Text = moSP.MoneyFormat(cPT, True, 2, False)
                End If
            End If

        Catch ex As Exception
            ' Any failure in the calculation lands here, such as Convert.ToSingle on text it
            ' cannot parse. It blanks the result boxes of the current mode, and any error while
            ' blanking is ignored.
            Try
                Select Case rdoPayment.Checked
                    Case True
                        txtResultingNumberOfPayments.Text = String.Empty
                        txtResultingRemainingBalance.Text = String.Empty
                    Case Else
                        txtResultingPayment.Text = String.Empty
                End Select
            Catch exc As Exception

            End Try

        End Try
    End Sub

End Class
