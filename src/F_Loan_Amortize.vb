' Builds a loan amortization schedule in a list view from a loan amount, a yearly percentage rate,
' a payment count in payments or years, a payment frequency and a first payment date, and can
' print or export that schedule. Window size, position and state are read from LocalINIValues on
' load and written back on close. Every input change clears the schedule and the cached print
' heading, so the list only ever shows figures for the inputs currently on screen. DoCalculation
' refills the list on request, and PrintIt builds its heading once and reuses it until an input
' changes.
Option Explicit On
Imports You_Need_A_Cash_Plan.M_Enums


Public Class F_Loan_Amortize
    ''' <summary>
    ''' Set True by chkShowDates while it resizes the date column; GetDateColWidth records no width
    ''' while it is True.
    ''' </summary>
    Dim mbIgnoreChange As Boolean = False
    ''' <summary>
    ''' Stays True from construction until the Shown event, so checkbox events raised during setup
    ''' do nothing.
    ''' </summary>
    Dim mbLoadingForm As Boolean = True

    ''' <summary>
    ''' Width of the date column (index 2) as laid out at load, used to restore the column after it
    ''' has been hidden at width 0.
    ''' </summary>
    Dim miDateColWidth As Integer
    Dim moNT As New C_NumericTextbox
    ''' <summary>
    ''' Cached print heading; empty means PrintIt must rebuild it, and ControlChanged empties it on
    ''' every input change.
    ''' </summary>
    Dim mtHeading As String = ""

    Const strLOAN_AMORTIZAION As String = "Loan Amortization"

#Region "Form Functions"

    '==========

    Private Sub F_Loan_Amortize_FormClosing _
    ( _
        ByVal sender As Object, _
        ByVal e As FormClosingEventArgs _
    ) _
    Handles Me.FormClosing
        ' When maximized only the state is saved, so the earlier normal bounds stay in the INI for
        ' the next restore.
        With LocalINIValues
            .LnAmortWindowState = WindowState

            If WindowState <> FormWindowState.Maximized Then
                ' A minimized form is switched to Normal first so the bounds saved below are real
                ' ones, and its state is stored as Normal so the form never reopens minimized.
                If WindowState = FormWindowState.Minimized Then
                    WindowState = FormWindowState.Normal
                End If

                .LnAmortWindowState = FormWindowState.Normal

                .LnAmortTop = Top
                .LnAmortLeft = Left
                .LnAmortHeight = Height
                .LnAmortWidth = Width
            End If

            ' Written in every case, including when only the maximized state changed.
            .WriteINI()
        End With
    End Sub

    '==========

    Private Sub F_Loan_Amortize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V on the three numeric boxes goes through moNT.ValidateCtrlV; Escape without Ctrl
        ' closes the form, and SuppressKeyPress keeps the key from also reaching the active
        ' control.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case ActiveControl.Name
                            Case "txtLoanAmount", "txtRate", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(CType(ActiveControl, TextBox), e)
                        End Select
                End Select
            Case False
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub

    '==========

    Private Sub F_Loan_Amortize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With LocalINIValues
            ' All four values at -1 means no placement has been saved yet.
            If .LnAmortTop = -1 AndAlso .LnAmortLeft = -1 AndAlso .LnAmortHeight = -1 AndAlso .LnAmortWidth = -1 Then
                ' We have new INI settings, so center the window
                Call CenterToScreen()
            Else
                Height = .LnAmortHeight
                Width = .LnAmortWidth

                ' Any negative top or left is not trusted: the saved size is kept but the window
                ' is centered in Normal state.
                If .LnAmortTop < 0 OrElse .LnAmortLeft < 0 Then
                    WindowState = FormWindowState.Normal
                    Call CenterToScreen()
                Else
                    Top = .LnAmortTop
                    Left = .LnAmortLeft
                    WindowState = .LnAmortWindowState
                End If
            End If
        End With

        ' Created only to fill cmbFrequency; DoCalculation reads each item's tag as payments per
        ' year.
        Dim oCalender As New C_Populate_Intervals_Combobox(cmbFrequency, False)

        With cmbDueAt
            .Items.Clear()
            .Items.Add("Interval Beginning")
            .Items.Add("Interval End")
            ' Index 1 is end of interval; DoCalculation maps index 0 and 1 to the DueDate values
            ' in this order.
            .SelectedIndex = 1
        End With

        dtpFirstPayment.Value = Now.AddMonths(1)

        ' Records the date column's designed width before the checkbox can ever hide it.
        Call Me.GetDateColWidth()
    End Sub

    '==========

    Private Sub F_Loan_Amortize_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mbLoadingForm = False
    End Sub

#End Region

#Region "Screen Controls"

    Private Sub chkShowDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDates.CheckedChanged
        If Not mbLoadingForm Then
            ' The date column is hidden by width 0 rather than removed, so column indexes stay
            ' fixed for the rows DoCalculation adds.
            mbIgnoreChange = True

            Select Case chkShowDates.Checked
                Case True
                    lvwSchedule.Columns(2).Width = miDateColWidth
                Case False
                    lvwSchedule.Columns(2).Width = 0
            End Select

            mbIgnoreChange = False

            lblLoanAmount.Focus()
        End If
    End Sub

    '==========

    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmount.TextChanged, txtRate.TextChanged, txtNumberOfPayments.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, cmbDueAt.SelectedIndexChanged, cmbFrequency.SelectedIndexChanged, dtpFirstPayment.ValueChanged
        ' Any input change discards the old schedule and heading so stale figures are never
        ' printed or exported.
        lvwSchedule.Items.Clear()
        mtHeading = String.Empty
    End Sub

    '==========

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    '==========

    Private Sub picExport_Comma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport_Comma.Click
        ' Created for its effect on lvwSchedule; the instance is not used again.
        Dim oExport As New C_ExportPlan(M_Enums.SpreadsheetType.CommaDelimited, lvwSchedule, True)
        lvwSchedule.Focus()
    End Sub

    '==========

    Private Sub picExport_Tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport_Tab.Click
        Dim oExport As New C_ExportPlan(M_Enums.SpreadsheetType.TabDelimited, lvwSchedule, True)
        lvwSchedule.Focus()
    End Sub

    '==========

    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

    '==========

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus, txtRate.GotFocus, txtNumberOfPayments.GotFocus
        Dim oBox As TextBox = CType(sender, TextBox)

        oBox.SelectAll()
    End Sub

    '==========

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown, txtRate.KeyDown, txtNumberOfPayments.KeyDown
        moNT.ValidateKeystroke(DirectCast(sender, TextBox), e, False, True)
    End Sub

    '==========

    Private Sub txtLoanAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus
        Dim oStringMethods As New C_StringMethods

        ' Reformatting keeps the same amount, so the schedule and heading are not cleared.
        RemoveHandler txtLoanAmount.TextChanged, AddressOf ControlChanged

        ' An empty box is formatted as a zero amount.
        If txtLoanAmount.Text.Length > 0 Then
            txtLoanAmount.Text = oStringMethods.MoneyFormat(oStringMethods.DecimalFromText(txtLoanAmount.Text), True, 2, False)
        Else
            txtLoanAmount.Text = oStringMethods.MoneyFormat(0, True, 2, False)
        End If

        AddHandler txtLoanAmount.TextChanged, AddressOf ControlChanged
    End Sub

#End Region

    Private Function DoCalculation() As Boolean
        ' Returns False on any rejected input or failed calculation, leaving an error shown, and
        ' True once the schedule is filled.
        DoCalculation = False

        Dim oStringMethods As New C_StringMethods
        Dim nLoanAmount As Decimal = oStringMethods.DecimalFromText(txtLoanAmount.Text)

        If nLoanAmount <= 0 Then
            Dim oError As New C_DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()

            Exit Function
        End If


        ' A blank rate becomes 0; writing it fires ControlChanged, which clears a list that is
        ' about to be rebuilt anyway.
        If txtRate.TextLength = 0 Then
            txtRate.Text = "0"
        End If

        Dim nRate As Decimal = oStringMethods.DecimalFromText(txtRate.Text)

        ' The rate is read as a percentage, so 6 becomes 0.06 and 0.75 becomes 0.0075.
        nRate = nRate / 100


        ' The tag divides the yearly rate into a per-payment rate and turns a count of years into
        ' a count of payments.
        Dim nFrequency As Single = CSng(CType(cmbFrequency.SelectedItem, C_ComboboxItemWithTag).ItemTag)
        Dim nNumberOfPayments As Decimal = oStringMethods.DecimalFromText(txtNumberOfPayments.Text)

        If nNumberOfPayments <= 0 Then
            Dim oError As New C_DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            txtNumberOfPayments.SelectAll()

            Exit Function
        End If

        ' For example 30 years at 12 payments per year gives 360 payments, and 2.5 years gives 30.
        If rdoYears.Checked Then
            nNumberOfPayments = CDec(CSng(nNumberOfPayments) * nFrequency)
        End If

        Dim cbDueDate As DueDate

        Select Case cmbDueAt.SelectedIndex
            Case 0
                cbDueDate = DueDate.BegOfPeriod
            Case 1
                cbDueDate = DueDate.EndOfPeriod
        End Select

        Dim oNextDate As New C_AdvanceDate(dtpFirstPayment.Value, nFrequency)

        Dim nPayment As Double

        Try
            ' Pmt returns a negative value for a positive loan amount, hence the minus sign.
            ' Example: 10000 at 6% with 12 monthly payments due at interval end gives 0.005 per
            ' period and a payment of about 860.66; with a zero rate the payment is simply amount
            ' divided by count.
            nPayment = -Microsoft.VisualBasic.Financial.Pmt(CSng(nRate / nFrequency), CDbl(nNumberOfPayments), CDbl(nLoanAmount), 0, cbDueDate)
        Catch ex As Exception
            Dim oError As New C_DisplayError("Payment calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()

            Exit Function
        End Try

        Dim tPayment As String = oStringMethods.MoneyFormat(CDec(nPayment), True, 2, False)

        Dim nBalance As Double = CDbl(nLoanAmount)
        Dim nRunningTotalPayment As Double = 0
        Dim nRunningTotalPrincipal As Double = 0
        Dim nRunningTotalInterest As Double = 0

        lvwSchedule.Items.Clear()
        lvwSchedule.BeginUpdate()

        ' CInt rounds a fractional payment count to whole rows.
        For nCounter As Integer = 1 To CInt(nNumberOfPayments)

            Dim nInterest As Double
            Dim nPrincipal As Double

            Try
                ' Interest for each period comes from the closed formula, not from the running
                ' balance here. Continuing the example, row 1 has interest 50.00, principal 810.66
                ' and balance 9189.34.
                nInterest = -Microsoft.VisualBasic.Financial.IPmt(CSng(nRate / nFrequency), nCounter, CDbl(nNumberOfPayments), CDbl(nLoanAmount), 0, cbDueDate)
            Catch ex As Exception
                Dim oError As New C_DisplayError("Interest calculation failed with given values", "Error", False)
                lblLoanAmount.Focus()

                Exit Function
            End Try

            nRunningTotalInterest += nInterest

            ' On the last row the principal is the whole remaining balance and the payment is that
            ' plus interest, so the balance ends at exactly 0 and any accumulated drift shows up
            ' in the final payment.
            If nCounter = CInt(nNumberOfPayments) Then
                nPayment = nBalance + nInterest
                tPayment = oStringMethods.MoneyFormat(CDec(nPayment), True, 2, False)

                nPrincipal = nBalance
                nBalance = 0
            Else
                nPrincipal = nPayment - nInterest
                nBalance = nBalance - nPrincipal
            End If

            ' Totals add unrounded doubles and are formatted only at the end, so a total can
            ' differ by a cent from the sum of the displayed cells.
            nRunningTotalPayment = nRunningTotalPayment + nPayment
            nRunningTotalPrincipal = nRunningTotalPrincipal + nPrincipal


            ' Sub-item order is blank, number, date, payment, principal, interest, balance, which
            ' puts the date at the column index chkShowDates sizes.
            Dim lviItem As New ListViewItem

            With lviItem
                .SubItems(0).Text = String.Empty
                .SubItems.Add(nCounter.ToString)
                .SubItems.Add(oNextDate.NextDate.ToShortDateString)
                .SubItems.Add(tPayment)
                .SubItems.Add(oStringMethods.MoneyFormat(CDec(nPrincipal), True, 2, False))
                .SubItems.Add(oStringMethods.MoneyFormat(CDec(nInterest), True, 2, False))
                .SubItems.Add(oStringMethods.MoneyFormat(CDec(nBalance), True, 2, False))
            End With

            lvwSchedule.Items.Add(lviItem)
        Next


        Dim tRunningTotalPayment As String = oStringMethods.MoneyFormat(CDec(nRunningTotalPayment), True, 2, False)
        Dim tRunningTotalPrincipal As String = oStringMethods.MoneyFormat(CDec(nRunningTotalPrincipal), True, 2, False)
        Dim tRunningTotalInterest As String = oStringMethods.MoneyFormat(CDec(nRunningTotalInterest), True, 2, False)

        ' Dashes match each total's formatted length so the line sits under the totals.
        Dim lviUnderline As New ListViewItem

        With lviUnderline
            .SubItems(0).Text = String.Empty
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(New String("-"c, tRunningTotalPayment.Length))
            .SubItems.Add(New String("-"c, tRunningTotalPrincipal.Length))
            .SubItems.Add(New String("-"c, tRunningTotalInterest.Length))
            .SubItems.Add(" ")
        End With

        lvwSchedule.Items.Add(lviUnderline)


        Dim lviTotal As New ListViewItem

        With lviTotal
            .SubItems(0).Text = String.Empty
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(tRunningTotalPayment)
            .SubItems.Add(tRunningTotalPrincipal)
            .SubItems.Add(tRunningTotalInterest)
            .SubItems.Add(" ")
        End With

        lvwSchedule.Items.Add(lviTotal)


        ' The list always has at least the underline and total rows here, so item 0 exists.
        lvwSchedule.Items(0).EnsureVisible()
        lvwSchedule.EndUpdate()

        lblLoanAmount.Focus()

        Return True
    End Function

    '==========

    Private Sub GetDateColWidth()
        ' Called only from Load, where the flag is still False.
        If Not mbIgnoreChange Then
            miDateColWidth = lvwSchedule.Columns(2).Width
        End If
    End Sub

    '==========

    Private Sub PrintIt()
        ' The heading lists the inputs as shown, including lblPerYear after the rate, and is kept
        ' until ControlChanged empties it.
        If mtHeading.Length <= 0 Then
            Dim oSB As New C_StringBuilder

            With oSB
                .AppendString(strLOAN_AMORTIZAION)
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Loan amount: ")
                .AppendString(txtLoanAmount.Text)
                .AppendString(vbCrLf)
                .AppendString("Interest Rate: ")
                .AppendString(txtRate.Text)
                .AppendString(lblPerYear.Text)
                .AppendString(vbCrLf)
                .AppendString("Number Of Payments: ")
                .AppendString(txtNumberOfPayments.Text)
                .AppendString(vbCrLf)
                .AppendString("Payment Due At: ")
                .AppendString(CStr(cmbDueAt.SelectedItem))
                .AppendString(vbCrLf)
                .AppendString("Payments At: ")
                .AppendString(CType(cmbFrequency.SelectedItem, C_ComboboxItemWithTag).DisplayText)

                mtHeading = .FullText
            End With

            oSB = Nothing
        End If

        Dim oFormMethods As New C_FormMethods
        ' Returning False means the print was cancelled, so nothing is printed.
        Dim bContinue As Boolean = oFormMethods.GetPrintParameters(Me, mtHeading, True)

        If Not bContinue Then
            lblLoanAmount.Focus()

            Exit Sub
        End If

        ' The list view's columns are turned into fixed-width text lines, using the column spacing
        ' and font size from the INI settings.
        Dim oConvert As New C_ConvertListviewToListbox(lvwSchedule, LocalINIValues.PrintColumnSpacing, 8, True)
        oConvert.FontSize = LocalINIValues.PrintFontSize

        Dim oDocSource As New C_Print_Source(oConvert.Listbox(False))
        oConvert = Nothing

        oDocSource.HeaderText = mtHeading
        oDocSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        ' The footer comes from the shared M_Members text, so every printout carries the same
        ' closing line.
        oDocSource.FooterText = M_Members.gtPreparedWith

        Dim oPrintWindow As New F_Print_Window()
        oPrintWindow.DocumentName = strLOAN_AMORTIZAION
        oPrintWindow.Go(oDocSource, Me)

        lblLoanAmount.Focus()
    End Sub

End Class
