''' <summary>
''' Shows the ledgers in one list and the selected ledger's transactions in a second list, filtered
''' by a day range, with actions to move money, consolidate money and print. Load restores the
''' window placement from LocalINIValues, fills the day combo, builds the ledger list and selects a
''' starting ledger. Each change of ledger selection refills the transaction list and re-evaluates
''' the Move Money button. mbLoadingForm stays True until Shown, so day-combo changes made during
''' load do not refill the details. After the move or consolidate dialog returns OK, the ledger list
''' is rebuilt and the earlier ledger is found again by its Tag.
''' </summary>
Public Class F_Ledgers
	''' <summary>
	''' True from construction until Shown, so the SelectedIndex set during Load is ignored by the
	''' cmbDays handler.
	''' </summary>
	Private mbLoadingForm As Boolean = True
	Private mtRowKey As String = String.Empty
	''' <summary>
	''' Parent key of the ledger to select when the form loads; if left empty, the cushion ledger's
	''' parent key is used instead.
	''' </summary>
	Public WriteOnly Property RowKey() As String
		Set(ByVal Value As String)
			mtRowKey = Value
		End Set
	End Property
	Private Sub F_Ledgers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		With LocalINIValues
			.LedgersWindowState = Me.WindowState
			' A maximized window saves only its state, so the previous normal bounds remain in the
			' INI. A minimized window is first restored and saved as Normal, so the stored bounds
			' come from the normal window.
			If Not (Me.WindowState = FormWindowState.Maximized) Then
				If (Me.WindowState = FormWindowState.Minimized) Then Me.WindowState = FormWindowState.Normal
				.LedgersWindowState = FormWindowState.Normal
				.LedgersTop = Me.Top
				.LedgersLeft = Me.Left
				.LedgersHeight = Me.Height
				.LedgersWidth = Me.Width
			End If
			.WriteINI()
		End With
	End Sub
	Private Sub F_Ledgers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Select Case e.KeyCode
			Case Keys.Escape
				e.SuppressKeyPress = True
				Me.Close()
		End Select
	End Sub
	Private Sub F_Ledgers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		With LocalINIValues
			' All four values at -1 means no placement has been saved yet, so the window is
			' centred at its default size.
			If (.LedgersTop = -1 AndAlso .LedgersLeft = -1 AndAlso .LedgersHeight = -1 AndAlso .LedgersWidth = -1) Then
				Me.CenterToScreen()
			Else
				Me.Height = .LedgersHeight
				Me.Width = .LedgersWidth
				' A saved position with a negative coordinate keeps the saved size but is centred.
				' For example, Left = -5 fails the check, so the saved Top and Left are not
				' applied.
				If (.LedgersTop < 0 OrElse .LedgersLeft < 0) Then
					Me.WindowState = FormWindowState.Normal
					Me.CenterToScreen()
				Else
					Me.Top = .LedgersTop
					Me.Left = .LedgersLeft
					Me.WindowState = .LedgersWindowState
				End If
			End If
		End With


		Dim lComboboxMethods As C_ComboboxMethods = New C_ComboboxMethods
		' Each item carries a day count as its tag, which PopulateLedgerTransactions reads as an
		' integer; the "All" item carries 0.
		cmbDays.DisplayMember = "DisplayText"
		lComboboxMethods.AddComboboxItem(cmbDays, "30 Days", "30")
		lComboboxMethods.AddComboboxItem(cmbDays, "60 Days", "60")
		lComboboxMethods.AddComboboxItem(cmbDays, "90 Days", "90")
		lComboboxMethods.AddComboboxItem(cmbDays, "120 Days", "120")
		lComboboxMethods.AddComboboxItem(cmbDays, "All", "0")
		' Selects "All", the last item. The event this raises is ignored because mbLoadingForm is
		' still True.
		cmbDays.SelectedIndex = cmbDays.Items.Count - 1

		PopulateLedgers()

		Dim lLedgers As C_Ledgers = New C_Ledgers(gtApp_Ledgers_Path)
		Dim lListviewMethods As C_ListviewMethods = New C_ListviewMethods
		Dim lLedger As C_Ledger = Nothing
		If mtRowKey.Length > 0 Then
			lLedger = lLedgers.ItemByParentKey(mtRowKey)
		Else
			lLedger = lLedgers.ItemByParentKey(strCUSHION_KEY)
		End If
		lListviewMethods.SelectItemByTag(lvwLedgers, lLedger.Key, True)
		' If the ledger is missing from the filtered list, clearing the hide-zero checkbox raises
		' CheckedChanged, which rebuilds the list with zero balances included, and the search is
		' repeated.
		If Not (lListviewMethods.ItemFound) Then
			chkHideZeroBalances.Checked = False
			lListviewMethods.SelectItemByTag(lvwLedgers, lLedger.Key, True)
			If (lListviewMethods.ItemFound) Then lvwLedgers.SelectedItems(0).EnsureVisible()
		End If
		lListviewMethods = Nothing

	End Sub
	Private Sub F_Ledgers_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
		' Rebuilds the transaction list each time a move or resize of the window ends.
		PopulateLedgerTransactions()
	End Sub
	Private Sub F_Ledgers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		' Shown runs after Load, so day-combo changes from this point on refill the details.
		mbLoadingForm = False
		lvwLedgers.Focus()
	End Sub
	Private Sub btnMoveMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveMoney.Click
		Dim tListviewKey As String = String.Empty
		Dim tAmount As Decimal = 0D
		Dim lStringMethods As C_StringMethods = New C_StringMethods
		Dim lListviewMethods As C_ListviewMethods = New C_ListviewMethods
		If lvwLedgers.SelectedItems.Count > 0 Then
			With lvwLedgers.SelectedItems(0)
				' The Tag holds the ledger key, and the second column holds the balance text,
				' which is parsed back into a Decimal.
				tListviewKey = .Tag.ToString()
				tAmount = lStringMethods.DecimalFromText(.SubItems(1).Text)
			End With
		End If

		Dim lForm As F_Move_Money = New F_Move_Money
		' The dialog's amount is prefilled only for a nonzero balance, and its ledger only when a
		' row was selected.
		If tAmount <> 0D Then lForm.txtAmount.Text = lStringMethods.MoneyFormat(tAmount, True, 2, False)
		If tListviewKey.Length > 0 Then lForm.ListviewKey = tListviewKey
		lForm.HideZeroBalances = Not (chkHideZeroBalances.Checked)
		lForm.ShowDialog(Me)
		' A move changes balances, so the list is rebuilt. The ledger selected earlier is found by
		' its key; FindInTag returns -1 when no row matches.
		If lForm.DialogResult = DialogResult.OK Then
			PopulateLedgers()
			If tListviewKey.Length > 0 Then
				Dim tIndex As Integer = lListviewMethods.FindInTag(lvwLedgers, tListviewKey, True)
				If tIndex > -1 Then
					lvwLedgers.Items(tIndex).Selected = True
					lvwLedgers.Items(tIndex).EnsureVisible()
				End If
			End If
		End If
		lvwLedgers.Focus()
	End Sub
	Private Sub btnConsolidateMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsolidateMoney.Click
		Dim tFrom As String = String.Empty
		Dim lListviewMethods As C_ListviewMethods = New C_ListviewMethods

		' The selected key is not passed to the dialog. It is only used to reselect the same row
		' after the rebuild.
		If lvwLedgers.SelectedItems.Count > 0 Then
			tFrom = lvwLedgers.SelectedItems.Item(0).Tag.ToString()
		End If
		Dim lForm As F_Consolidate_Money = New F_Consolidate_Money
		lForm.ShowDialog(Me)
		If lForm.DialogResult = DialogResult.OK Then
			PopulateLedgers()
			If tFrom.Length > 0 Then
				Dim tIndex As Integer = lListviewMethods.FindInTag(lvwLedgers, tFrom, True)
				If tIndex >= 0 Then lvwLedgers.Items(tIndex).Selected = True
			End If
		End If
		lvwLedgers.Focus()
	End Sub
	Private Sub chkHideZeroBalances_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideZeroBalances.CheckedChanged
		' PopulateLedgers clears every row, so PopulateLedgerTransactions then finds no selection
		' and empties the details.
		PopulateLedgers()
		PopulateLedgerTransactions()
	End Sub
	Private Sub cmbDays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDays.SelectedIndexChanged
		If mbLoadingForm Then Exit Sub
		PopulateLedgerTransactions()
		lvwLedgerDetails.Focus()
	End Sub
	Private Sub lvwLedgerDetails_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLedgerDetails.SizeChanged
		Dim lListviewMethods As C_ListviewMethods = New C_ListviewMethods
		' Column 2 is the description column, which is resized to fit whenever the list changes
		' size.
		lListviewMethods.ResizeColumn(lvwLedgerDetails, 2)
	End Sub
	Private Sub lvwLedgers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLedgers.SelectedIndexChanged
		PopulateLedgerTransactions()
		SetMoveMoneyButton()
	End Sub
	Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click

		' Printing needs a selected ledger; without one the form beeps and does nothing.
		If (lvwLedgers.SelectedItems.Count <= 0) Then
			Beep()
			lvwLedgers.Focus()
			Exit Sub
		End If

		' The subtitle combines ledger name, balance, day range and the current time and date. It
		' serves as both the page header and the document name.
		With lvwLedgers.SelectedItems(0)
			Dim lStringBuilder As C_StringBuilder = New C_StringBuilder
			lStringBuilder.AppendString("Ledger Transactions")
			lStringBuilder.AppendString(ControlChars.CrLf)
			lStringBuilder.AppendString("Ledger: ")
			lStringBuilder.AppendString(.SubItems(0).Text)
			lStringBuilder.AppendString(ControlChars.CrLf)
			lStringBuilder.AppendString("Balance: ")
			lStringBuilder.AppendString(.SubItems(1).Text)
			lStringBuilder.AppendString(ControlChars.CrLf)
			lStringBuilder.AppendString("Include ")
			lStringBuilder.AppendString(cmbDays.Text)
			lStringBuilder.AppendString(ControlChars.CrLf)
			lStringBuilder.AppendString("As of: ")
			lStringBuilder.AppendString(Now.ToShortTimeString)
			lStringBuilder.AppendString(" ")
			lStringBuilder.AppendString(Now.ToShortDateString)
			Dim tSubTitle As String = lStringBuilder.FullText

			Dim lFormMethods As C_FormMethods = New C_FormMethods
			' A False result ends printing without building anything.
			If Not (lFormMethods.GetPrintParameters(Me, tSubTitle, True)) Then
				lvwLedgerDetails.Focus()
				Exit Sub
			End If

			' The detail list is converted into text lines using the configured print column
			' spacing and font size.
			Dim lConvertListviewToListbox As C_ConvertListviewToListbox = New C_ConvertListviewToListbox(lvwLedgerDetails, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
			Dim lLines As C_ConvertListviewToListbox = lConvertListviewToListbox
			Dim lPrintSource As C_Print_Source = New C_Print_Source(lLines.Listbox(False))
			lLines = Nothing
			lPrintSource.HeaderText = tSubTitle
			lPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
			lPrintSource.FooterText = gtPreparedWith

			Dim lForm As F_Print_Window = New F_Print_Window
			lForm.DocumentName = tSubTitle
			lForm.Go(lPrintSource, Me)

			lvwLedgerDetails.Focus()

		End With

	End Sub
	Private Sub PopulateLedgers()

		Dim tFirstItemIsCurrentYearTotal As Boolean = True

		lblLedgerName.Text = ""

		' BeginUpdate here pairs with EndUpdate after the list is filled, so the rebuild redraws
		' only once.
		With lvwLedgers
			.BeginUpdate()
			.Items.Clear()
		End With

		Dim lListBuilder As C_Populate_Ledger_Listview = New C_Populate_Ledger_Listview
		' The third argument is the inverse of the checkbox: True when zero balances are to be
		' shown.
		Select Case chkHideZeroBalances.Checked
			Case True
				lListBuilder.AddListviewControl(lvwLedgers, tFirstItemIsCurrentYearTotal, False)
			Case False
				lListBuilder.AddListviewControl(lvwLedgers, tFirstItemIsCurrentYearTotal, True)
		End Select
		lListBuilder.AddGroups()
		lListBuilder.ListLedgers(True)
		lListBuilder = Nothing

		lvwLedgers.EndUpdate()
		Dim lListviewMethods As C_ListviewMethods = New C_ListviewMethods
		lListviewMethods.ClearFocus(lvwLedgers)

	End Sub
	Private Sub PopulateLedgerTransactions()

		Dim tNoSelection As Boolean = False
		' A row whose Tag is empty is treated the same as having no selection, so the label and
		' the details are cleared.
		If (lvwLedgers.SelectedItems.Count <= 0) Then
			tNoSelection = True
		ElseIf (lvwLedgers.SelectedItems(0).Tag.Length <= 0) Then
			tNoSelection = True
		End If
		If tNoSelection Then
			lblLedgerName.Text = ""
			lvwLedgerDetails.Items.Clear()
			Exit Sub
		End If

		lblLedgerName.Text = lvwLedgers.SelectedItems(0).SubItems(0).Text
		' The ledgers are read fresh from gtApp_Ledgers_Path on every call, so balances changed by
		' the dialogs are picked up.
		Dim lLedgers As C_Ledgers = New C_Ledgers(gtApp_Ledgers_Path)
		Dim lLedger As C_Ledger = lLedgers.ItemByKey(lvwLedgers.SelectedItems(0).Tag.ToString())
		Dim lLedgerTransactions As C_Ledgers_Transactions = New C_Ledgers_Transactions(lLedger.TransactionsFilePath)
		Dim lItems As List(Of C_Ledgers_Transaction) = New List(Of C_Ledgers_Transaction)

		Dim lComboboxMethods As C_ComboboxMethods = New C_ComboboxMethods
		Dim tDays As Integer = lComboboxMethods.ComboboxItemTagAsInteger(cmbDays)
		' A tag of 0 ("All") takes every transaction. Any other value, such as 30, is passed on as
		' the day range.
		Select Case tDays
			Case 0
				lItems = lLedgerTransactions.Items
			Case Else
				lItems = lLedgerTransactions.ItemsInDayRange(tDays)
		End Select

		lvwLedgerDetails.BeginUpdate()
		lvwLedgerDetails.Items.Clear()
		Dim lOutgoCategorys As C_Outgo_Categorys = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
		Dim lListViewMethods As C_ListviewMethods = New C_ListviewMethods
		Dim lStringMethods As C_StringMethods = New C_StringMethods
		Dim lListviewItem As ListViewItem
		Dim lOutgoCategory As C_Outgo_Category
		For Each lTransaction As C_Ledgers_Transaction In lItems
			lListviewItem = New ListViewItem
			With lListviewItem
				' Columns are blank, date, description, memo, category, withdrawal and addition.
				.SubItems(0).Text = " "
				.SubItems.Add(lTransaction.TransactionDate.ToShortDateString())
				.SubItems.Add(lTransaction.Description)
				.SubItems.Add(lTransaction.Memo)

				' Spending-money ledgers show the spending-money name on its withdrawals. Every
				' other ledger shows the name of the transaction's outgo category, looked up by
				' key.
				Select Case lLedger.ParentKey
					Case strSPENDING_MONEY_KEY
						Select Case lTransaction.WithdrawalOfSpendingMoney
							Case True
								.SubItems.Add(gtSpendingMoneyName)
							Case Else
								.SubItems.Add(" ")
						End Select
					Case Else
						Select Case lTransaction.HasOutgoCategory
							Case True
								lOutgoCategory = lOutgoCategorys.ItemByKey(lTransaction.OutgoCategoryKey)
								.SubItems.Add(lOutgoCategory.Name)
							Case Else
								.SubItems.Add(" ")
						End Select
				End Select

				' An Add fills only the last column and a Withdraw only the one before it. Other
				' types get no amount columns.
				Select Case lTransaction.TransType
					Case LedgerTransType.Add
						.SubItems.Add(" ")
						.SubItems.Add(lStringMethods.MoneyFormat(lTransaction.Amount, False, 2, False))
					Case LedgerTransType.Withdraw
						.SubItems.Add(lStringMethods.MoneyFormat(lTransaction.Amount, False, 2, False))
						.SubItems.Add(" ")
				End Select

			End With
			lvwLedgerDetails.Items.Add(lListviewItem)
		Next lTransaction
		' Scrolls so the last row added is visible.
		If lvwLedgerDetails.Items.Count > 0 Then lvwLedgerDetails.Items(lvwLedgerDetails.Items.Count - 1).EnsureVisible()

		With lListViewMethods
			' Alternate-line shading is applied after all rows exist and before redrawing resumes.
			.SetListviewAltLines(lvwLedgerDetails, False, 2)
			lvwLedgerDetails.EndUpdate()
			lvwLedgers.Focus()
		End With

	End Sub
	Private Sub SetMoveMoneyButton()
		' The button starts disabled. It is enabled only for a non-spending-money row whose
		' balance is above zero: a balance of 12.50 enables it, while 0.00 or a negative amount
		' leaves it off.
		btnMoveMoney.Enabled = False
		Dim lStringMethods As C_StringMethods = New C_StringMethods
		If lvwLedgers.SelectedItems.Count > 0 Then
			Dim lListviewItem As ListViewItem = lvwLedgers.SelectedItems(0)
			If lListviewItem.SubItems(0).Text <> gtSpendingMoneyName AndAlso lStringMethods.DecimalFromText(lListviewItem.SubItems(1).Text) > 0D Then
				btnMoveMoney.Enabled = True
			End If
		End If
	End Sub
End Class
