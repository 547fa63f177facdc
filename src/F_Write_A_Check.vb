''' <summary>
''' A dialog for writing a check against a chosen ledger, with a searchable transaction register
''' beside the entry fields. SavedOK validates the inputs, asks for confirmation through OKToWrite,
''' then has RecordTheCheck post a withdrawal to the ledger and add two entries to the transaction
''' register. New memo texts go into the memo autocomplete list straight away and are kept in
''' mtNewMemos until the form closes, when they are saved to the memo collection. The register
''' search keeps its position in miFindIndex, so F3 can continue a search started from the search
''' picture.
''' </summary>
Public Class F_Write_A_Check
	''' <summary>
	''' Position of the last search hit in lvwRegister. A value of -1 means there is no active
	''' search, so F3 only beeps.
	''' </summary>
	Private miFindIndex As Integer = -1
	Private moMEMO As New AutoCompleteStringCollection
	Private moMEMO_COLL As New C_Memos(M_Members.gtApp_Memos_Path)
	Private Enum IncludeScope
		CurrentMonth
		PlusLastMonth
		PlusLast3Months
		PlusLast6Months
		PlusLast12Months
		All
	End Enum
	Private moNT As New C_NumericTextbox
	''' <summary>
	''' Memos first typed in this session; they are kept here until FormClosing writes them to
	''' moMEMO_COLL.
	''' </summary>
	Private mtNewMemos() As String = {}

	Private Sub F_Income_Deposit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		' The array starts out empty ({}), so its upper bound is -1 until a memo is added, and
		' then the save is skipped.
		If mtNewMemos.GetUpperBound(0) > -1 Then
			For Each lsMemo As String In mtNewMemos
				Dim loMemo As New C_Memo
				With loMemo
					.Memo = lsMemo
				End With
				moMEMO_COLL.Add(loMemo)
				loMemo = Nothing
			Next
			moMEMO_COLL.Save()
		End If
	End Sub

	Private Sub F_Income_Deposit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		' Select Case True takes the first case that is true, so any key pressed with Ctrl is
		' handled only by the inner Ctrl branch.
		Select Case True
			Case e.Control
				Select Case e.KeyCode
					Case Keys.V
						' Pasting is checked by the numeric validator only when the amount box has
						' focus.
						If Me.ActiveControl.Name = "txtAmount" Then
							moNT.ValidateCtrlV(txtAmount)
						End If
				End Select
			Case Else
				Select Case e.KeyCode
					Case Keys.Escape
						e.SuppressKeyPress = True
						Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
						Me.Close()
					Case Keys.F3
						If miFindIndex < 0 Then
							Beep()
						Else
							Dim loListview As New C_ListviewMethods
							' FindNext starts from the previous hit; it returns a negative index
							' when there is no further match, which SearchResult reports as not
							' found.
							miFindIndex = loListview.FindNext(lvwRegister, txtSearchString.Text, miFindIndex, False)
							loListview = Nothing
							Call SearchResult()
						End If
				End Select
		End Select
	End Sub

	Private Sub F_Deposit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		' The textbox is given the collection's own autocomplete list, so items that AddAutoItems
		' adds later are offered at once.
		moMEMO = moMEMO_COLL.AutoCompleteCollection
		With txtMemo
			.AutoCompleteCustomSource = moMEMO
			.AutoCompleteMode = AutoCompleteMode.Append
			.AutoCompleteSource = AutoCompleteSource.CustomSource
		End With

		Call PopulateLedgerListview()
		Dim loCombobox As New C_ComboboxMethods
		With cmbInclude
			.DisplayMember = "DisplayText"
			loCombobox.AddComboboxItem(cmbInclude, "Current month", CType(IncludeScope.CurrentMonth, String))
			loCombobox.AddComboboxItem(cmbInclude, "Current plus last month", CType(IncludeScope.PlusLastMonth, String))
			loCombobox.AddComboboxItem(cmbInclude, "Current plus last 3 months", CType(IncludeScope.PlusLast3Months, String))
			loCombobox.AddComboboxItem(cmbInclude, "Current plus last 6 months", CType(IncludeScope.PlusLast6Months, String))
			loCombobox.AddComboboxItem(cmbInclude, "Current plus last 12 months", CType(IncludeScope.PlusLast12Months, String))
			loCombobox.AddComboboxItem(cmbInclude, "All", CType(IncludeScope.All, String))
			' Setting the index raises SelectedIndexChanged, which calls DisplayRegister, so this
			' line is also what fills the register on first load.
			.SelectedIndex = 0
		End With
	End Sub
	Private Sub btnAgain_Click_1(sender As Object, e As EventArgs) Handles btnAgain.Click
		' Once the check is saved, the form stays open for another one; the ledger list is rebuilt
		' so it shows the new balances, and the entry fields are cleared, while the date and
		' register scope are kept.
		If SavedOK() Then
			Call AddAutoItems()
			F_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
			F_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.HubAccount, "", "")
			Call PopulateLedgerListview()
			txtCheckNumber.Text = String.Empty
			txtPayee.Text = String.Empty
			txtMemo.Text = String.Empty
			txtAmount.Text = ""
			txtCheckNumber.Focus()
		End If
	End Sub
	Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
		If SavedOK() Then
			F_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
			F_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.HubAccount, "", "")
			Me.DialogResult = DialogResult.OK
			Me.Close()
		End If
	End Sub
	Private Sub cmbInclude_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInclude.SelectedIndexChanged
		Call DisplayRegister()
	End Sub
	Private Sub picLookUp_Click(sender As System.Object, e As System.EventArgs) Handles picLookUp.Click
		Dim loForm As New F_List
		loForm.TypeOfList = F_List.ListType.Memos
		If loForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' The memo is taken from the first column of the first selected row in the list
			' dialog.
			txtMemo.Text = loForm.lvwList.SelectedItems(0).SubItems(0).Text
		End If
		txtMemo.Focus()
	End Sub
	Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click
		Call StartSearch()
	End Sub
	Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtCheckNumber.GotFocus, txtPayee.GotFocus, txtMemo.GotFocus, txtAmount.GotFocus
		CType(sender, TextBox).SelectAll()
	End Sub
	Private Sub txtAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmount.KeyDown
		' Keystrokes go through the numeric validator; the meaning of the two flag arguments is
		' defined by C_NumericTextbox.
		moNT.ValidateKeystroke(sender, e, False, True)
  End Sub
  Private Sub txtAmount_LostFocus(sender As Object, e As EventArgs) Handles txtAmount.LostFocus
    Dim loString As New C_StringMethods
    ' Parses whatever was typed and writes it back as money with two decimal places, so OKToWrite
    ' and SavedOK read a normalised value.
    txtAmount.Text = loString.MoneyFormat(loString.DecimalFromText(txtAmount.Text), True, 2, False)
  End Sub
	Private Sub txtSearchString_TextChanged(sender As Object, e As EventArgs) Handles txtSearchString.TextChanged
		' Changing the search text ends the current search, so F3 cannot continue with a stale
		' position.
		miFindIndex = -1
	End Sub
	Private Sub AddAutoItems()
		Dim loArrays As New C_Arrays

		Dim lsMemo As String
		lsMemo = txtMemo.Text.Trim
		If lsMemo.Length > 0 Then
			' Only memos not already held in the saved memo collection are added, both to
			' autocomplete and to the pending list.
			If moMEMO_COLL.DupMemo(lsMemo) = False Then
				moMEMO.Add(lsMemo)
				loArrays.AddStringToArray(mtNewMemos, lsMemo)
			End If
		End If
	End Sub
	Private Sub DisplayRegister()
		Dim loDates As New C_DateMethods
		Dim loDate As New C_Date
		loDate.BaseDate = loDates.GetFirstDateInMonth(Now)
		Dim lbAll As Boolean = False
		Dim loCBO As New C_ComboboxMethods
		' Each item's tag holds the enum's numeric text, so reading it back as an integer gives
		' the scope. For example, "Current plus last 3 months" is tagged "2", which maps to
		' PlusLast3Months.
		Select Case CType(loCBO.ComboboxItemTagAsInteger(cmbInclude), IncludeScope)
			Case IncludeScope.PlusLastMonth
				' The base date starts as the first day of the current month and is moved back by
				' the chosen number of months, which widens the range that is displayed.
				loDate.AddMonths(-1)
			Case IncludeScope.PlusLast3Months
				loDate.AddMonths(-3)
			Case IncludeScope.PlusLast6Months
				loDate.AddMonths(-6)
			Case IncludeScope.PlusLast12Months
				loDate.AddMonths(-12)
			Case IncludeScope.All
				' Remove the default first of the current month
				lbAll = True
			Case IncludeScope.CurrentMonth
		End Select
		Dim loRegister As New C_TransactionRegister
		loRegister.DisplayRegister(lvwRegister, loDate, lbAll)
	End Sub
	Private Function OKToWrite() As Boolean
		Dim lfrmMsg As New F_Write_A_Check_Msg
		Dim lbRet As Boolean

		Dim loString As New C_StringMethods

		With lfrmMsg
			.txtDate.Text = dtpEntryDate.Value.ToShortDateString()
			.txtCheckNumber.Text = txtCheckNumber.Text
			.txtPayee.Text = txtPayee.Text
			.txtAmount.Text = loString.MoneyFormat(loString.DecimalFromText(txtAmount.Text), True, 2, False)
			.txtMemo.Text = txtMemo.Text
			' SavedOK checks that a From ledger is selected before calling this, so
			' SelectedItems(0) is present.
			Dim loItem As ListViewItem = lvwFrom.SelectedItems(0)
			.txtTakeFrom.Text = loItem.SubItems(0).Text
		End With
		' Any result other than OK, including closing the confirmation dialog, counts as a
		' refusal, and focus goes back to the first entry field.
		If lfrmMsg.ShowDialog <> DialogResult.OK Then
			dtpEntryDate.Focus()
			lbRet = False
		Else
			lbRet = True
		End If
		Return lbRet
	End Function
	Private Sub PopulateLedgerListview()
		Dim loLedger As New C_Populate_Ledger_Listview
		loLedger.AddListviewControl(lvwFrom, True, False)
		loLedger.AddGroups()
		loLedger.ListLedgers(False)
	End Sub
	Private Function RecordTheCheck(Amount As Decimal) As Boolean
		Dim lbRet As Boolean = False

		Dim loLVI As ListViewItem = lvwFrom.SelectedItems(0)
		Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
		' The ledger is found by the key stored in the list item's Tag, not by the position of the
		' row.
		Dim liSpot As Integer = loLedgers.IndexOf(loLVI.Tag.ToString)
		Dim loLedger1 As C_Ledger = loLedgers.Item(liSpot)
		Dim loString As New C_StringMethods

		' Reduce the balance of the account where the money is taken from
		If Amount > loLedger1.CurrentBalance Then
			' The group name of the list item holds the ledger type as a number.
			Select Case CType(Convert.ToInt32(loLVI.Group.Name), M_Enums.LedgerType)
				Case M_Enums.LedgerType.SpendingMoney
					Dim oError As New C_DisplayError("The " & M_Members.gtSpendingMoneyName & " ledger may not have a balance less than zero", _
																	"Error", False)
					txtAmount.Text = loString.MoneyFormat(loLedger1.CurrentBalance, True, 2, False)
					txtAmount.Focus()
					Exit Function
				Case M_Enums.LedgerType.Bill
					Dim oError As New C_DisplayError("A bill ledger may not have a balance less than zero", "Error", False)
					txtAmount.Text = loString.MoneyFormat(loLedger1.CurrentBalance, True, 2, False)
					txtAmount.Focus()
					Exit Function
				Case M_Enums.LedgerType.CreditCard
					Dim oError As New C_DisplayError("A credit card ledger may not have a balance less than zero", "Error", False)
					txtAmount.Text = loString.MoneyFormat(loLedger1.CurrentBalance, True, 2, False)
					txtAmount.Focus()
					Exit Function
				Case Else
					Dim loFM As New C_FormMethods
					If Not loFM.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
						txtAmount.Text = loString.MoneyFormat(loLedger1.CurrentBalance, True, 2, False)
						txtAmount.Focus()
						Exit Function
					End If
			End Select
		End If

		Dim loTrans As New C_Ledgers_Transaction

		With loTrans
			.Amount = Amount
			.Description = "For check number " & txtCheckNumber.Text
			.Memo = txtMemo.Text
			.TransactionDate = dtpEntryDate.Value
			.OutgoCategoryKey = String.Empty
			.TransType = M_Enums.LedgerTransType.Withdraw
		End With
		' The withdrawal is posted to the ledger object and the whole ledger collection is saved
		' before anything is written to the register.
		loLedger1.AddTransaction(loTrans)

		loLedgers.Item(liSpot) = loLedger1
		loLedgers.Save()
		loLedgers = Nothing
		loLedger1 = Nothing

		' Add the charges to MONEY OUT category
		Dim lotre1 As New C_Transaction_Register_Entry
		' This entry records the money taken from the ledger as an Add with a cleared date. The
		' check itself, in the next entry, is a Withdraw with no cleared date.
		With lotre1
			.EntryDate = dtpEntryDate.Value
			.Description = "From " & loLVI.SubItems(0).Text
			.Memo = "Fee/Check"
			.DateCleared = dtpEntryDate.Value
			.Amount = Amount
			.TransType = M_Enums.LedgerTransType.Add
		End With

		Dim loRegister As New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
		loRegister.Add(lotre1)

		' Add the check
		Dim lotre2 As New C_Transaction_Register_Entry
		With lotre2
			.EntryDate = dtpEntryDate.Value
			.CheckNumber = txtCheckNumber.Text
			.Description = txtPayee.Text
			.Memo = txtMemo.Text
			.Amount = Amount
			.TransType = M_Enums.LedgerTransType.Withdraw
		End With
		loRegister.Add(lotre2)
		' Both register entries are written in one save.
		loRegister.Save()

		lbRet = True

		Return lbRet
	End Function
	Private Function SavedOK() As Boolean
		Dim lbRet As Boolean = False
		
		txtCheckNumber.Text = txtCheckNumber.Text.Trim()
		' A missing check number is only a warning; if the user confirms, saving goes ahead
		' without a number.
		If txtCheckNumber.Text.Length <= 0 Then
			Dim loFM As New C_FormMethods
			If Not loFM.UserIsSerious(Me, "The check number is missing", "Write A Check", True, False) Then
				txtCheckNumber.Focus()
				Exit Function
			End If
		End If

		txtPayee.Text = txtPayee.Text.Trim()
		If txtPayee.Text.Length <= 0 Then
			Dim oError As New C_DisplayError("A 'Pay to the order of' is required", "Error", False)
			txtPayee.Focus()
			Exit Function
		End If

		Dim loString As New C_StringMethods
		Dim ldAmount As Decimal = loString.DecimalFromText(txtAmount.Text)
		If ldAmount <= 0.0 Then
			Dim oError As New C_DisplayError("The Amount must be more than zero", "Error", False)
			txtAmount.Focus()
			Exit Function
		End If

		' This test has to come before OKToWrite and RecordTheCheck, because both read
		' SelectedItems(0).
		If lvwFrom.SelectedItems.Count <= 0 Then
			Dim oError As New C_DisplayError("Select a From ledger", "Error", False)
			lvwFrom.Focus()
			Exit Function
		End If

		' Confirm the entries
		If OKToWrite() Then
			' False from RecordTheCheck means a balance check stopped the write, so nothing
			' further is done and the caller keeps the form open.
			If RecordTheCheck(ldAmount) Then
				' Add autoadd items
				Call AddAutoItems()
				Call DisplayRegister()
				lbRet = True
			Else
				lbRet = False
			End If
		Else
			lbRet = False
		End If
		Return lbRet
	End Function
	Private Sub SearchResult()
		If miFindIndex < 0 Then
			MessageBox.Show("Search string not found", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Try
				Dim loListview As New C_ListviewMethods
				' Errors from clearing the focus are ignored, so a failed clear does not disturb
				' the not-found message.
				loListview.ClearFocus(lvwRegister)
			Catch ex As Exception

			End Try
		Else
			Call SelectListviewItem(miFindIndex)
		End If
	End Sub
	Private Sub SelectListviewItem(Optional Index As Integer = -1)
		Dim liTemp As Integer
		' With no index given, the last row is selected. Otherwise the row is selected only if it
		' exists; for example, with 5 rows an index of 5 fails the test 5 >= 6 and nothing is
		' selected.
		If Index < 0 Then
			liTemp = lvwRegister.Items.Count - 1
			If liTemp > -1 Then
				lvwRegister.Items(liTemp).Selected = True
				lvwRegister.SelectedItems(0).EnsureVisible()
			End If
		Else
			If lvwRegister.Items.Count >= Index + 1 Then
				lvwRegister.Items(Index).Selected = True
				lvwRegister.SelectedItems(0).EnsureVisible()
			End If
		End If
		' Remove it to turn the focus from the searched item.
		Try
			Dim loListview As New C_ListviewMethods
			loListview.ClearFocus(lvwRegister)
		Catch ex As Exception

		End Try
		lvwRegister.Focus()
	End Sub
	Private Sub StartSearch()
		' An empty search string only beeps and returns focus to the search box, leaving
		' miFindIndex as it was.
		If txtSearchString.TextLength <= 0 Then
			Beep()
			txtSearchString.Focus()
			Exit Sub
		End If
		Dim loListview As New C_ListviewMethods
		' Find searches the whole register, and its result becomes the starting point for later F3
		' presses.
		miFindIndex = loListview.Find(lvwRegister, txtSearchString.Text, False)
		loListview = Nothing
		Call SearchResult()
	End Sub
End Class
