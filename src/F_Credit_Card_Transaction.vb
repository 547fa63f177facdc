Option Explicit On
Option Strict On

Public Class F_Credit_Card_Transaction

    Private mbDataChanged As Boolean
    Private mbKeyHandled As Boolean
    Private meMode As EventMode = EventMode.NewEvent
    Private meTransactionType As LedgerTransType = LedgerTransType.Add
    Private moActiveControl As Control = dtpDate
    Private moCFCA As F_Credit_Card_Activity = Nothing
    Private moCFCC As F_Credit_Card = Nothing
    Private moDESC As New AutoCompleteStringCollection
    Private moDESC_COLL As New C_Descriptions(gtApp_Descriptions_Path)
    Private moMEMO As New AutoCompleteStringCollection
    Private moMEMO_COLL As New C_Memos(gtApp_Memos_Path)
    Private moNT As New C_NumericTextbox
    Private mtCategory As String = String.Empty
    Private mtCreditCardKey As String = String.Empty
    ''' <summary>
    ''' An array declared with upper bound -1 is empty. UpdateAutoItems treats an upper bound of -1
    ''' as nothing pending.
    ''' </summary>
    Private mtNewDescriptions(-1) As String
    Private mtNewMemos(-1) As String
    Private mtTransactionAmount As String = String.Empty
    Private mtTransactionDate As String = String.Empty
    Private mtTransactionDescription As String = String.Empty
    Private mtType As String = String.Empty

#Region " Private Methods "

    Private Sub F_Credit_Card_Transaction_FormClosing(ByVal sender As Object,
                                                      ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        ' This method ensures that any unsaved changes are saved
        ' and also saves the position of the form

        Dim moFM As New C_FormMethods
        ' KeepChangedData's result picks the close path. 0 means validate and keep, 2 means go
        ' back to the form, and anything else closes without saving. Only 0 and 2 can cancel the
        ' close.
        Select Case moFM.KeepChangedData(Me,
                                          mbDataChanged,
                                          String.Empty)
            Case 0
                ' Edit, then check for validity before saving the data
                If Not EditOK() Then
                    ' It is not OK
                    e.Cancel = True
                    Exit Sub
                End If
                AddAutoItems()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Case 2
                ' Return to screen
                dtpDate.Focus()
                e.Cancel = True
                Exit Sub
            Case Else
                ' Exit now but do not save the data
        End Select

        ' The position is saved on every close that is not cancelled, including a close that
        ' discards the data.
        With LocalINIValues
            .CCTransTop = Me.Top
            .CCTransLeft = Me.Left
            .WriteINI()
        End With

    End Sub ' F_Credit_Card_Transaction_FormClosing

    Private Sub F_Credit_Card_Transaction_KeyDown(ByVal sender As Object,
                                                  ByVal e As KeyEventArgs) _
            Handles Me.KeyDown

        ' This routine looks for special keystrokes then handles them
        ' accordingly

        Select Case True
            ' Select Case True takes the first case that matches. Ctrl+Shift must be tested before
            ' Ctrl alone, or Ctrl+Shift+G would fall into the Ctrl case and do nothing.
            Case (e.Control = True) And (e.Shift = True)
                ' Trying to use the shortcut menu
                Select Case e.KeyCode

                    Case Keys.G
                        LookUpADescription()

                End Select
            Case e.Control
                ' A control key is pressed
                Select Case e.KeyCode
                    Case Keys.A
                        txtAmount.Focus()

                    Case Keys.V
                        ' Paste from clipboard - pasting has already been done so
                        ' we must only reformat the number
                        If ActiveControl.Name = "txtAmount" Then
                            moNT.ValidateCtrlV(txtAmount)
                        End If

                End Select

            Case Else
                Select Case e.KeyCode
                    ' Close still raises FormClosing, so Escape with unsaved changes still goes
                    ' through the keep-changes prompt.
                    Case Keys.Escape
                        ' Default cancelation routine
                        e.SuppressKeyPress = True
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                        Me.Close()
                    Case Keys.F2
                        LookUpADescription()

                End Select

        End Select

    End Sub ' F_Credit_Card_Transaction_KeyDown

    Private Sub F_Credit_Card_Transaction_KeyPress(ByVal sender As Object,
                                                   ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles Me.KeyPress

        ' Playing with the KeyDown event has no effect
        ' For some reason, all characters on the keypad are marked
        ' as handled.  Checking the keycode does not help
        ' so we capture the keypress event which works
        If mbKeyHandled Then
            ' This flag is one-shot. It suppresses a single KeyPress and is then reset.
            e.Handled = True
            mbKeyHandled = False
        End If

    End Sub ' F_Credit_Card_Transaction_KeyPress

    Private Sub F_Credit_Card_Transaction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This routine opens the form and sets up all the default data

        Dim lsCardName As String
        Dim loCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)

        ' -1 in both values means no position was ever saved. Any other negative value also
        ' centres the form, so only non-negative positions are restored.
        With LocalINIValues
            ' Set up the position of the screen
            If .CCTransTop = -1 And .CCTransLeft = -1 Then
                ' The form has never opened before
                ' Default to the center of the screen
                Call CenterToScreen()
            Else
                ' See if the position has been saved
                ' and whether it is currently visible
                If .CCTransTop < 0 OrElse .CCTransLeft < 0 Then
                    ' The form hasn't been seen yet
                    Call CenterToScreen()
                Else
                    ' It has been and is onscreen
                    Me.Top = .CCTransTop
                    Me.Left = .CCTransLeft
                End If
            End If

        End With

        ' Get the card name
        lsCardName = loCCs.ItemByKey(mtCreditCardKey).GetCardNameWithStatus
        txtCardName.Text = lsCardName

        ' DisplayMember is set before the combos are filled, so the items show their DisplayText.
        cmbCategories.DisplayMember = "DisplayText"
        cmbType.DisplayMember = "DisplayText"
        ' The combo is passed through a local and assigned back, so the field refers to whatever
        ' combo the populate call leaves in the local.
        Dim lcmbCombo As ComboBox = cmbCategories
        Dim oCT As C_Populate_Categories = New C_Populate_Categories(lcmbCombo, False)
        cmbCategories = lcmbCombo

        lcmbCombo = cmbType
        Dim p = New C_Populate_CC_Tran_Type(lcmbCombo, LedgerType.CreditCard, False)
        cmbType = lcmbCombo

        ' Set up the autocomplete
        moDESC = moDESC_COLL.AutoCompleteCollection
        With txtDescription
            ' The text box shares the moDESC collection object. Items that AddAutoItems adds to
            ' moDESC are suggested straight away in this session.
            .AutoCompleteCustomSource = moDESC
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With
        moMEMO = moMEMO_COLL.AutoCompleteCollection
        With txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With


    End Sub ' F_Credit_Card_Transaction_Load

    Private Sub F_Credit_Card_Transaction_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        Dim moSM As New C_StringMethods

        Select Case meMode
            Case EventMode.NewEvent
                Me.Text = "New " & Me.Text
                If mtTransactionDate.Length > 0 Then
                    dtpDate.Value = Convert.ToDateTime(mtTransactionDate)
                End If
                txtDescription.Text = mtTransactionDescription
                ' Comparing an enum with Nothing compares it with the enum's zero value. A
                ' transaction type equal to that value is never preselected.
                If meTransactionType <> Nothing Then
                    SelectComboBoxItem(cmbType, meTransactionType.ToString)
                End If
                If mtTransactionAmount.Length > 0 Then
                    txtAmount.Text = moSM.MoneyFormat(moSM.DecimalFromText(mtTransactionAmount), True, 2, False)
                End If
                ' Focus moves to the description only when the date cannot be edited.
                If dtpDate.Enabled = False Then
                    txtDescription.Focus()
                    txtDescription.SelectAll()
                End If
            Case EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                btnAgain.Visible = False
                SelectComboBoxItem(cmbCategories, mtCategory)
                SelectComboBoxItem(cmbType, mtType)
                btnMoveMoney.Visible = False        ' Not allowed during an Edit
                btnConsolidateMoney.Visible = False ' Not allowed during an Edit
        End Select

        ' Make sure that no changes have been made yet
        ' to the data
        mbDataChanged = False

    End Sub ' F_Credit_Card_Transaction_Shown

    Private Sub btnMoveMoney_Click(ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) _
            Handles btnMoveMoney.Click
        ' This procedure selects the Move Money form with the
        ' relevant information.

        Dim lFormMoveMoney As New F_Move_Money
        Dim loSM As New C_StringMethods
        Dim loLdgr As C_Ledger
        Dim lcAmt As Decimal

        ' Pass the data
        lFormMoveMoney.dtpEntryDate.Value = dtpDate.Value

        ' Retrieve any amount
        lcAmt = loSM.DecimalFromText(txtAmount.Text)
        ' The cushion ledger is preselected as the source only when an amount is already entered.
        If lcAmt <> 0D Then
            ' Send the amount and select the Cushion in the
            ' source list
            lFormMoveMoney.txtAmount.Text = loSM.MoneyFormat(lcAmt, True, 2, False)
            loLdgr = New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strCUSHION_KEY)
            lFormMoveMoney.ListviewKey = loLdgr.Key
            lFormMoveMoney.lvwFrom.Focus()
        End If

        ' Now select the ledger
        lFormMoveMoney.ShowDialog()
        lFormMoveMoney.Dispose()

        ' Redisplay the form
        txtAmount.Focus()

    End Sub ' btnMoveMoney_Click

    Private Sub btnConsolidateMoney_Click(sender As Object, e As EventArgs) Handles btnConsolidateMoney.Click
        ' This routine transfers the date to the Consolidate Money form

        Dim lfcm = New F_Consolidate_Money()

        lfcm.dtpEntryDate.Value = dtpDate.Value
        lfcm.ShowDialog()
        lfcm.Dispose()

        ' Redisplay the form
        txtAmount.Focus()

    End Sub ' btnConsolidateMoney_Click

    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInfo.Click

        ' This event displays the Credit Card Company Info form
        ' interrogating the information from the Form associated with
        ' this form

        Dim f As F_Credit_Card_Company_Info = New F_Credit_Card_Company_Info()
        f.CreditCardKey = mtCreditCardKey
        f.ShowDialog()
        f.Dispose()

        ' This returns focus to the last input that had focus, as recorded by the GotFocus
        ' handler.
        moActiveControl.Focus()

    End Sub ' btnInfo_Click

    Private Sub btnAgain_Click(ByVal sender As Object,
                                ByVal e As System.EventArgs) _
            Handles btnAgain.Click

        ' If moCFCA is not set, nothing is posted to the activity form, but the description and
        ' memo are still added to the autocomplete lists.
        If Me.EditOK Then
            If Not moCFCA Is Nothing Then
                ' Add the Credit Card Transaction
                moCFCA.AddCreditCardTransaction(Me, False)
                moCFCA.UpdateTotalActivity()
            End If
            AddAutoItems()
            ' Reset some data
            txtDescription.SelectAll()
            txtMemo.SelectAll()
            ' Only the amount is cleared. The description and memo are kept but selected, so the
            ' next entry can reuse them or type over them.
            txtAmount.Text = ""

            ' Indicate that no changes have been made
            mbDataChanged = False

            ' Reset the focus to the Edit Date
            dtpDate.Focus()
        End If

    End Sub ' btnAgain_Click

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' Check for changes
        Select Case mbDataChanged
            ' With no changes, the dialog returns Cancel, so the caller has nothing to save.
            Case True
                If EditOK() Then
                    ' Add an autoitem if necessary
                    AddAutoItems()

                    ' AddAutoItems runs only after EditOK succeeds, so rejected entries never
                    ' reach the suggestion lists.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Case False
                ' Nothing to do
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select

    End Sub ' btnOK_Click

    Private Sub txtAmount_GotFocus(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
                Handles txtAmount.GotFocus, txtMemo.GotFocus,
                    txtDescription.GotFocus, cmbCategories.GotFocus,
                    cmbType.GotFocus, dtpDate.GotFocus

        Dim lcBox As TextBox

        ' Only text boxes get their contents selected. Combos and the date picker are only
        ' recorded as the active control.
        If TypeOf (sender) Is TextBox Then
            lcBox = CType(sender, TextBox)
            lcBox.SelectAll()
        End If

        moActiveControl = CType(sender, Control)

    End Sub ' txtAmount_GotFocus

    Private Sub InfoChanged(ByVal sender As Object, ByVal e As EventArgs) _
                    Handles txtDescription.TextChanged,
                    txtMemo.TextChanged,
                    txtAmount.TextChanged,
                    dtpDate.ValueChanged,
                    cmbCategories.SelectedIndexChanged,
                    cmbType.SelectedIndexChanged
        ' If any data changes on the form then set Data Changed to True
        mbDataChanged = True
    End Sub ' InfoChanged

    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
        ' This procedure sends a request to Edit() to open the
        ' Edit ComboBox form

        EditCategories()

    End Sub ' picEdit_Click

    Private Sub picLookUpDescription_Click(ByVal sender As Object, ByVal e As EventArgs) _
                Handles picLookUpDescription.Click

        ' This event displays the appropriate autoitems from which to choose
        ' This changes both the description and memo

        LookUpADescription()

    End Sub ' picLookUpDescription_Click

    Private Sub picLookUpMemo_Click(ByVal sender As Object, ByVal e As EventArgs) _
                Handles picLookUpMemo.Click

        ' This event displays the list of acceptable memos

        Dim lFormList As New F_List
        lFormList.TypeOfList = F_List.ListType.Memos
        If lFormList.ShowDialog() = DialogResult.OK Then
            ' On OK, this takes the first selected row, so the list form must return with a row
            ' selected.
            txtMemo.Text = lFormList.lvwList.SelectedItems(0).SubItems(0).Text
        End If
        lFormList.Dispose()
        txtMemo.Focus()

    End Sub ' picLookUpMemo_Click

    Private Sub txtAmount_KeyDown(ByVal sender As Object,
                                        ByVal e As KeyEventArgs) _
            Handles txtAmount.KeyDown

        ' If the key is a decimal or other numeric item,
        ' return
        moNT.ValidateKeystroke(txtAmount, e, False, True)

    End Sub ' txtAmount_KeyDown

    Private Sub txtAmount_LostFocus(ByVal sender As Object,
                                            ByVal e As System.EventArgs) _
            Handles txtAmount.LostFocus

        Dim loSM As New C_StringMethods
        Dim lsTemp As String

        With txtAmount
            ' An empty amount is left empty. The text is rewritten only when formatting changes
            ' it.
            If .TextLength > 0 Then
                lsTemp = loSM.MoneyFormat(loSM.DecimalFromText(.Text), False, 2, False)
                If lsTemp <> .Text Then
                    .Text = lsTemp
                End If
            End If
        End With

    End Sub 'txtAmount_LostFocus

#End Region  ' Private Methods

#Region " Properties "

    Public WriteOnly Property CallingFormCardActivity() As F_Credit_Card_Activity
        Set(lFCA As F_Credit_Card_Activity)
            moCFCA = lFCA
        End Set

    End Property

    Public WriteOnly Property CallingFormCreditCard() As F_Credit_Card
        Set(lFCC As F_Credit_Card)
            moCFCC = lFCC
        End Set
    End Property

    Public WriteOnly Property Category() As String
        Set(value As String)
            mtCategory = value
        End Set
    End Property

    Public WriteOnly Property CreditCardKey() As String
        Set(value As String)
            mtCreditCardKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As EventMode
        Set(mode As EventMode)
            meMode = mode
        End Set
    End Property

    Public WriteOnly Property TransactionAmount() As String
        Set(lcAmount As String)
            mtTransactionAmount = lcAmount
        End Set

    End Property

    Public WriteOnly Property TransactionDate() As String
        Set(ltDate As String)
            mtTransactionDate = ltDate
        End Set

    End Property

    Public WriteOnly Property TransactionDescription() As String
        Set(ltDescription As String)
            mtTransactionDescription = ltDescription
        End Set

    End Property

    Public WriteOnly Property TransactionType() As LedgerTransType
        Set(leTranType As LedgerTransType)
            meTransactionType = leTranType
        End Set

    End Property

    Public WriteOnly Property Type() As String
        Set(ltType As String)
            mtType = ltType
        End Set
    End Property

#End Region  ' properties

#Region " Private Functions "

    Private Sub AddAutoItems()
        ' This procedure adds the various autocomplete items
        ' If the item is new, then it is added to the collection immediately
        ' Otherwise, it is queued for later processing

        Dim loArr As New C_Arrays
        Dim ltDescription As String = txtDescription.Text.Trim
        Dim ltMemo As String = txtMemo.Text.Trim

        ' Check the Description
        If (ltDescription.Length > 0) AndAlso (Not moDESC_COLL.DupDescription(ltDescription)) Then
            moDESC.Add(ltDescription)
            loArr.AddStringToArray(mtNewDescriptions, ltDescription)
        End If

        ' Check the Memo
        If (ltMemo.Length > 0) AndAlso (Not moMEMO_COLL.DupMemo(ltMemo)) Then
            moMEMO.Add(ltMemo)
            loArr.AddStringToArray(mtNewMemos, ltMemo)
        End If

        ' The queued items are saved right away, so each call leaves the queues empty again.
        UpdateAutoItems()

    End Sub ' AddAutoItems

    Private Function EditOK() As Boolean
        ' This function is called at save time and checks that everything is OK
        ' All errors are displayed here.

        Dim leType As LedgerTransType
        Dim lbReturn As Boolean = False

        ' Check that everything has been completed
        If cmbCategories.SelectedIndex < 0 Then
            ' nothing selected
            Dim loCategoryError As New C_DisplayError("An Outgo Category is required",
                                                      "Error", False)
            cmbCategories.Focus()
        Else
            ' Check that the amount is not zero
            If New C_StringMethods().DecimalFromText(txtAmount.Text) = 0D Then
                ' zero amount
                Dim loAmountError As New C_DisplayError("The Amount cannot be zero",
                                                        "Error", False)
                txtAmount.Focus()
            Else
                ' All data is OK
                ' Set the amounts to negative/positive depending on the
                ' transaction type
                leType = CType([Enum].Parse(GetType(LedgerTransType),
                                                cmbType.Text.Replace(" ", "")),
                               LedgerTransType)

                ' Make sure that any refund is stored as negative
                If leType = LedgerTransType.Refund Then
                    If Not txtAmount.Text.StartsWith("-") Then
                        ' Force it to negative
                        txtAmount.Text = "-" & txtAmount.Text
                    End If
                Else
                    ' Any other transaction is positive
                    If txtAmount.Text.StartsWith("-") Then
                        ' Force it to positive
                        txtAmount.Text = txtAmount.Text.Substring(1)
                    End If
                End If

                ' Indicate that no further changes have been made
                ' since the data was saved
                mbDataChanged = False

                lbReturn = True
            End If
        End If

        Return lbReturn

    End Function ' EditOK

    Private Sub EditCategories()
        ' This procedure opens the Outgo Category form

        Dim lDC As F_Outgo_Categories = New F_Outgo_Categories

        lDC.ShowDialog()

        ' Repopulate the form in case a change was made
        If lDC.ChangesMade Then
            Dim lcmbCombo As ComboBox = cmbCategories
            Dim oCT As C_Populate_Categories = New C_Populate_Categories(lcmbCombo, False)
            cmbCategories = lcmbCombo
        End If

        lDC.Dispose()

        ' Reset the focus back to the ComboBox
        cmbCategories.Focus()

    End Sub ' EditCategories

    Private Sub LookUpADescription()

        Dim CBM As New C_ComboboxMethods
        Dim lfDH As F_Description_History = New F_Description_History

        lfDH.Description = txtDescription.Text.Trim

        If lfDH.ShowDialog() = DialogResult.OK Then
            ' Empty values from the history form do not overwrite what is already typed.
            If lfDH.Description.Length > 0 Then
                txtDescription.Text = lfDH.Description
            End If

            If lfDH.Memo.Length > 0 Then
                txtMemo.Text = lfDH.Memo
            End If

            ' The category is matched by its tag key, while the type is matched by its display
            ' text.
            CBM.SelectComboboxItemByTag(cmbCategories, lfDH.CategoryKey)
            SelectComboBoxItem(cmbType, lfDH.TranType)
            If txtAmount.Enabled Then
                txtAmount.Focus()
            Else
                btnOK.Focus()
            End If
        Else
            txtDescription.Focus()
        End If

        lfDH.Dispose()

    End Sub ' LookUpADescription

    ''' <summary>
    ''' The match is on exact DisplayText and the first match wins. If nothing matches, the current
    ''' selection is left as it is. Every item must be a C_ComboboxItemWithTag, or the cast throws.
    ''' </summary>
    Friend Sub SelectComboBoxItem(ByRef CBox As ComboBox, ByVal ItemText As String)
        ' This passes a String, searches for the string
        ' in the combo list, and, if found, selects the entry

        Dim liCnt As Integer
        Dim lRange As Integer
        Dim oCCIWT As New C_ComboboxItemWithTag

        ' Set up the upper range of items to search
        With CBox
            lRange = .Items.Count - 1

            ' See if this key is in the list
            For liCnt = 0 To lRange
                If CType(.Items(liCnt), C_ComboboxItemWithTag).DisplayText = ItemText Then
                    ' Yes it is
                    .SelectedIndex = liCnt
                    Exit Sub
                End If
            Next

        End With

    End Sub ' SelectComboBoxItem

    Private Sub UpdateAutoItems()
        ' This procedure updates the AutoItems with any new items
        ' added during transaction edit

        Dim lDESC As C_Description
        Dim lMEMO As C_Memo

        ' Descriptions
        If mtNewDescriptions.GetUpperBound(0) > -1 Then
            ' At least one new item added
            For Each ltItem As String In mtNewDescriptions
                lDESC = New C_Description
                lDESC.Description = ltItem
                moDESC_COLL.Add(lDESC)
            Next
            ' Save the changes
            moDESC_COLL.Save()

            ' Clear the values so you don't keep adding
            ReDim mtNewDescriptions(-1)
        End If

        ' Memos
        If mtNewMemos.GetUpperBound(0) > -1 Then
            ' One or more new memos added
            For Each ltMemo As String In mtNewMemos

                lMEMO = New C_Memo
                lMEMO.Memo = ltMemo
                moMEMO_COLL.Add(lMEMO)
            Next
            ' Save the changes
            moMEMO_COLL.Save()

            ' Clear the values so you don't keep adding
            ReDim mtNewMemos(-1)
        End If

    End Sub ' UpdateAutoItems

#End Region  ' Private Functions

End Class
