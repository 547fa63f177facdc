''' <summary>
''' Reconciles a checking account against a bank statement: the uncleared entries of the transaction
''' register are listed, and the user marks those that appear on the statement with an X, either by
''' double-clicking them or by matching rows from a downloaded CSV file. A running difference
''' between statement, register and ledger figures shows whether the account balances. Register
''' totals live in meAdds and meWithdrawals; DisplayNonCheckRegister builds them, and Calculate
''' adjusts them each time ClearSelectedItem toggles a row. Closing through OK or Balance writes the
''' statement date into every X'd entry through UpdateNonCheckRegister, and Balance first posts the
''' difference to the cushion ledger. Any other close stores the entered figures and the keys of X'd
''' rows on moF_MDIMain so the next opening restores them.
''' </summary>
Public Class F_Balance_Checking

    ''' <summary>
    ''' Stays True unless the form closes through btnOK or btnBalance; FormClosing uses it to decide
    ''' whether unfinished work is parked on moF_MDIMain, and CancelClicked exposes it to the
    ''' caller.
    ''' </summary>
    Private mbCancelClicked As Boolean = True

    ''' <summary>
    ''' Whether the current data set has a column map for downloaded CSV files; it decides whether
    ''' btnOpen may be enabled at load and after btnClear.
    ''' </summary>
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Makes btnOpen ask about the statement date only on its first click after the form is shown.
    ''' </summary>
    Private mbJustOpened As Boolean = True
    ''' <summary>
    ''' Running totals of the deposits (meAdds) and withdrawals (meWithdrawals) of uncleared
    ''' register entries that are not X'd; they rise in DisplayNonCheckRegister and shift whenever a
    ''' row's X mark is toggled.
    ''' </summary>
    Private meAdds As Decimal = 0D
    ''' <summary>
    ''' Ledger balances total read from the main form at load and shown in txtRE_LedgersBalance;
    ''' Calculate reads that textbox, not this field.
    ''' </summary>
    Private meLedgersBal As Decimal = 0D
    Private meWithdrawals As Decimal = 0D
    ''' <summary>
    ''' Zero-based positions of the date, description, debit and credit columns in lvwTransactions
    ''' after a CSV is loaded; they stay -1 until btnOpen computes them.
    ''' </summary>
    Private miDateColumn As Integer = -1
    Private miDescriptionColumn As Integer = -1
    Private miDebitColumn As Integer = -1
    Private miCreditColumn As Integer = -1
    ''' <summary>
    ''' Numeric textbox helper that filters keystrokes and Ctrl+V pastes for the four amount entry
    ''' fields.
    ''' </summary>
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Back colour for X'd register rows and for downloaded rows matched to them.
    ''' </summary>
    Private mrXColor As Color = Color.LightSalmon

    ''' <summary>
    ''' lblResults shows one of these two texts, and btnOK branches on which one it holds.
    ''' </summary>
    Private Const strBalanced As String = "Balanced"
    Private Const strNotBalanced As String = "Not balanced"


#Region " Form Events "
    ''' <summary>
    ''' Saves the window placement. Unless the form closed through OK or Balance, it then parks the
    ''' entered figures and the Tag keys of X'd register rows on moF_MDIMain so
    ''' DisplayNonCheckRegister can restore them next time.
    ''' </summary>
    Private Sub F_Balance_Checking_FormClosing(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        With LocalINIValues
            .BalChkWindowState = Me.WindowState
            ' A maximized window keeps only its state. Otherwise a minimized window is restored
            ' first so the saved bounds are those of the normal window, and the state is stored as
            ' Normal.
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .BalChkWindowState = FormWindowState.Normal
                .BalChkTop = Me.Top
                .BalChkLeft = Me.Left
                .BalChkHeight = Me.Height
                .BalChkWidth = Me.Width
            End If
            .WriteINI()
        End With

        If mbCancelClicked Then
            Dim o_String_Methods As New C_StringMethods
            With moF_MDIMain
                ' Each figure is parsed from its displayed money text back to a Decimal before it
                ' is parked.
                .mdStatementEndingBalance = o_String_Methods.DecimalFromText(txtST_EndingBalance.Text)
                .mdDepositsNotOnStatement = o_String_Methods.DecimalFromText(txtCR_Deposits.Text)
                .mdChecksNotOnStatement = o_String_Methods.DecimalFromText(txtCR_Checks.Text)
                .mdRegisterEndingBalance = o_String_Methods.DecimalFromText(txtCR_EndingBalance.Text)
                ' The dictionary is rebuilt from scratch so it holds only the rows X'd at closing;
                ' column 5 holds the X mark and Tag holds the register entry key.
                moF_MDIMain.moClearedEntries.Clear()
                If lvwRegister.Items.Count > 0 Then
                    For Each o_LVI As ListViewItem In lvwRegister.Items
                        If o_LVI.SubItems(5).Text = "X" Then
                            moF_MDIMain.moClearedEntries.Add(o_LVI.Tag.ToString, "X")
                        End If
                    Next
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Ctrl+Shift+F6 balances, Ctrl+V pastes into the focused amount field,
    ''' Enter acts as OK, Escape cancels, and Delete removes the selected downloaded rows.
    ''' </summary>
    Private Sub F_Balance_Checking_KeyDown(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then
            If e.Shift = True Then

                Select Case e.KeyCode

                    Case Keys.F6
                        btnBalance.PerformClick()

                End Select

            Else

                Select Case e.KeyCode

                    'NOTES
                    '       -   The sender objects related to each antry field's CtrlV handling
                    '           cannot be passed as arguments to the shared CtrlV handler stored 
                    '           in class C_NumericTextbox.  Therefore, each of these entry fields 
                    '           has its own CtrlV handling.  It is set to ignore Ctrl+V when the
                    '           cursor is not in one of those textboxes.
                    Case Keys.V
                        Select Case ActiveControl.Name
                            Case "txtST_EndingBalance"
                                moNT.ValidateCtrlV(txtST_EndingBalance)
                            Case "txtCR_Deposits"
                                moNT.ValidateCtrlV(txtCR_Deposits)
                            Case "txtCR_Checks"
                                moNT.ValidateCtrlV(txtCR_Checks)
                            Case "txtCR_EndingBalance"
                                moNT.ValidateCtrlV(txtCR_EndingBalance)
                        End Select

                End Select

            End If

        Else

            Select Case e.KeyCode

                Case Keys.Enter
                    e.SuppressKeyPress = True
                    btnOK.PerformClick()

                Case Keys.Escape
                    e.SuppressKeyPress = True
                    ' Escape closes with Cancel and leaves mbCancelClicked True, so FormClosing
                    ' keeps the unfinished work.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()

                Case Keys.Delete

                    If ActiveControl.Name = "lvwTransactions" Then
                        lvwTransactions.BeginUpdate()
                        ' Removes from the last selected index down, so each removal leaves the
                        ' lower, still unvisited indices of SelectedItems valid.
                        For i As Integer = lvwTransactions.SelectedItems.Count - 1 To 0 Step -1
                            lvwTransactions.SelectedItems(i).Remove()
                        Next
                        lvwTransactions.EndUpdate()
                        lvwRegister.Focus()
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Restores the window placement, seeds the amount fields, reads the ledger total, decides
    ''' whether btnOpen is usable and fills the contacts combo. It then builds the register list,
    ''' which also restores any work parked by an earlier cancelled close.
    ''' </summary>
    Private Sub F_Balance_Checking_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load


        With LocalINIValues

            ' All four saved values at -1 mean no placement was stored yet. A negative top or left
            ' alone falls back to a centred normal window but keeps the saved size.
            If .BalChkTop = -1 AndAlso _
               .BalChkLeft = -1 AndAlso _
               .BalChkHeight = -1 AndAlso _
               .BalChkWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .BalChkHeight
                Me.Width = .BalChkWidth
                If .BalChkTop < 0 OrElse .BalChkLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .BalChkTop
                    Me.Left = .BalChkLeft
                    Me.WindowState = .BalChkWindowState
                End If
            End If

        End With


        Dim o_String_Methods As New C_StringMethods
        ' DisplayNonCheckRegister below overwrites these zero values with the figures kept on
        ' moF_MDIMain; each assignment fires TextChanged and so Calculate.
        txtST_EndingBalance.Text = o_String_Methods.MoneyFormat(0D, True, 2, False)
        txtCR_Checks.Text = o_String_Methods.MoneyFormat(0D, True, 2, False)
        txtCR_Deposits.Text = o_String_Methods.MoneyFormat(0D, True, 2, False)
        txtCR_EndingBalance.Text = o_String_Methods.MoneyFormat(0D, True, 2, False)

        meLedgersBal = o_String_Methods.DecimalFromText(moF_MDIMain.lblHubAccount_LedgerBalancesTotal.Text)
        txtRE_LedgersBalance.Text = o_String_Methods.MoneyFormat(meLedgersBal, False, 2, False)

        'If the current data set has a map, enable the Open button; leave it
        'disabled if there are cleared entries not yet cleared in the ledgers
        With New C_DataSets(gtApp_Data_Set_Path).ItemByKey(GlobalINIValues.CurrentDataSetKey)
            mbHasMap = .HasMap
        End With
        ' Pending cleared entries mean an earlier session is being resumed, so a fresh CSV
        ' download is blocked even when a map exists.
        If moF_MDIMain.moClearedEntries.Count > 0 Then
            btnOpen.Enabled = False
        Else
            btnOpen.Enabled = mbHasMap
        End If

        'Populate the contacts combobox and disable the "show info" button
        'if there are no contacts
        cmbContacts.DisplayMember = "DisplayText"
        ' Constructing C_Populate_Contacts fills cmbContacts; the object itself is not used
        ' further.
        Dim o_PC As New C_Populate_Contacts(cmbContacts)
        If cmbContacts.Items.Count <= 0 Then
            btnShowContact.Enabled = False
        End If

        ' Runs last because Calculate needs the ledger total already in txtRE_LedgersBalance.
        DisplayNonCheckRegister()

    End Sub

    ''' <summary>
    ''' Resets the statement date prompt for btnOpen and gives the difference field the same back
    ''' colour as the ledger balance field.
    ''' </summary>
    Private Sub F_Balance_Checking_Shown(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) Handles Me.Shown

        txtRE_Difference.BackColor = txtRE_LedgersBalance.BackColor
        mbJustOpened = True

    End Sub
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Enabled only while the difference is non-zero. After confirmation it posts the difference to
    ''' the cushion ledger as an add or a withdrawal, clears the X'd entries and closes with OK.
    ''' </summary>
    Private Sub btnBalance_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles btnBalance.Click

        Dim o_String_Methods As New C_StringMethods
        Dim de_Difference As Decimal = o_String_Methods.DecimalFromText(txtRE_Difference.Text)
        Dim o_FM As New C_FormMethods

        ' A negative difference has its sign flipped, so the Withdraw transaction carries the
        ' positive figure shown in the prompt; a non-negative difference is posted unchanged as an
        ' Add.
        If txtRE_Difference.Text.StartsWith("-") Then
            de_Difference = de_Difference * -1D
            If o_FM.UserIsSerious(Me, o_String_Methods.MoneyFormat(de_Difference, False, 2, False) & " will be subtracted from the unallocated balance" & vbNewLine & _
                                      "to balance the account and the X'd entries" & vbNewLine & _
                                      "will be cleared in the transaction register", _
                                  "Balance Checking", True, True) = True Then
                AddCushionTransaction(de_Difference, LedgerTransType.Withdraw)
            Else
                ' Declining leaves the form open with nothing posted.
                lvwRegister.Focus()
                Exit Sub
            End If
        Else
            If o_FM.UserIsSerious(Me, o_String_Methods.MoneyFormat(de_Difference, False, 2, False) & " will be added to the unallocated balance" & vbNewLine & _
                                      "to balance the account and the X'd entries" & vbNewLine & _
                                      "will be cleared in the transaction register", _
                                  "Balance Checking", True, True) = True Then
                AddCushionTransaction(de_Difference, LedgerTransType.Add)
            Else
                lvwRegister.Focus()
                Exit Sub
            End If
        End If

        ' Runs only after the cushion transaction is saved, so both stores change only once the
        ' user has confirmed.
        UpdateNonCheckRegister()

        ' Marks a completed close so FormClosing does not park the X'd rows on moF_MDIMain.
        mbCancelClicked = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    ''' <summary>
    ''' Balanced results need a plain Yes, with No as the default, while unbalanced ones need the
    ''' stronger UserIsSerious confirmation. Either way the X'd entries are cleared and the form
    ''' closes with OK, without posting a cushion transaction.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnOK.Click

        Select Case lblResults.Text

            Case strBalanced
                If MessageBox.Show("Clear the X'd entries?", _
                                   "Balance Checking", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    lvwRegister.Focus()
                    Exit Sub
                End If

            Case Else
                Dim o_FM As New C_FormMethods
                If o_FM.UserIsSerious(Me, _
                                      "The results are not balanced", _
                                      "Balance Checking", _
                                      True, True) = False Then
                    lvwRegister.Focus()
                    Exit Sub
                End If

        End Select

        UpdateNonCheckRegister()

        mbCancelClicked = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    ''' <summary>
    ''' Loads a bank CSV into lvwTransactions using the data set's column map. It then matches the
    ''' CSV rows against the uncleared register rows by amount and date and X's each register row
    ''' that matches.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnOpen.Click

        ' Asked only once per showing, because the statement date limits which downloaded rows are
        ' matched.
        If mbJustOpened = True Then
            mbJustOpened = False
            If MessageBox.Show("Is the statment date correct?", _
                               "Auto Balancing", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                dtpDate.Focus()
                Exit Sub
            End If
        End If

        Dim strFilePath As String = String.Empty

        If New C_Folders_And_Files().BrowseForFile(".csv", _
                                                   "Delimited File (CSV)|*.csv", _
                                                   "Transaction File", _
                                                   strFilePath) Then

            Dim o_FM As New C_FormMethods
            o_FM.TurnOnHourglass()

            ' The same data set record read in Load supplies the CSV layout.
            Dim o_DS As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).ItemByKey(GlobalINIValues.CurrentDataSetKey)

            'Download the activity for the selected time period into the activity listveiw
            Dim o_PopulateLV As New C_Populate_Transaction_Listview
            With o_PopulateLV
                .FilePath = strFilePath
                .FirstRowOfData = o_DS.FirstRowOfData
                .DateColumn = o_DS.DateColumn
                .CheckNumberColumn = o_DS.CheckNumberColumn
                .DescriptionColumn = o_DS.DescriptionColumn
                .CategoryColumn = o_DS.CategoryColumn
                .DebitColumn = o_DS.DebitColumn
                .CreditColumn = o_DS.CreditColumn
                .StatusColumn = o_DS.StatusColumn
                .PopulateListview(lvwTransactions)
                ' After a load error the form stays usable and btnOpen stays enabled.
                If .AnError = True Then
                    o_FM.TurnOnArrow()
                    Dim o_DE As New C_DisplayError(.ErrorMsg, "Error", False)
                    o_DS = Nothing
                    lvwTransactions.Focus()
                    Exit Sub
                End If
            End With

            ' The listview holds only mapped columns, in this order, so each mapped column takes
            ' the next zero-based index. With date 1, check number 0, description 3, category 0,
            ' debit 5 and credit 6, the indices become date 0, description 1, debit 2 and credit
            ' 3.
            Dim iCol As Integer = -1
            If o_DS.DateColumn > 0D Then
                iCol = iCol + 1
                miDateColumn = iCol
            End If
            If o_DS.CheckNumberColumn > 0D Then
                iCol = iCol + 1
            End If
            If o_DS.DescriptionColumn > 0D Then
                iCol = iCol + 1
                miDescriptionColumn = iCol
            End If
            If o_DS.CategoryColumn > 0D Then
                iCol = iCol + 1
            End If
            If o_DS.DebitColumn > 0D Then
                iCol = iCol + 1
                miDebitColumn = iCol
            End If
            If o_DS.CreditColumn > 0D Then
                iCol = iCol + 1
                miCreditColumn = iCol
            End If
            o_DS = Nothing

            Dim o_LM As New C_ListviewMethods
            Dim o_Arrays As New C_Arrays
            ' These arrays run parallel to lvwRegister.Items, so an array index is also a register
            ' row index.
            Dim dea_CheckAmounts(-1) As Decimal
            Dim stra_CheckDates(-1) As String
            Dim str_TranAmount As String = String.Empty
            Dim o_DM As New C_DateMethods
            Dim o_SM As New C_StringMethods

            'Get the amounts and dates of all uncleared entries in the check register
            For Each o_LVI As ListViewItem In lvwRegister.Items
                ' A non-blank withdrawal column wins, otherwise the deposit column is used; the
                ' absolute value is stored so that matching ignores sign.
                If o_LVI.SubItems(6).Text.Trim.Length > 0 Then
                    str_TranAmount = o_LVI.SubItems(6).Text
                Else
                    str_TranAmount = o_LVI.SubItems(7).Text
                End If
                o_Arrays.AddDecimalToArray(dea_CheckAmounts, Math.Abs(o_SM.DecimalFromText(str_TranAmount)))
                o_Arrays.AddStringToArray(stra_CheckDates, _
                                          o_DM(Convert.ToDateTime(o_LVI.SubItems(1).Text)))
            Next

            Dim bFound As Boolean = False
            Dim de_Amount As Decimal = 0D
            Dim i_Index As Integer = 0
            Dim str_StatementDate As String = o_DM(dtpDate.Value)
            Dim str_SubmissionDate As String = String.Empty


            ' Downloaded rows are walked from the last one up.
            For i_Row As Integer = lvwTransactions.Items.Count - 1 To 0 Step -1

                Dim loDLTran As New C_Download_CC_Transaction(lvwTransactions.Items(i_Row), _
                                                         miDateColumn, _
                                                         miDescriptionColumn, _
                                                         miDebitColumn, _
                                                         miCreditColumn, _
                                                         MapAmountCol.None)

                ' The downloaded date text is converted to the same string form as the stored
                ' register dates, so the two can be compared.
                str_SubmissionDate = o_DM(Convert.ToDateTime(loDLTran.TranDate))

                ' Dates are compared as the strings C_DateMethods returns, so only rows dated on
                ' or before the statement date are matched.
                If str_SubmissionDate <= str_StatementDate Then
                    de_Amount = o_SM.DecimalFromText(loDLTran.Amount)
                    bFound = False
                    ' Searches the register rows from the highest index down for the first one
                    ' with the same amount and a register date on or before the bank date.
                    i_Index = dea_CheckAmounts.GetUpperBound(0)
                    Do Until i_Index < 0
                        If dea_CheckAmounts(i_Index) = de_Amount AndAlso _
                           str_SubmissionDate >= stra_CheckDates(i_Index) Then
                            bFound = True
                            Exit Do
                        End If
                        i_Index = i_Index - 1
                    Loop

                    If bFound = True Then
                        o_LM.SetBackcolor(lvwTransactions.Items(i_Row), mrXColor)
                        'MARK THE CLEARED TRANSACTION WITH AN "X" 
                        If lvwRegister.Items(i_Index).SubItems(5).Text <> "X" Then
                            ' A row already X'd is left alone, because ClearSelectedItem toggles
                            ' the mark. Selecting only this row lets ClearSelectedItem and its
                            ' Calculate call act on it.
                            lvwRegister.SelectedItems.Clear()
                            lvwRegister.Items(i_Index).Selected = True
                            ClearSelectedItem()
                        End If
                        ' Overwriting the stored amount with -1 keeps this register entry from
                        ' being matched again by a later download row of the same amount.
                        dea_CheckAmounts(i_Index) = -1

                    End If
                End If
            Next

            o_FM.TurnOnArrow()
            ' Disabled after one download; btnClear enables it again when a map exists.
            btnOpen.Enabled = False
            lvwTransactions.Focus()
            'NOTE: Do not clear the date/descr/debit/credit column #s until the
            '      reconcile report has been printed

        End If

    End Sub

    ''' <summary>
    ''' Drops the downloaded rows and rebuilds the register without restoring the parked figures or
    ''' X marks, so every X set in this session is removed and the totals start over.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btnClear.Click

        lvwTransactions.Clear()
        DisplayNonCheckRegister(True)
        btnOpen.Enabled = mbHasMap
        lvwTransactions.Focus()

    End Sub


    ''' <summary>
    ''' Shows the selected contact read-only. The combo is refilled afterwards and reselected by the
    ''' name in the dialog when it differs from the Name value read before the dialog was shown.
    ''' </summary>
    Private Sub btnShowContact_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles btnShowContact.Click


        Dim o_CMeth As New C_ComboboxMethods
        If cmbContacts.Items.Count > 0 Then
            Dim oContact As New F_Contact
            oContact.Mode = EventMode.DisplayOnly
            oContact.ContactKey = o_CMeth.ComboboxItemTagAsString(cmbContacts)
            Dim strFirmName As String = oContact.Name
            oContact.ShowDialog()
            Dim pc As New C_Populate_Contacts(cmbContacts)
            If oContact.txtName.Text.Trim <> strFirmName Then
                o_CMeth.SelectComboBoxItem(cmbContacts, oContact.txtName.Text.Trim)
            End If
            oContact.Dispose()

        Else
            Beep()
        End If

        lvwTransactions.Focus()

    End Sub

    ''' <summary>
    ''' Adds a new contact; on OK the combo is refilled, the new name is selected and the show
    ''' button is enabled, since the list is no longer empty.
    ''' </summary>
    Private Sub btnContacts_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnContacts.Click

        Dim o_CMeth As New C_ComboboxMethods
        Dim oContact As New F_Contact
        oContact.Mode = EventMode.NewEvent
        If oContact.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim pc As New C_Populate_Contacts(cmbContacts)
            o_CMeth.SelectComboBoxItem(cmbContacts, oContact.txtName.Text.Trim)
            btnShowContact.Enabled = True
        End If
        oContact.Dispose()

        lvwTransactions.Focus()

    End Sub
#End Region

#Region "ListView Events"
    ''' <summary>
    ''' A double-click toggles the X mark on the selected register row.
    ''' </summary>
    Private Sub lvwRegister_DoubleClick(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles lvwRegister.DoubleClick

        If lvwRegister.SelectedItems.Count > 0 Then
            ClearSelectedItem()
        End If

    End Sub

    ''' <summary>
    ''' Keeps column 3, the description column of the register layout, sized to the listview.
    ''' </summary>
    Private Sub lvwRegister_Resize(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles lvwRegister.Resize
        With New C_ListviewMethods
            .ResizeColumn(lvwRegister, 3)
        End With
    End Sub
#End Region

#Region "TextBox Events"

    ''' <summary>
    ''' Selecting all the text on entry lets a typed amount replace the current one.
    ''' </summary>
    Private Sub TextboxGotFocus(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles txtCR_Checks.GotFocus, _
                                                                     txtCR_Deposits.GotFocus, _
                                                                     txtCR_EndingBalance.GotFocus, _
                                                                     txtST_EndingBalance.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtST_EndingBalance_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) _
                                 Handles txtCR_Checks.KeyDown, _
                                         txtCR_Deposits.KeyDown, _
                                         txtCR_EndingBalance.KeyDown, _
                                         txtST_EndingBalance.KeyDown

        moNT.ValidateKeystroke(sender, e, True, True)

    End Sub

    ''' <summary>
    ''' Reformats the typed value as money when the field is left; this fires TextChanged and so
    ''' runs Calculate again.
    ''' </summary>
    Private Sub txtST_EndingBalance_LostFocus(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles txtCR_Checks.LostFocus, _
                                                      txtCR_Deposits.LostFocus, _
                                                      txtCR_EndingBalance.LostFocus, _
                                                      txtST_EndingBalance.LostFocus

        Dim o_String_Methods As New C_StringMethods
        With DirectCast(sender, TextBox)
            .Text = o_String_Methods.MoneyFormat(o_String_Methods.DecimalFromText(.Text), _
                                                 False, 2, False)
        End With

    End Sub

    ''' <summary>
    ''' Every edit of an amount field recomputes the difference.
    ''' </summary>
    Private Sub txtST_EndingBalance_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles txtCR_Checks.TextChanged, _
                                                        txtCR_Deposits.TextChanged, _
                                                        txtCR_EndingBalance.TextChanged, _
                                                        txtST_EndingBalance.TextChanged
        Calculate()

    End Sub
#End Region

    ''' <summary>
    ''' True unless the form closed through OK or Balance.
    ''' </summary>
    Public ReadOnly Property CancelClicked() As Boolean
        Get
            Return mbCancelClicked
        End Get
    End Property

    ''' <summary>
    ''' Posts Amount to the ledger whose parent key is strCUSHION_KEY, dated with the statement
    ''' date, and saves the ledgers at once; the direction is carried by TranType.
    ''' </summary>
    Private Sub AddCushionTransaction(ByVal Amount As Decimal, _
                                      ByVal TranType As LedgerTransType)

        Dim o_T As New C_Ledgers_Transaction
        With o_T
            .Description = "Balance checking account"
            .TransactionDate = dtpDate.Value
            .Amount = Amount
            .TransType = TranType
        End With

        With New C_Ledgers(gtApp_Ledgers_Path)
            .ItemByParentKey(strCUSHION_KEY).AddTransaction(o_T)
            .Save()
        End With

    End Sub

    ''' <summary>
    ''' Applies the pending toggle of the selected register row to the running totals, then computes
    ''' and shows the difference and the balanced state.
    ''' </summary>
    Private Sub Calculate()

        Dim o_FM As New C_FormMethods
        o_FM.TurnOnHourglass()

        Dim o_String_Methods As New C_StringMethods

        'Be sure to add back in to the check register difference any cleared entries that are
        'currently X'd off and highlighted
        If lvwRegister.SelectedItems.Count > 0 Then
            Select Case lvwRegister.SelectedItems(0).SubItems(5).Text
                Case "X"
                    meWithdrawals -= o_String_Methods.DecimalFromText(lvwRegister.SelectedItems(0).SubItems(6).Text)
                    meAdds -= o_String_Methods.DecimalFromText(lvwRegister.SelectedItems(0).SubItems(7).Text)
                Case Else
                    meWithdrawals += o_String_Methods.DecimalFromText(lvwRegister.SelectedItems(0).SubItems(6).Text)
                    meAdds += o_String_Methods.DecimalFromText(lvwRegister.SelectedItems(0).SubItems(7).Text)
            End Select
            lvwRegister.SelectedItems.Clear()
        End If

        'Calculate the difference and display the results
        Dim de_Difference As Decimal = o_String_Methods.DecimalFromText(txtST_EndingBalance.Text) + _
                                       o_String_Methods.DecimalFromText(txtCR_Deposits.Text) - _
                                       o_String_Methods.DecimalFromText(txtCR_Checks.Text) - _
                                       o_String_Methods.DecimalFromText(txtCR_EndingBalance.Text) + _
                                       meAdds - _
                                       meWithdrawals - _
                                       o_String_Methods.DecimalFromText(txtRE_LedgersBalance.Text)

        txtNCR_Deposits.Text = o_String_Methods.MoneyFormat(meAdds, False, 2, False)
        txtNCR_Checks.Text = o_String_Methods.MoneyFormat(meWithdrawals, False, 2, False)

        txtRE_Difference.Text = o_String_Methods.MoneyFormat(de_Difference, False, 2, False)

        If de_Difference = 0D Then
            txtRE_Difference.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            btnBalance.Enabled = False
            lblResults.Text = strBalanced
        Else
            txtRE_Difference.ForeColor = Color.Red
            btnBalance.Enabled = True
            lblResults.Text = strNotBalanced
        End If

        o_FM.TurnOnArrow()

    End Sub

    ''' <summary>
    ''' Needs at least one selected register row. It toggles the X mark on the first selected row
    ''' and resets its colour, then calls Calculate, which relies on the row still being selected to
    ''' adjust the totals. When an X is removed, even-indexed rows get grAltLedgerLines back and
    ''' odd-indexed rows white.
    ''' </summary>
    Private Sub ClearSelectedItem()
        Dim o_LM As New C_ListviewMethods
        With lvwRegister.SelectedItems(0)
            Select Case .SubItems(5).Text
                Case "X"
                    .SubItems(5).Text = " "
                    If (.Index Mod 2) = 0 Then
                        'ALT LINE
                        o_LM.SetBackcolor(lvwRegister.SelectedItems(0), _
                                          grAltLedgerLines)
                    Else
                        'NEW LINE
                        o_LM.SetBackcolor(lvwRegister.SelectedItems(0), _
                                          Color.White)
                    End If

                Case Else
                    .SubItems(5).Text = "X"
                    o_LM.SetBackcolor(lvwRegister.SelectedItems(0), _
                                      mrXColor)

            End Select
        End With
        Calculate()

    End Sub

    ''' <summary>
    ''' Rebuilds the register list from the uncleared entries of the transaction register, and the
    ''' totals from their amounts. With RegOnly False it also restores the figures and X marks
    ''' parked on moF_MDIMain; btnClear passes True to skip both.
    ''' </summary>
    Private Sub DisplayNonCheckRegister(Optional ByVal RegOnly As Boolean = False)

        'Next, draw the non-check register
        Dim o_String_Methods As New C_StringMethods

        'Update the check register general info
        If RegOnly = False Then
            With moF_MDIMain
                txtST_EndingBalance.Text = o_String_Methods.MoneyFormat(.mdStatementEndingBalance, False, 2, False)
                txtCR_Deposits.Text = o_String_Methods.MoneyFormat(.mdDepositsNotOnStatement, False, 2, False)
                txtCR_Checks.Text = o_String_Methods.MoneyFormat(.mdChecksNotOnStatement, False, 2, False)
                txtCR_EndingBalance.Text = o_String_Methods.MoneyFormat(.mdRegisterEndingBalance, False, 2, False)
            End With
        End If

        'Reset the check register and non-check register difference columns
        meAdds = 0D
        ' The totals restart at zero because every uncleared entry is added back below.
        meWithdrawals = 0D
        lvwRegister.Items.Clear()
        lvwRegister.BeginUpdate()

        'Draw the NCR listview
        Dim o_TRE As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

        For Each diTran As C_Transaction_Register_Entry In o_TRE.UnclearedItems
            Dim o_LVI As New System.Windows.Forms.ListViewItem
            With o_LVI
                ' Subitem layout used throughout the form: 0 empty, 1 date, 2 check number, 3
                ' description, 4 memo, 5 X mark, 6 withdrawal and 7 deposit; Tag holds the entry
                ' key.
                .SubItems(0).Text = String.Empty
                .SubItems.Add(diTran.EntryDate.ToShortDateString)
                .SubItems.Add(diTran.CheckNumber)                        'Check number
                .SubItems.Add(diTran.Description)
                .SubItems.Add(diTran.Memo)
                .SubItems.Add(" ")
                Select Case diTran.TransType
                    Case LedgerTransType.Add
                        .SubItems.Add(" ")                               'No value for withdraw
                        .SubItems.Add(o_String_Methods.MoneyFormat(diTran.Amount, False, 2, False))   'Deposit value
                        meAdds += diTran.Amount
                    Case LedgerTransType.Withdraw
                        .SubItems.Add(o_String_Methods.MoneyFormat(diTran.Amount, False, 2, False))   'Withdraw value
                        .SubItems.Add(" ")                               'No value for deposit
                        meWithdrawals += diTran.Amount
                End Select
                .Tag = diTran.Key
            End With
            lvwRegister.Items.Add(o_LVI)
            o_LVI = Nothing
        Next

        With New C_ListviewMethods
            .SetListviewAltLines(lvwRegister, False, 2)

            'With the reset of subtraction adders for the uncleared transactins listview,
            'locate the entries on the register that have been cleared, mark them as such
            'on the register, and add them to the differnece colums.  Then clear the 
            'module level cleared entries dictionary as the work has been done
            If RegOnly = False AndAlso moF_MDIMain.moClearedEntries.Count > 0 Then
                ' Rows whose key was parked at a cancelled close get their X back and leave the
                ' totals; a withdrawal column holding " " marks the row as a deposit.
                For Each o_LV As ListViewItem In lvwRegister.Items
                    If moF_MDIMain.moClearedEntries.ContainsKey(o_LV.Tag.ToString) = True Then
                        o_LV.SubItems(5).Text = "X"
                        .SetBackcolor(o_LV, mrXColor)
                        If o_LV.SubItems(6).Text <> " " Then
                            meWithdrawals -= o_String_Methods.DecimalFromText(o_LV.SubItems(6).Text)
                        Else
                            meAdds -= o_String_Methods.DecimalFromText(o_LV.SubItems(7).Text)
                        End If

                    End If
                Next
                ' Emptied after use so the marks are not restored twice. Load checks its count for
                ' btnOpen before calling this method, so that order matters.
                moF_MDIMain.moClearedEntries.Clear()
            End If
            lvwRegister.EndUpdate()
        End With

        ' Recomputes the difference with the rebuilt totals.
        Calculate()

    End Sub

    ''' <summary>
    ''' Writes the statement date as both the cleared date and the statement date into every X'd
    ''' entry of the transaction register, and saves only if at least one entry changed.
    ''' </summary>
    Private Sub UpdateNonCheckRegister()

        Dim oFM As New C_FormMethods
        oFM.TurnOnHourglass()

        Dim o_DM As New C_DateMethods
        Dim str_StatementDate As String = o_DM(dtpDate.Value)

        Dim oTRE As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Dim o_Entry As C_Transaction_Register_Entry = Nothing

        Dim iTran As Integer = 0
        Dim bUpdated As Boolean = False

        For Each oLVI As ListViewItem In lvwRegister.Items

            'Check to see if the item is X'd on the check register. If it is
            'not, then it has cleared OR is an outstanding deposit or
            'withdrawal (??) and no action is required.
            If oLVI.SubItems(5).Text = "X" Then

                'If it is X'd then add the statement date to the clearing date
                'in the non-check register (??).
                iTran = oTRE(oLVI.Tag.ToString)    'Locate the entry in the transaction register
                ' The default indexer turns the Tag key into a position; the entry at that
                ' position is read, changed and then written back.
                o_Entry = oTRE.Item(iTran)            'Identify the entry
                o_Entry.DateClearedSortDate = str_StatementDate 'Clear the entry
                o_Entry.StatementDateSortDate = str_StatementDate 'Add the recon date to the entry
                oTRE.Item(iTran) = o_Entry            'Reinsert the entry
                bUpdated = True

            End If

        Next

        ' When no row was X'd, the transaction register is not rewritten.
        If bUpdated = True Then
            oTRE.Save()
        End If

        oFM.TurnOnArrow()

    End Sub

End Class
