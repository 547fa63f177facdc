''' <summary>
''' A form that lists transaction register entries in a list view, limited to a date range picked in
''' a combo box, and lets the user search, print, edit and void withdrawals. Choosing a range calls
''' DisplayRegister, which passes a start date (first of the current month, moved back by whole
''' months) and an include-all flag to C_TransactionRegister. A right-click on an uncleared
''' withdrawal opens a context menu. Its Edit and Void handlers change the list row and then the
''' stored register entry whose key is in the row's Tag. Search position is kept in miFindIndex:
''' Ctrl+Q or the search picture sets it, F3 moves it forward, and editing the search text resets
''' it.
''' </summary>
Public Class F_Transaction_Register
    ''' <summary>
    ''' Row index of the last search match. A negative value means there is no search to continue,
    ''' so F3 beeps. Find and FindNext return a negative value when they find nothing, which
    ''' SearchResult reports as not found.
    ''' </summary>
    Private miFindIndex As Integer = -1

    ''' <summary>
    ''' The values are stored as the combo items' tags, as strings, and read back as integers in
    ''' DisplayRegister. Items are added in enum order, so list index 0 is CurrentMonth.
    ''' </summary>
    Private Enum IncludeScope As Integer
        CurrentMonth = 0
        PlusLastMonth = 1
        PlusLast3Months = 2
        PlusLast6Months = 3
        PlusLast12Months = 4
        All = 5
    End Enum

    ''' <summary>
    ''' Ctrl+P prints and Ctrl+Q starts a new search. Without Ctrl, Escape closes the form and F3
    ''' continues the current search.
    ''' </summary>
    Private Sub F_Non_Check_Register_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.P
                    PrintIt()

                Case Keys.Q
                    StartSearch()

            End Select

        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Keeps the Escape key from also reaching the focused control.
                    e.SuppressKeyPress = True
                    Me.Close()

                Case Keys.F3
                    ' F3 only continues a search that has already matched. After a miss or a
                    ' change to the search text the index is negative, so the user has to start
                    ' again with Ctrl+Q.
                    If miFindIndex < 0 Then
                        Beep()
                    Else
                        Dim clsLVMethods As New C_ListviewMethods
                        ' FindNext searches on from the previous match. Its result replaces the
                        ' index, so a miss makes later F3 presses beep.
                        miFindIndex = clsLVMethods.FindNext(lvwRegister, txtSearchString.Text, miFindIndex, False)
                        clsLVMethods = Nothing
                        SearchResult()
                    End If

            End Select
        End If

    End Sub

    Private Sub F_Non_Check_Register_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load the list of include options:
        Dim ComboboxMethods As New C_ComboboxMethods
        ' Set before the items are added so each combo entry shows its display text.
        cmbInclude.DisplayMember = "DisplayText"
        ComboboxMethods.AddComboboxItem(cmbInclude, "Current month", CStr(IncludeScope.CurrentMonth))
        ComboboxMethods.AddComboboxItem(cmbInclude, "Current plus last month", CStr(IncludeScope.PlusLastMonth))
        ComboboxMethods.AddComboboxItem(cmbInclude, "Current plus last 3 months", CStr(IncludeScope.PlusLast3Months))
        ComboboxMethods.AddComboboxItem(cmbInclude, "Current plus last 6 months", CStr(IncludeScope.PlusLast6Months))
        ComboboxMethods.AddComboboxItem(cmbInclude, "Current plus last 12 months", CStr(IncludeScope.PlusLast12Months))
        ComboboxMethods.AddComboboxItem(cmbInclude, "All", CStr(IncludeScope.All))
        ' Changing the selection from none to 0 raises SelectedIndexChanged, which calls
        ' DisplayRegister, so the list is first filled here.
        cmbInclude.SelectedIndex = 0

    End Sub

    Private Sub cmnuRegister_Edit_Click(sender As Object, e As EventArgs) Handles cmnuRegister_Edit.Click


        ' A selection exists here because MouseUp only shows the menu when a row is selected.
        ' Sub-item columns used: 2 check number, 3 description, 4 memo, 5 cleared mark, 6
        ' withdrawal amount.
        Dim iItemIndex As Integer = lvwRegister.SelectedIndices(0)
        Dim liSourceItem As ListViewItem = lvwRegister.Items(iItemIndex)
        Dim objEditDialog As New F_Transaction_Edit
        With objEditDialog
            .CheckNumber = liSourceItem.SubItems(2).Text.Trim
            .Description = liSourceItem.SubItems(3).Text.Trim
            .Memo = liSourceItem.SubItems(4).Text.Trim
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                Dim DateMethods As New C_DateMethods
                With liSourceItem
                    .SubItems(2).Text = objEditDialog.CheckNumber
                    .SubItems(3).Text = objEditDialog.Description
                    .SubItems(4).Text = objEditDialog.Memo
                End With
                With lvwRegister.Items
                    .RemoveAt(iItemIndex)
                    .Insert(iItemIndex, liSourceItem)
                End With

                ' The register is read fresh from its file. The collection's default member turns
                ' the row's Tag key into a position in Items.
                Dim Registers As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
                Dim iRegister As Integer = Registers(liSourceItem.Tag.ToString)
                Dim objRegister As C_Transaction_Register_Entry = Registers.Items(iRegister)
                ' Values are copied from the updated row, so the list and the saved entry hold the
                ' same trimmed text.
                objRegister.CheckNumber = liSourceItem.SubItems(2).Text
                objRegister.Description = liSourceItem.SubItems(3).Text
                objRegister.Memo = liSourceItem.SubItems(4).Text
                Registers.Items(iRegister) = objRegister
                Registers.Save()
                objRegister = Nothing

            End If

        End With

    End Sub

    Private Sub cmnuRegister_VoidCheck_Click(sender As Object, e As EventArgs) Handles cmnuRegister_VoidCheck.Click

        Dim liSourceItem As ListViewItem = lvwRegister.SelectedItems(0)
        ' Despite its name, sDescription holds the check number column. The title uses the check
        ' number when there is one, otherwise the description. For example, check 1043 gives "
        ' (check number 1043)".
        Dim sDescription As String = liSourceItem.SubItems(2).Text.Trim
        Dim sTitle As String = " ("
        If sDescription.Length > 0 Then
            sTitle = sTitle & "check number " & sDescription
        Else
            sTitle = sTitle & liSourceItem.SubItems(3).Text.Trim
        End If
        sTitle = sTitle & ")"
        Dim StringMethods As New C_StringMethods
        ' The amount is read before the row's amount cell is blanked below. This value is then
        ' used for both the ledger deposit and the new register withdrawal.
        Dim decVoidAmount As Decimal = StringMethods.DecimalFromText(liSourceItem.SubItems(6).Text)
        Dim StringBuilder As New C_StringBuilder
        StringBuilder.AppendString("Void selected withdrawal" & sTitle)
        StringBuilder.AppendString("?")
        StringBuilder.AppendString(vbNewLine & vbNewLine)
        StringBuilder.AppendString("The withdrawal amount ")
        StringBuilder.AppendString("(")
        StringBuilder.AppendString(StringMethods.MoneyFormat(decVoidAmount, True, 2, False))
        StringBuilder.AppendString(")")
        StringBuilder.AppendString(" will be added to the Unallocated ledger")
        StringBuilder.AppendString(vbNewLine & vbNewLine)
        StringBuilder.AppendString("A void cannot be undone")
        Dim FormMethods As New C_FormMethods
        ' Nothing is changed unless the user confirms.
        If FormMethods.UserIsSerious(StringBuilder.FullText, "Serious?", False, True) Then
            With liSourceItem
                .SubItems(3).Text = "Void" & sTitle
                .SubItems(4).Text = ""
                ' The "X" in the cleared column makes MouseUp refuse any later edit or void of
                ' this row.
                .SubItems(5).Text = "X"
                .SubItems(6).Text = ""
            End With
            Dim iItemIndex As Integer = lvwRegister.SelectedItems(0).Index
            With lvwRegister
                .BeginUpdate()
                .Items.RemoveAt(iItemIndex)
                .Items.Insert(iItemIndex, liSourceItem)
                .EndUpdate()
            End With
            'Update the register entry
            Dim sRegisterKey As String = liSourceItem.Tag.ToString
            Dim objTransactionRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
            iItemIndex = objTransactionRegister(sRegisterKey)
            Dim objRegisterItem As C_Transaction_Register_Entry = objTransactionRegister.Items(iItemIndex)
            objRegisterItem.Description = "Void" & sTitle
            objRegisterItem.Memo = ""
            ' The voided entry keeps its key but gets a zero amount and a cleared date of now.
            objRegisterItem.DateCleared = Now
            objRegisterItem.Amount = 0
            objTransactionRegister.Items(iItemIndex) = objRegisterItem
            objTransactionRegister.Save()
            objRegisterItem = Nothing
            'Create ledger deposit in Unallocated ledger
            Dim objLedgerTrans As New C_Ledgers_Transaction
            objLedgerTrans.Description = "Void" & sTitle
            objLedgerTrans.Memo = ""
            objLedgerTrans.TransactionDate = Now
            objLedgerTrans.Amount = decVoidAmount
            objLedgerTrans.TransType = LedgerTransType.Add
            ' The deposit goes to the ledger found by strCUSHION_KEY, which the confirmation text
            ' calls the Unallocated ledger, and is saved right away.
            Dim objLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            Dim objLedger As C_Ledger = objLedgers.ItemByParentKey(strCUSHION_KEY)
            objLedger.AddTransaction(objLedgerTrans)
            objLedgers.Save()
            'Create a new item in the register that records the withdrawal from the account
            Dim objRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
            Dim objRegisterEntry As New C_Transaction_Register_Entry
            objRegisterEntry.Description = "Move to Unallocated"
            objRegisterEntry.Memo = "Void" & sTitle
            objRegisterEntry.EntryDate = Now
            objRegisterEntry.Amount = decVoidAmount
            objRegisterEntry.TransType = LedgerTransType.Withdraw
            objRegisterEntry.DateCleared = Now
            objRegister.Add(objRegisterEntry)
            objRegister.Save()
            ' Reloads the list so it shows the new entry, then refreshes the ledger summary on the
            ' main window.
            DisplayRegister()
            F_MDIMain.UpdateLedgerSummary()

        End If

    End Sub

    Private Sub cmbInclude_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInclude.SelectedIndexChanged
        DisplayRegister()

    End Sub

    Private Sub lvwRegister_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwRegister.MouseUp

        ' Only a right-click on a selected row opens the menu. Deposits, whose amount column 6 is
        ' empty, and cleared rows, which have text in column 5, are turned away with a message.
        If e.Button = MouseButtons.Right Then
            If lvwRegister.SelectedItems.Count > 0 Then
                Dim liSourceItem As ListViewItem = lvwRegister.SelectedItems(0)
                'Trap any item that is a deposit
                If liSourceItem.SubItems(6).Text.Trim.Length <= 0 Then
                    Dim objErrMThis As New C_DisplayError("Only withdrawals may be edited or voided", "Add item", False)
                    objErrMThis = Nothing
                    Exit Sub

                End If
                'Trap any item that has cleared
                If liSourceItem.SubItems(5).Text.Trim.Length > 0 Then
                    Dim objErrMThis As New C_DisplayError("Cleared items cannot be edited or voided", "Cleared item", False)
                    objErrMThis = Nothing
                    Exit Sub

                End If

                cmnuRegister.Show(System.Windows.Forms.Cursor.Position)

            End If

        End If

    End Sub

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

    Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click
        StartSearch()
    End Sub

    Private Sub txtSearchString_TextChanged(sender As Object, e As EventArgs) Handles txtSearchString.TextChanged
        miFindIndex = -1
    End Sub

    ''' <summary>
    ''' Worked example: in month M, PlusLast3Months moves the start date from the first day of M to
    ''' the first day of M-3. CurrentMonth leaves it at the first day of M.
    ''' </summary>
    Private Sub DisplayRegister()
        Dim DateMethods As New C_DateMethods
        Dim ScopeDate As New C_Date
        ScopeDate.BaseDate = DateMethods.GetFirstDateInMonth(Now)
        Dim IncludeAll As Boolean = False
        Dim UseIndex As Integer
        Dim ComboboxMethods As New C_ComboboxMethods
        ' The combo item's tag is read as an integer and taken as the IncludeScope value.
        Dim Scope As IncludeScope = ComboboxMethods.ComboboxItemTagAsInteger(cmbInclude)
        Select Case Scope
            Case IncludeScope.PlusLastMonth
                UseIndex = -1
                ScopeDate.AddMonths(UseIndex)
            Case IncludeScope.PlusLast3Months
                UseIndex = -3
                ScopeDate.AddMonths(UseIndex)
            Case IncludeScope.PlusLast6Months
                UseIndex = -6
                ScopeDate.AddMonths(UseIndex)
            Case IncludeScope.PlusLast12Months
                UseIndex = -12
                ScopeDate.AddMonths(UseIndex)
            Case IncludeScope.All
                ' All leaves ScopeDate unchanged; the IncludeAll flag carries the choice to the
                ' display routine instead.
                IncludeAll = True
            Case IncludeScope.CurrentMonth
                'No change
        End Select

        Dim objRegister As New C_TransactionRegister
        objRegister.DisplayRegister(lvwRegister, ScopeDate, IncludeAll)

    End Sub

    Private Sub PrintIt()
        Dim StringBuilder As New C_StringBuilder
        ' The header has three lines: the form caption, the chosen range, and the current time and
        ' date.
        StringBuilder.AppendString(Me.Text)
        StringBuilder.AppendString(vbNewLine)
        StringBuilder.AppendString("Include ")
        StringBuilder.AppendString(cmbInclude.Text)
        StringBuilder.AppendString(vbNewLine)
        StringBuilder.AppendString("As of: ")
        StringBuilder.AppendString(Now.ToShortTimeString)
        StringBuilder.AppendString(" ")
        StringBuilder.AppendString(Now.ToShortDateString)
        Dim strTitle As String = StringBuilder.FullText
        Dim objForm As New C_FormMethods
        ' Printing goes ahead only when GetPrintParameters returns True. Either way, focus goes
        ' back to the list.
        If objForm.GetPrintParameters(Me, strTitle, True) Then
            'Printer possible so do it
            Dim objLine As C_ConvertListviewToListbox = New C_ConvertListviewToListbox(lvwRegister, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
            Dim objText As C_Print_Source = New C_Print_Source(objLine.Listbox(False))
            objLine = Nothing
            objText.HeaderText = strTitle
            objText.CenterHeaderText = LocalINIValues.PrintCenterHeading
            objText.FooterText = gtPreparedWith
            Dim MethodPrint As New F_Print_Window
            MethodPrint.DocumentName = strTitle
            MethodPrint.Go(objText, Me)
            lvwRegister.Focus()

        Else
            lvwRegister.Focus()

        End If

    End Sub

    Private Sub SearchResult()
        ' On a miss, the user sees a message and the list's focus mark is cleared. Any error from
        ' ClearFocus is ignored.
        If miFindIndex < 0 Then
            'String not found
            Dim strMessage As String = "Search string not found"
            MessageBox.Show(strMessage, "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Try
                Dim clsLVMethods As New C_ListviewMethods
                clsLVMethods.ClearFocus(lvwRegister)
                clsLVMethods = Nothing
            Catch ex As Exception

            End Try

        Else
            'String found
            SelectListviewItem(miFindIndex)

        End If

    End Sub

    Private Sub SelectListviewItem(Optional Index As Integer = -1)
        'By default, set focus on the last item in the list
        With lvwRegister
            ' With no index given, the last row is selected. Otherwise the row is selected only if
            ' it exists: with 5 rows, index 4 is selected and index 5 is skipped.
            If Index < 0 Then
                If .Items.Count > 0 Then
                    .Items(.Items.Count - 1).Selected = True
                    .SelectedItems(0).EnsureVisible()
                End If
            ElseIf .Items.Count >= (Index + 1) Then
                .Items(Index).Selected = True
                .SelectedItems(0).EnsureVisible()
            End If

        End With
        ' Errors from ClearFocus are ignored so that the list still gets focus below.
        Try
            Dim clsLVMethods As New C_ListviewMethods
            clsLVMethods.ClearFocus(lvwRegister)
            clsLVMethods = Nothing
        Catch ex As Exception

        End Try
        lvwRegister.Focus()

    End Sub

    Private Sub StartSearch()
        ' With empty search text the form beeps and focuses the text box instead of searching.
        If txtSearchString.TextLength <= 0 Then
            Beep()
            txtSearchString.Focus()

        Else
            Dim clsLVMethods As New C_ListviewMethods
            ' Find takes no start index, unlike FindNext, so each Ctrl+Q starts a new search and
            ' replaces the stored index.
            miFindIndex = clsLVMethods.Find(lvwRegister, txtSearchString.Text, False)
            clsLVMethods = Nothing
            SearchResult()

        End If

    End Sub

End Class
