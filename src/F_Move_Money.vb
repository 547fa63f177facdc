' Moves an amount out of a ledger into another ledger, into the check register, or to the
' transaction register as an online transfer or ATM entry, after the user confirms in a dialog.
' Load fills both ledger lists and connects memo autocomplete. OK, Again and the Enter key all go
' through SavedOK, which validates the input and then calls one of three move routines, chosen by
' which destination check box is ticked. Each move routine reloads the ledgers from disk, applies
' the overdraw rules, asks OKToMove for confirmation and saves. Memos used during the session are
' queued in mtNewMemos and written to the memo file when the form closes.
Option Explicit On

Public Class F_Move_Money
    ''' <summary>
    ''' Only the From list receives this value; the To list always gets True. It is read whenever
    ''' the lists are built, at Load and after each Again.
    ''' </summary>
    Private mbHideZeroBalances As Boolean = True
    ''' <summary>
    ''' Raised while the code itself changes check boxes. The CheckedChanged handlers then skip
    ''' their logic, so they neither reset miToIndex nor untick each other in a chain.
    ''' </summary>
    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' Index of the clicked row in lvwFrom, or -1 when there is none. The move routines read
    ''' SelectedItems directly and do not use this value.
    ''' </summary>
    Private miFromIndex As Integer = -1
    Private miToIndex As Integer = -1
    ''' <summary>
    ''' Main window, set through CallingForm. When it is Nothing, the Allowance panel refresh after
    ''' a save is skipped.
    ''' </summary>
    Private moCF As F_MDIMain = Nothing
    ''' <summary>
    ''' Load replaces this with the memo collection's own autocomplete list, so AddAutoItems adds to
    ''' the same list txtMemo is already using.
    ''' </summary>
    Private moMEMO As New AutoCompleteStringCollection
    Private moMEMO_COLL As New C_Memos(gtApp_Memos_Path)
    Private moNT As New C_NumericTextbox
    Private mtListviewKey As String = String.Empty
    ''' <summary>
    ''' Memos accepted this session, waiting to be added to moMEMO_COLL on close. It starts as an
    ''' empty array whose upper bound is -1.
    ''' </summary>
    Private mtNewMemos() As String = {}

    Private Sub F_Move_Money_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Add any new Memo to the collection

        If mtNewMemos.GetUpperBound(0) > -1 Then
            For Each lt_Memo As String In mtNewMemos
                Dim loMemo As New C_Memo
                loMemo.Memo = lt_Memo
                moMEMO_COLL.Add(loMemo)
                loMemo = Nothing
            Next
            ' The collection is saved once, after all the additions, rather than once per memo.
            moMEMO_COLL.Save()
        End If
    End Sub

    Private Sub F_Move_Money_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Const lbTRUE As Boolean = True

        ' Ctrl+Shift combinations are ignored. Ctrl+V in txtAmount goes to the numeric helper so
        ' pasted text is checked. Plain Enter and Escape act as OK and Cancel.
        Select Case e.Control
            Case lbTRUE
                Select Case e.Shift
                    Case lbTRUE
                        Select Case e.KeyCode
                            ' do nothing
                        End Select
                    Case Else
                        Select Case e.KeyCode
                            Case Keys.V
                                If ActiveControl.Name = "txtAmount" Then
                                    moNT.ValidateCtrlV(txtAmount)
                                End If
                        End Select
                End Select

            Case Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Suppressing the key stops Enter from reaching the focused control, so it
                        ' only starts the OK path, which still does nothing unless SavedOK
                        ' succeeds.
                        e.SuppressKeyPress = True
                        btnOK.PerformClick()

                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        ' Cancel is set before closing, so the caller can tell that no move was
                        ' made.
                        DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Close()

                End Select
        End Select
    End Sub

    Private Sub F_Move_Money_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Load
        ' After this assignment, moMEMO and the collection's autocomplete list are the same
        ' object, and the collection created at declaration is dropped.
        moMEMO = moMEMO_COLL.AutoCompleteCollection

        With txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With

        PopulateLedgerListview()
    End Sub

    Private Sub F_Move_Money_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Focus moves to the From list only when an amount is already present and there is at
        ' least one ledger to pick. Otherwise focus is left where it is.
        If txtAmount.Text.Length > 0 AndAlso lvwFrom.Items.Count > 0 Then lvwFrom.Focus()

    End Sub

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        ' Again saves the move but keeps the form open. The lists are rebuilt so the balances
        ' include the new transactions, and because mtListviewKey is unchanged the original From
        ' ledger is selected again.
        If SavedOK() Then
            PopulateLedgerListview()
            If moCF IsNot Nothing Then
                moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
            End If
            txtMemo.Text = String.Empty
            txtAmount.Text = String.Empty
            ' Raised so that unticking the boxes does not run their handlers.
            mbIgnoreClick = True
            chkToCheckRegister.Checked = False
            chkToETransfer.Checked = False
            chkToATM.Checked = False
            mbIgnoreClick = False
            ' Both indexes are reset because the rebuilt lists hold new items.
            miFromIndex = -1
            miToIndex = -1
            txtAmount.Focus()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form closes with OK only after a successful save. If validation fails or the user
        ' declines, it stays open with focus on the field involved.
        If SavedOK() Then
            If moCF IsNot Nothing Then
                moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the three destination boxes mutually exclusive, with each other and with a row in
    ''' lvwTo. Ticking this box unticks the other two under the mbIgnoreClick guard and clears focus
    ''' in lvwTo. Unticking it only resets miToIndex.
    ''' </summary>
    Private Sub chkToCheckRegister_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToCheckRegister.CheckedChanged
        Dim loLVM As New C_ListviewMethods
        Const lbCHECKED As Boolean = True

        If Not mbIgnoreClick Then
            miToIndex = -1
            Select Case chkToCheckRegister.Checked
                Case lbCHECKED
                    mbIgnoreClick = True
                    chkToETransfer.Checked = False
                    chkToATM.Checked = False
                    loLVM.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion pattern as the check-register box, applied to the ATM destination.
    ''' </summary>
    Private Sub chkToATM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToATM.CheckedChanged
        Dim loLVM As New C_ListviewMethods
        Const lbCHECKED As Boolean = True

        If Not mbIgnoreClick Then
            miToIndex = -1
            Select Case chkToATM.Checked
                Case lbCHECKED
                    mbIgnoreClick = True
                    chkToCheckRegister.Checked = False
                    chkToETransfer.Checked = False
                    loLVM.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion pattern, applied to the online transfer destination.
    ''' </summary>
    Private Sub chkToETransfer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToETransfer.CheckedChanged
        Dim loLVM As New C_ListviewMethods
        Const lbCHECKED As Boolean = True

        If Not mbIgnoreClick Then
            miToIndex = -1
            Select Case chkToETransfer.Checked
                Case lbCHECKED
                    mbIgnoreClick = True
                    chkToCheckRegister.Checked = False
                    chkToATM.Checked = False
                    loLVM.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Records the clicked row. A click that leaves nothing selected gives -1.
    ''' </summary>
    Private Sub lvwFrom_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwFrom.MouseClick
        If lvwFrom.SelectedItems.Count > 0 Then
            miFromIndex = lvwFrom.SelectedIndices(0)
        Else
            miFromIndex = -1
        End If
    End Sub

    Private Sub lvwTo_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwTo.MouseClick
        ' Picking a To ledger means a ledger-to-ledger move, so all three destination boxes are
        ' cleared without running their handlers.
        mbIgnoreClick = True
        chkToCheckRegister.Checked = False
        chkToETransfer.Checked = False
        chkToATM.Checked = False
        mbIgnoreClick = False

        If lvwTo.SelectedItems.Count > 0 Then
            miToIndex = lvwTo.SelectedIndices(0)
        Else
            miToIndex = -1
        End If
    End Sub

    Private Sub picLookUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookUp.Click
        ' a list form is displayed to select item from
        Dim loListForm As New F_List
        loListForm.TypeOfList = F_List.ListType.Memos
        ' The memo is replaced only when the list dialog returns OK, using the first column of its
        ' first selected row. The dialog is disposed in either case.
        If loListForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtMemo.Text = loListForm.lvwList.SelectedItems(0).SubItems(0).Text
        End If
        loListForm.Dispose()
        txtMemo.Focus()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtMemo.GotFocus
        ' Selecting all the text on focus lets the user overwrite the amount or memo simply by
        ' typing.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        ' Every keystroke in the amount box is passed to moNT for checking before it reaches the
        ' text.
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)

    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim loString As New C_StringMethods
        ' The text is parsed to Decimal and rewritten by MoneyFormat with two decimals, so SavedOK
        ' later parses the formatted text.
        txtAmount.Text = loString.MoneyFormat(loString.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

    Public WriteOnly Property CallingForm() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            ' CType raises InvalidCastException if the form passed in is not an F_MDIMain.
            moCF = CType(value, F_MDIMain)
        End Set
    End Property

    Public WriteOnly Property HideZeroBalances() As Boolean
        Set(ByVal value As Boolean)
            mbHideZeroBalances = value
        End Set
    End Property

    Public WriteOnly Property ListviewKey() As String
        Set(ByVal tmp As String)
            mtListviewKey = tmp
        End Set
    End Property

    ''' <summary>
    ''' Called only after a successful move. A trimmed, non-empty memo that DupMemo does not find in
    ''' the saved collection is added to the live autocomplete list and queued for saving on close.
    ''' </summary>
    Private Sub AddAutoItems()
        Dim loArr As New C_Arrays
        Dim lsData As String = txtMemo.Text.Trim

        If (lsData.Length > 0) AndAlso (Not moMEMO_COLL.DupMemo(lsData)) Then
            moMEMO.Add(lsData)
            loArr.AddStringToArray(mtNewMemos, lsData)
        End If
    End Sub

    ''' <summary>
    ''' Writes a Withdraw on the From ledger and an Add on the To ledger, for the same amount and
    ''' date, then saves once. Any Exit Function returns False, the Boolean default, so SavedOK
    ''' stops without recording the memo.
    ''' </summary>
    Private Function MoveLedgerToLedger(ByVal Amount As Decimal) As Boolean
        Dim lbOK As Boolean = False
        Dim loDE As C_DisplayError

        ' Both lists need a selection. The message names the missing side and focus moves there.
        If lvwFrom.SelectedItems.Count <= 0 Then
            loDE = New C_DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            Exit Function
        ElseIf lvwTo.SelectedItems.Count <= 0 Then
            loDE = New C_DisplayError("Select a To ledger", "Error", False)
            lvwTo.Focus()
            Exit Function
        End If

        ' Ledgers are reloaded from disk for every move and located by the key in the row's Tag,
        ' not by list position.
        Dim loLedgers_From As New C_Ledgers(gtApp_Ledgers_Path)
        Dim loLI_From As ListViewItem = lvwFrom.SelectedItems(0)
        Dim liLedgerNumber_From As Integer = loLedgers_From.IndexOf(loLI_From.Tag.ToString)
        Dim loLedger_From As C_Ledger = loLedgers_From.Item(liLedgerNumber_From)

        ' Ledger-From safety checks
        If Amount > loLedger_From.CurrentBalance Then
            ' The row's group name holds the numeric ledger type. Spending money, bill and credit
            ' card ledgers may never go below zero; any other type may, once the user confirms.
            ' Example: a balance of 50 and an amount of 80 is refused on a bill ledger but prompts
            ' on other types. An amount equal to the balance passes with no prompt.
            Select Case CType(System.Convert.ToInt32(loLI_From.Group.Name), LedgerType)
                Case LedgerType.SpendingMoney
                    loDE = New C_DisplayError("The " & gtSpendingMoneyName & " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.Bill
                    loDE = New C_DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.CreditCard
                    loDE = New C_DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case Else
                    Dim loFM As New C_FormMethods
                    If Not loFM.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        Exit Function
                    End If
            End Select
        End If

        Dim loLI_To As ListViewItem = lvwTo.SelectedItems(0)
        ' The To ledger is looked up in the same collection as the From ledger, so both edits end
        ' up in one object and one Save writes both.
        Dim liLedgerNumber_To As Integer = loLedgers_From.IndexOf(loLI_To.Tag.ToString)
        Dim loLedger_To As C_Ledger = loLedgers_From.Item(liLedgerNumber_To)

        ' Display names come from the row, the parent key and the ledger type. The same instance
        ' is pointed at the To row to build the second name.
        Dim loLPN As New C_Ledger_Parent_Name(loLI_From, loLedger_From.ParentKey)
        Dim lsFromName As String = loLPN(loLedger_From.TypeOfLedger)

        loLPN.ListviewControl = loLI_To
        loLPN.ParentKey = loLedger_To.ParentKey
        Dim lsToName As String = loLPN(loLedger_To.TypeOfLedger)

        ' Nothing is written if the user cancels the confirmation.
        If Not OKToMove(lsFromName, lsToName, Amount) Then Exit Function

        Dim loLT1 As New C_Ledgers_Transaction
        loLT1.Amount = Amount
        loLT1.Description = "Move to " & lsToName
        loLT1.Memo = txtMemo.Text
        loLT1.TransactionDate = dtpEntryDate.Value
        loLT1.OutgoCategoryKey = String.Empty
        loLT1.TransType = LedgerTransType.Withdraw

        Dim loLT2 As New C_Ledgers_Transaction
        With loLT2
            .Amount = Amount
            .Description = "Move from " & lsFromName
            .Memo = txtMemo.Text
            .TransactionDate = dtpEntryDate.Value
            ' Only a To ledger whose parent is the spending money key gets OutgoCategoryKey X; the
            ' others keep their default.
            Select Case loLedger_To.ParentKey
                Case strSPENDING_MONEY_KEY
                    .OutgoCategoryKey = "X"
            End Select
            .TransType = LedgerTransType.Add
        End With

        ' Each changed ledger is stored back into the collection at its own index before the
        ' single Save.
        loLedger_From.AddTransaction(loLT1)
        loLedgers_From.Item(liLedgerNumber_From) = loLedger_From
        loLedger_To.AddTransaction(loLT2)
        loLedgers_From.Item(liLedgerNumber_To) = loLedger_To
        loLedgers_From.Save()
        lbOK = True

        Return lbOK
    End Function

    ''' <summary>
    ''' Withdraws from the From ledger only and writes no register entry. It uses the same overdraw
    ''' rules and confirmation as a ledger-to-ledger move.
    ''' </summary>
    Private Function MoveToCheckRegister(ByVal Amount As Decimal) As Boolean
        Dim lbOK As Boolean = False
        Dim loDE As C_DisplayError

        If lvwFrom.SelectedItems.Count <= 0 Then
            loDE = New C_DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            Exit Function
        End If

        Dim loLI_From As ListViewItem = lvwFrom.SelectedItems(0)
        Dim loLedgers_From As New C_Ledgers(gtApp_Ledgers_Path)
        Dim liLedgerNumber_From As Integer = loLedgers_From.IndexOf(loLI_From.Tag.ToString)
        Dim loLedger_From As C_Ledger = loLedgers_From.Item(liLedgerNumber_From)

        ' Ledger-From safety checks
        If Amount > loLedger_From.CurrentBalance Then
            Select Case CType(System.Convert.ToInt32(loLI_From.Group.Name), LedgerType)
                Case LedgerType.SpendingMoney
                    loDE = New C_DisplayError("The " & gtSpendingMoneyName & " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.Bill
                    loDE = New C_DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.CreditCard
                    loDE = New C_DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case Else
                    Dim loFM As New C_FormMethods
                    If Not loFM.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        Exit Function
                    End If
            End Select
        End If

        ' The first letter is added at each use: "C" in the confirmation gives "Check register",
        ' and "c" in the description gives "Move to check register".
        Dim lsToName As String = "heck register"
        ' The From name shown is the row's first column text, not a name built from the parent
        ' key.
        If OKToMove(loLI_From.SubItems(0).Text, "C" & lsToName, Amount) Then
            Dim loLT1 As New C_Ledgers_Transaction
            loLT1.Amount = Amount
            loLT1.Description = "Move to c" & lsToName
            loLT1.Memo = txtMemo.Text
            loLT1.TransactionDate = dtpEntryDate.Value
            loLT1.OutgoCategoryKey = String.Empty
            loLT1.TransType = LedgerTransType.Withdraw

            loLedger_From.AddTransaction(loLT1)
            loLedgers_From.Item(liLedgerNumber_From) = loLedger_From
            loLedgers_From.Save()
            lbOK = True
        End If

        Return lbOK
    End Function

    ''' <summary>
    ''' Serves both the online transfer box and the ATM box, with Destination as the label. After
    ''' the ledger withdrawal is saved, two transaction register entries are written: an Add dated
    ''' cleared on the entry date, then a Withdraw of the same amount, described by Destination and
    ''' with no DateCleared set.
    ''' </summary>
    Private Function MoveToETransfer(ByVal Amount As Decimal, ByVal Destination As String) As Boolean
        Dim lbOK As Boolean = False
        Dim loDE As C_DisplayError

        If lvwFrom.SelectedItems.Count <= 0 Then
            loDE = New C_DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            Exit Function
        End If

        Dim loLI_From As ListViewItem = lvwFrom.SelectedItems(0)
        Dim loLedgers_From As New C_Ledgers(gtApp_Ledgers_Path)
        Dim liLedgerNumber_From As Integer = loLedgers_From.IndexOf(loLI_From.Tag.ToString)
        Dim loLedger_From As C_Ledger = loLedgers_From.Item(liLedgerNumber_From)

        ' Ledger-From safety checks
        If Amount > loLedger_From.CurrentBalance Then
            Select Case CType(System.Convert.ToInt32(loLI_From.Group.Name), LedgerType)
                Case LedgerType.SpendingMoney
                    loDE = New C_DisplayError("The " & gtSpendingMoneyName & " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.Bill
                    loDE = New C_DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case LedgerType.CreditCard
                    loDE = New C_DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    Exit Function
                Case Else
                    Dim loFM As New C_FormMethods
                    If Not loFM.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        Exit Function
                    End If
            End Select
        End If

        If OKToMove(loLI_From.SubItems(0).Text, Destination, Amount) Then
            Dim loLT1 As New C_Ledgers_Transaction
            loLT1.Amount = Amount
            loLT1.Description = "Move to transaction register"
            ' Here the memo holds the Destination label; the user's memo goes on the register's
            ' Withdraw entry instead.
            loLT1.Memo = Destination
            loLT1.TransactionDate = dtpEntryDate.Value
            loLT1.OutgoCategoryKey = String.Empty
            loLT1.TransType = LedgerTransType.Withdraw

            loLedger_From.AddTransaction(loLT1)
            loLedgers_From.Item(liLedgerNumber_From) = loLedger_From
            loLedgers_From.Save()

            Dim loTRE As New C_Transaction_Register_Entry
            loTRE.Amount = Amount
            loTRE.Description = "Move from " & loLI_From.SubItems(0).Text
            loTRE.Memo = Destination
            loTRE.EntryDate = dtpEntryDate.Value
            loTRE.DateCleared = dtpEntryDate.Value
            loTRE.TransType = LedgerTransType.Add

            Dim loTREs As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

            loTREs.Add(loTRE)

            loTRE = New C_Transaction_Register_Entry
            loTRE.Amount = Amount
            loTRE.Description = Destination
            loTRE.Memo = txtMemo.Text
            loTRE.EntryDate = dtpEntryDate.Value
            loTRE.TransType = LedgerTransType.Withdraw

            loTREs.Add(loTRE)
            ' Both register entries are saved together in one call.
            loTREs.Save()

            lbOK = True
        End If

        Return lbOK
    End Function

    ''' <summary>
    ''' Fills the F_Move_Money_Msg dialog with the date, names, formatted amount and memo. Any
    ''' result other than OK counts as a refusal and moves focus to the date picker so the user can
    ''' change it.
    ''' </summary>
    Private Function OKToMove(ByVal FromDesc As String, ByVal ToDesc As String, ByVal Amount As Decimal) As Boolean
        Dim lbOK As Boolean

        Dim loString As New C_StringMethods
        Dim loFMMsg As New F_Move_Money_Msg

        With loFMMsg
            .txtDate.Text = dtpEntryDate.Value.ToShortDateString
            .txtFrom.Text = FromDesc
            .txtTo.Text = ToDesc
            .txtAmount.Text = loString.MoneyFormat(Amount, True, 2, False)
            .txtMemo.Text = txtMemo.Text
        End With

        If loFMMsg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            dtpEntryDate.Focus()
            lbOK = False
        Else
            lbOK = True
        End If
        ' Disposed after its result is read, since a form shown with ShowDialog is not disposed
        ' when it closes.
        loFMMsg.Dispose()

        Return lbOK
    End Function

    ''' <summary>
    ''' The From list honours mbHideZeroBalances. The To list gets True in that position and True
    ''' for ListLedgers.
    ''' </summary>
    Private Sub PopulateLedgerListview()
        ' set up listview control and populate it with ledger groups
        ' list the ledgers
        Dim loPL As New C_Populate_Ledger_Listview
        loPL.AddListviewControl(lvwFrom, True, mbHideZeroBalances)
        loPL.AddGroups()
        loPL.ListLedgers(False)

        If lvwFrom.Items.Count > 0 Then
            If mtListviewKey.Length > 0 Then
                ' select the item indicated by the KEY from the calling form
                Dim loLVM As New C_ListviewMethods
                ' FindInTag searches the rows by the key held in Tag. A negative result leaves
                ' nothing selected.
                Dim liIdx As Integer = loLVM.FindInTag(lvwFrom, mtListviewKey, True)
                If liIdx >= 0 Then
                    lvwFrom.Items(liIdx).Selected = True
                    lvwFrom.Items(liIdx).EnsureVisible()
                End If
            End If
        End If

        ' A fresh populator is created for lvwTo instead of reusing the first one.
        loPL = New C_Populate_Ledger_Listview
        loPL.AddListviewControl(lvwTo, True, True)
        loPL.AddGroups()
        loPL.ListLedgers(True)
    End Sub

    ''' <summary>
    ''' Shared save path for OK, Again and Enter. It returns True only when a move was written and
    ''' its memo recorded.
    ''' </summary>
    Private Function SavedOK() As Boolean
        Dim loDE As C_DisplayError
        Dim lbOK As Boolean = False

        ' This check runs only for a ledger-to-ledger move with a ledger selected in both lists.
        ' A ticked check box skips it for those destinations. The comparison itself uses the
        ' ledger keys in Tag, not the indexes.
        If Not chkToCheckRegister.Checked AndAlso Not chkToETransfer.Checked AndAlso Not chkToATM.Checked AndAlso lvwFrom.SelectedItems.Count > 0 AndAlso lvwTo.SelectedItems.Count > 0 AndAlso lvwFrom.SelectedItems(0).Tag.ToString = lvwTo.SelectedItems(0).Tag.ToString Then
            loDE = New C_DisplayError("Money cannot be moved from and to the same ledger", "Error", False)
            lvwFrom.Focus()
            Exit Function
        End If

        Dim loString As New C_StringMethods
        ' Example: an amount box holding 0.00 parses to 0 and is refused, and so is a negative
        ' value.
        Dim ldAmount As Decimal = loString.DecimalFromText(txtAmount.Text)
        If ldAmount <= 0 Then
            loDE = New C_DisplayError("The Amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Function
        End If

        ' The boxes are tested in a fixed order, so the check register wins if more than one is
        ' ticked. With none ticked, a ledger-to-ledger move is attempted.
        If chkToCheckRegister.Checked Then
            If Not MoveToCheckRegister(ldAmount) Then Exit Function
        ElseIf chkToETransfer.Checked Then
            If Not MoveToETransfer(ldAmount, "Online transfer") Then Exit Function
        ElseIf chkToATM.Checked Then
            If Not MoveToETransfer(ldAmount, "ATM") Then Exit Function
        ElseIf Not MoveLedgerToLedger(ldAmount) Then
            Exit Function
        End If

        ' The memo is recorded only after the move has succeeded.
        AddAutoItems()
        lbOK = True

        Return lbOK
    End Function
End Class
