''' <summary>
''' Splits one planned spending-money withdrawal among four direct destinations (check register,
''' online transfer, ATM, a written check) and any number of ledgers listed in lvwLedgers, then
''' posts the split. Load reads the planned amount and week count from the spending-money file. The
''' caller must set Balance before Shown, which closes the form when that balance is not positive.
''' UpdateTotal re-sums every amount box and ledger row after each edit and enables OK and Again
''' only while the sum stays within the planned amount. SavedOK reloads the ledger file, withdraws
''' each positive amount from the spending-money ledger, credits the chosen ledgers, saves, and
''' records a written check as two transaction-register entries; LedgersChanged then tells the
''' caller that data was written.
''' </summary>
Public Class F_Get_Allowance

    ''' <summary>
    ''' Set when Ctrl+V is seen in KeyDown so that the matching KeyPress is swallowed, since the
    ''' paste has already been handled.
    ''' </summary>
    Private mbKeyHandled As Boolean
    Private mbLedgersChanged As Boolean = False
    ''' <summary>
    ''' Spending-money balance supplied through Balance; Shown compares the planned amount against
    ''' it.
    ''' </summary>
    Private mcBalance As Decimal = 0
    ''' <summary>
    ''' Planned withdrawal, possibly lowered to mcBalance in Shown; UpdateTotal uses it as the
    ''' ceiling for the split.
    ''' </summary>
    Private mcCurrentAmount As Decimal = 0
    Private mcWeeks As Decimal = 0
    Private moSpendingMoneyLedger As C_Ledger = Nothing
    Private moSpendingMoneyLedgerIndex As Integer = 0
    Private moLedgers As C_Ledgers = Nothing
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Label text captured once at Load so InitializeControls can append the weeks phrase on every
    ''' reset without stacking it.
    ''' </summary>
    Private mtPlannedAmount As String

    Private Sub F_Weekly_Spending_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V in one of the listed boxes is passed to moNT for validation; Escape closes with
        ' Cancel, and no other key is acted on here.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.V
                    mbKeyHandled = True
                    Select Case ActiveControl.Name
                        Case "txtCheckRegisterAmount", "txtElectronicTransferAmount", "txtATMAmount", "txtCheckAmount"
                            moNT.ValidateCtrlV(DirectCast(ActiveControl, TextBox))
                    End Select
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    DialogResult = Windows.Forms.DialogResult.Cancel
                    Close()
            End Select
        End If
    End Sub

    Private Sub F_Spending_Money_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Clears the flag after one use, so only the KeyPress that follows the Ctrl+V KeyDown is
        ' suppressed.
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If
    End Sub

    Private Sub F_Weekly_Spending_Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim moForm As New C_FormMethods

        moForm.TurnOnHourglass()

        txtTotal.BackColor = Color.White

        Dim moSms As New C_Spending_Moneys(gtApp_Spending_Money_Path)

        ' When the spending-money file has no entries, the title, label, list and amounts are all
        ' left uninitialized and the cursor stays an hourglass.
        If moSms.Count > 0 Then
            Dim moSm As C_Spending_Money = moSms.Item(0)

            mcCurrentAmount = moSm.CurrentAmount
            mcWeeks = moSm.Weeks

            ConfigureFormText()

            mtPlannedAmount = lblPlannedAmount.Text

            InitializeControls()

            moForm.TurnOnArrow()
        End If
    End Sub

    Private Sub F_Spending_Money_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A balance that was never set stays 0 and takes this branch, so the caller has to assign
        ' Balance before showing the form.
        If mcBalance <= 0 Then
            Dim moDE As New C_DisplayError("There is no " & gtSpendingMoneyName & " available", "Error", False)

            DialogResult = Windows.Forms.DialogResult.Cancel

            Close()
        ElseIf mcCurrentAmount > mcBalance Then
            Dim moDE As New C_DisplayError("The " & gtSpendingMoneyName & " ledger balance is less than the planned withdrawal amount", "Error", False)

            ' The planned amount is reduced to the available balance, e.g. 60.00 planned with
            ' 45.00 available shows 45.00, and UpdateTotal then caps the split at 45.00.
            mcCurrentAmount = mcBalance

            Dim moSM As New C_StringMethods

            txtWithdrawalAmount.Text = moSM.MoneyFormat(mcCurrentAmount, True, 2, False)
        End If
    End Sub

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        ' Again posts the current split, keeps the form open with zeroed boxes and a rebuilt list,
        ' and refreshes the main window summary and the balance in the title.
        If SavedOK() Then

            InitializeControls()

            moF_MDIMain.UpdateLedgerSummary()

            ConfigureFormText()

            dtpDate.Focus()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub cmnuLedgers_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLedgers_Edit.Click
        Dim moSM As New C_StringMethods

        ' The default is the unallocated remainder unless the selected row already has a positive
        ' amount. For example, withdrawal 50.00 and total 20.00 give 30.00, but a row holding
        ' 12.00 defaults to 12.00.
        Dim lcDefault As Decimal = moSM.DecimalFromText(txtWithdrawalAmount.Text) - moSM.DecimalFromText(txtTotal.Text)
        Dim lcCurrent As Decimal = moSM.DecimalFromText(lvwLedgers.SelectedItems(0).SubItems(1).Text)

        If lcCurrent > 0 Then
            lcDefault = lcCurrent
        End If

        Dim mofrmList As New F_NumericInputBox

        mofrmList.DefaultValue = moSM.MoneyFormat(lcDefault, True, 2, False)
        mofrmList.FormText = Me.Text
        mofrmList.IconPath = ""
        mofrmList.Message = "Enter the amount you want moved to the " + _
         lvwLedgers.SelectedItems(0).SubItems(0).Text + " ledger"
        mofrmList.MinusOK = False

        If mofrmList.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The entered value replaces the row amount rather than adding to it, and the total is
            ' re-summed immediately so the OK and Again buttons track the new sum.
            lvwLedgers.SelectedItems(0).SubItems(1).Text = moSM.MoneyFormat(CDec(mofrmList.NewValue), True, 2, False)

            UpdateTotal()
        End If
    End Sub

    Private Sub cmnuLedgers_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLedgers_Clear.Click
        Dim moSM As New C_StringMethods

        lvwLedgers.SelectedItems(0).SubItems(1).Text = moSM.MoneyFormat(0, True, 2, False)

        UpdateTotal()
    End Sub

    Private Sub lvwLedgers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwLedgers.MouseClick
        ' The menu opens only when a row is selected, because the Edit and Clear handlers read
        ' SelectedItems(0).
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwLedgers.SelectedItems.Count > 0 Then
            cmnuLedgers.Show(Cursor.Position)
        End If
    End Sub

    Private Sub lvwLedgers_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwLedgers.MouseDoubleClick
        If lvwLedgers.SelectedItems.Count > 0 Then
            cmnuLedgers.Show(Cursor.Position)
        End If
    End Sub

    Private Sub picATM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picATM.Click
        ' Each picture click fills its box with the unallocated remainder. The box is overwritten,
        ' not added to: ATM at 10.00, withdrawal 50.00 and total 30.00 set ATM to 20.00 and the
        ' total becomes 40.00.
        Dim lcAmount As Decimal = RemainingAmt()

        If lcAmount > 0 Then
            Dim moSM As New C_StringMethods

            txtATMAmount.Text = moSM.MoneyFormat(lcAmount, True, 2, False)

            UpdateTotal()
        End If

        ' Focus moves to the box even when there is no remainder, so the user can type the amount
        ' by hand.
        txtATMAmount.Focus()
    End Sub

    Private Sub picCheckRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCheckRegister.Click
        Dim lcAmount As Decimal = RemainingAmt()

        If lcAmount > 0 Then
            Dim moSM As New C_StringMethods

            txtCheckRegisterAmount.Text = moSM.MoneyFormat(lcAmount, True, 2, False)

            UpdateTotal()
        End If

        txtCheckRegisterAmount.Focus()
    End Sub

    Private Sub picOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOnline.Click
        Dim lcAmount As Decimal = RemainingAmt()

        If lcAmount > 0 Then
            Dim moSM As New C_StringMethods

            txtOnlineAmount.Text = moSM.MoneyFormat(lcAmount, True, 2, False)

            UpdateTotal()
        End If

        txtOnlineAmount.Focus()
    End Sub

    Private Sub picWroteACheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWroteACheck.Click
        Dim lcAmount As Decimal = RemainingAmt()

        If lcAmount > 0 Then
            Dim moSM As New C_StringMethods

            txtCheckAmount.Text = moSM.MoneyFormat(lcAmount, True, 2, False)

            UpdateTotal()
        End If

        txtCheckAmount.Focus()
    End Sub

    Private Sub textbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckRegisterAmount.GotFocus, txtOnlineAmount.GotFocus, txtATMAmount.GotFocus, txtCheckAmount.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub textbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCheckRegisterAmount.KeyDown, txtOnlineAmount.KeyDown, txtATMAmount.KeyDown, txtCheckAmount.KeyDown
        ' Keystrokes are filtered by moNT before they reach the box; the two flags are passed
        ' through as given.
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtCheckRegisterAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCheckRegisterAmount.KeyUp, txtOnlineAmount.KeyUp, txtATMAmount.KeyUp, txtCheckAmount.KeyUp
        UpdateTotal()
    End Sub

    Private Sub textbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckRegisterAmount.LostFocus, txtOnlineAmount.LostFocus, txtATMAmount.LostFocus, txtCheckAmount.LostFocus
        Dim moSM As New C_StringMethods
        Dim txtTextBox As TextBox = CType(sender, TextBox)

        ' Leaving a box normalizes whatever was typed into the money format used everywhere else,
        ' then re-sums.
        txtTextBox.Text = moSM.MoneyFormat(moSM.DecimalFromText(txtTextBox.Text), True, 2, False)

        UpdateTotal()
    End Sub

    ''' <summary>
    ''' Must be assigned before the form is shown, since Shown rejects or clamps against this value.
    ''' </summary>
    WriteOnly Property Balance() As Decimal
        Set(ByVal Value As Decimal)
            mcBalance = Value
        End Set
    End Property

    ReadOnly Property LedgersChanged() As Boolean
        Get
            Return mbLedgersChanged
        End Get
    End Property

    Private Sub ConfigureFormText()
        ' The title shows the balance reported by F_MDIMain rather than mcBalance, so it reflects
        ' postings made through Again.
        Me.Text = "Get " & gtSpendingMoneyName & " (Balance " + F_MDIMain.AllowanceBalance() + ")"
    End Sub

    Private Sub InitializeControls()
        Dim moSM As New C_StringMethods

        txtWithdrawalAmount.Text = moSM.MoneyFormat(mcCurrentAmount, True, 2, False)
        txtCheckRegisterAmount.Text = moSM.MoneyFormat(0, True, 2, False)
        txtOnlineAmount.Text = moSM.MoneyFormat(0, True, 2, False)
        txtATMAmount.Text = moSM.MoneyFormat(0, True, 2, False)
        txtCheckAmount.Text = moSM.MoneyFormat(0, True, 2, False)
        txtTotal.Text = moSM.MoneyFormat(0, True, 2, False)

        Dim tsWeeks As String = String.Empty

        ' A week count of 1 or less reads "the week"; 3 reads "3 weeks".
        If mcWeeks <= 1 Then
            tsWeeks = "the week"
        Else
            tsWeeks = mcWeeks.ToString & " weeks"
        End If

        lblPlannedAmount.Text = mtPlannedAmount & tsWeeks

        Dim moPL As New C_Populate_Ledger_Listview

        ' The list view is repopulated from scratch, which also discards any amounts typed into
        ' rows during the previous split.
        moPL.AddListviewControl(lvwLedgers, False, True)
        moPL.AddGroups()
        moPL.ListLedgers(False)

        ' Rows arriving from the populator with a single column receive a zero amount column in
        ' UpdateTotal, which later code reads as SubItems(1).
        UpdateTotal()
    End Sub

    ''' <summary>
    ''' Records one withdrawal on the spending-money ledger held in moSpendingMoneyLedger, which
    ''' SavedOK must load before calling this; nothing is saved here.
    ''' </summary>
    Private Sub PostSpendingMoneyTransaction(ByVal TransactionAmount As Decimal, ByVal Destination As String)
        Dim moTrans As New C_Ledgers_Transaction

        moTrans.Amount = TransactionAmount
        moTrans.Description = "To " & Destination
        moTrans.TransactionDate = dtpDate.Value
        moTrans.OutgoCategoryKey = ""
        moTrans.TransType = LedgerTransType.Withdraw

        moSpendingMoneyLedger.AddTransaction(moTrans)
    End Sub

    ''' <summary>
    ''' Credits the ledger whose key is stored in the row's Tag with the row's amount, then writes
    ''' the modified ledger back into moLedgers at the same index so the single Save in SavedOK
    ''' includes it.
    ''' </summary>
    Private Sub PostToLedgerTransaction(ByRef lviTo As ListViewItem)
        Dim liDestinationIndex As Integer = moLedgers.IndexOf(lviTo.Tag.ToString)
        Dim moLedger As C_Ledger = moLedgers.Item(liDestinationIndex)
        Dim moParent As New C_Ledger_Parent_Name(lviTo, moLedger.ParentKey)

        Dim tsLedger As String = moParent(moLedger.TypeOfLedger)

        Dim moSM As New C_StringMethods
        Dim moTrans As New C_Ledgers_Transaction

        moTrans.Amount = moSM.DecimalFromText(lviTo.SubItems(1).Text)
        moTrans.Description = "Move from " & gtSpendingMoneyName
        moTrans.Memo = "Weekly " & gtSpendingMoneyName
        moTrans.TransactionDate = dtpDate.Value
        moTrans.TransType = LedgerTransType.Add

        moLedger.AddTransaction(moTrans)

        moLedgers.Item(liDestinationIndex) = moLedger
    End Sub

    Private Function RemainingAmt() As Decimal
        Dim moSM As New C_StringMethods

        ' Based on the withdrawal box text rather than mcCurrentAmount, and can be negative when
        ' the split exceeds the withdrawal; callers act only on a positive result.
        Return moSM.DecimalFromText(txtWithdrawalAmount.Text) - moSM.DecimalFromText(txtTotal.Text)
    End Function

    Private Function SavedOK() As Boolean
        Dim bSavedOK As Boolean = False
        Dim bGaveACheck As Boolean = False
        Dim tsCheckNumber As String = String.Empty
        Dim tsMemo As String = String.Empty
        Dim bMissingCheckNbr As Boolean = False
        Dim moSM As New C_StringMethods
        Dim lcCheck As Decimal = moSM.DecimalFromText(txtCheckAmount.Text)
        Dim lcAmount As Decimal

        ' A positive check amount asks for a check number and memo first. Only a blank number
        ' entered through OK triggers the confirmation below, and declining it returns False with
        ' nothing written.
        If lcCheck > 0 Then
            bGaveACheck = True

            Dim moGC As New F_Enter_Check_Number

            moGC.CheckNbrRequired = False

            If moGC.ShowDialog() = Windows.Forms.DialogResult.OK Then
                tsCheckNumber = moGC.txtCheckNumber.Text
                tsMemo = moGC.txtMemo.Text

                If tsCheckNumber.Trim.Length <= 0 Then
                    bMissingCheckNbr = True
                End If
            End If

            moGC = Nothing
        End If

        If bGaveACheck Then
            If bMissingCheckNbr Then
                Dim moForm As New C_FormMethods

                If moForm.UserIsSerious(Me, "A check number was not entered", "Wrote A Check", True, False) Then
                    ' proceed
                Else
                    txtCheckAmount.Focus()

                    Return bSavedOK

                End If
            End If
        End If

        ' The ledgers are reloaded from disk on every save, so postings apply to current data and
        ' the balance check uses the latest spending-money balance.
        moLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        moSpendingMoneyLedgerIndex = moLedgers.IndexOfParent(strSPENDING_MONEY_KEY)
        moSpendingMoneyLedger = moLedgers.Item(moSpendingMoneyLedgerIndex)

        ' When the split exceeds the ledger balance, nothing is posted, both ledger references are
        ' dropped, and False keeps the form open.
        If moSM.DecimalFromText(txtTotal.Text) > moSpendingMoneyLedger.CurrentBalance Then
            Dim moDE As New C_DisplayError("The " & gtSpendingMoneyName & " ledger balance is less than the amount being withdrawn", "Error", False)

            txtCheckRegisterAmount.Focus()

            moSpendingMoneyLedger = Nothing
            moLedgers = Nothing
        Else
            lcAmount = moSM.DecimalFromText(txtCheckRegisterAmount.Text)

            If lcAmount > 0 Then
                PostSpendingMoneyTransaction(lcAmount, "other means")
            End If

            lcAmount = moSM.DecimalFromText(txtOnlineAmount.Text)

            If lcAmount > 0 Then
                PostSpendingMoneyTransaction(lcAmount, "transfer")
            End If

            lcAmount = moSM.DecimalFromText(txtATMAmount.Text)

            If lcAmount > 0 Then
                PostSpendingMoneyTransaction(lcAmount, "ATM")
            End If

            If bGaveACheck Then
                PostSpendingMoneyTransaction(lcCheck, "check")
            End If

            ' Each ledger row with a positive amount produces a matching pair: a withdrawal from
            ' spending money described with the row name, and a deposit into that ledger.
            For Each lviItem As ListViewItem In lvwLedgers.Items
                lcAmount = moSM.DecimalFromText(lviItem.SubItems(1).Text)
                If lcAmount > 0 Then
                    PostSpendingMoneyTransaction(lcAmount, lviItem.SubItems(0).Text)
                    PostToLedgerTransaction(lviItem)
                End If
            Next

            ' The spending-money ledger was changed through its own reference and is stored back
            ' at its index before the single Save writes all ledgers.
            moLedgers.Item(moSpendingMoneyLedgerIndex) = moSpendingMoneyLedger

            moLedgers.Save()

            ' A written check goes into the transaction register as an Add entry marked cleared on
            ' the chosen date, followed by a Withdraw entry carrying the check number and memo,
            ' both for the check amount.
            If bGaveACheck Then
                Dim moTRE As New C_Transaction_Register_Entry

                moTRE.EntryDate = dtpDate.Value
                moTRE.Description = "From " & gtSpendingMoneyName
                moTRE.Memo = "Wrote a check"
                moTRE.DateCleared = dtpDate.Value
                moTRE.Amount = lcCheck
                moTRE.TransType = LedgerTransType.Add

                Dim moTREs As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

                moTREs.Add(moTRE)

                moTRE = New C_Transaction_Register_Entry

                moTRE.EntryDate = dtpDate.Value
                moTRE.CheckNumber = tsCheckNumber
                moTRE.Description = gtSpendingMoneyName
                moTRE.Memo = tsMemo
                moTRE.Amount = lcCheck
                moTRE.TransType = LedgerTransType.Withdraw

                moTREs.Add(moTRE)

                moTREs.Save()

                moTRE = Nothing
            End If

            ' Set only after every write has completed, so LedgersChanged reports true only after
            ' at least one successful save.
            mbLedgersChanged = True

            bSavedOK = True
        End If

        Return bSavedOK
    End Function

    Private Sub UpdateTotal()
        Dim moSM As New C_StringMethods

        Dim lcTotal As Decimal

        lcTotal += moSM.DecimalFromText(txtCheckRegisterAmount.Text)
        lcTotal += moSM.DecimalFromText(txtOnlineAmount.Text)
        lcTotal += moSM.DecimalFromText(txtATMAmount.Text)
        lcTotal += moSM.DecimalFromText(txtCheckAmount.Text)

        For Each lviItem As ListViewItem In lvwLedgers.Items
            ' A row with only its name column gets a zero amount column and adds nothing this
            ' pass. Rows with two or more columns contribute the value in column 1.
            Select Case lviItem.SubItems.Count
                Case 1
                    lviItem.SubItems.Add(moSM.MoneyFormat(0, True, 2, False))
                Case Else
                    lcTotal += moSM.DecimalFromText(lviItem.SubItems(1).Text)
            End Select
        Next

        txtTotal.Text = moSM.MoneyFormat(lcTotal, True, 2, False)

        Dim lcDifference As Decimal

        ' The limit is mcCurrentAmount, not the withdrawal box. With a planned 40.00 and a total
        ' of 45.00 the difference is -5.00, so the total turns red and both save buttons are
        ' disabled; a total of exactly 40.00 is allowed.
        lcDifference = mcCurrentAmount - lcTotal

        If lcDifference >= 0 Then
            txtTotal.ForeColor = Color.Black
            btnAgain.Enabled = True
            btnOK.Enabled = True
        ElseIf lcDifference < 0 Then
            txtTotal.ForeColor = Color.Red
            btnAgain.Enabled = False
            btnOK.Enabled = False
        End If
    End Sub


End Class
