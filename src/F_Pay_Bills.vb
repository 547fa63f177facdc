' Presents the projected payments for a bill-paying date as a checklist, gathers how each unpaid
' row is settled, and then posts the results to ledgers, credit cards and the transaction
' register. The caller sets PaymentsFilePath, Available and Outgo before showing the form. Load
' builds one list group per ProjectionGroup value, loads the payment, ledger, credit card and
' register collections, and ListPayments fills the rows along with two per-row arrays (amount
' column and pattern type) indexed by ListViewItem.Index. ItemChecked asks for a card or a check
' number as rows are checked, and OK runs BillsPaidOK, which sends each row to PayWithCreditCard
' or MakePayments and then saves the collections. Closing without OK offers to remember the user's
' checks, and ListPayments restores them on the next open.
Imports System.ComponentModel
Imports System.IO


Public Class F_Pay_Bills
    ''' <summary>
    ''' Set by RememberCheckedItems when the user answers Cancel; FormClosing reads it to keep the
    ''' form open.
    ''' </summary>
    Private mbCancelled As Boolean = False
    ''' <summary>
    ''' True only after BillsPaidOK succeeds; tells FormClosing to return OK and to skip both the
    ''' remember-checks prompt and the deletion of the payments file.
    ''' </summary>
    Private mbClickedOK As Boolean = False
    ''' <summary>
    ''' Raised around unchecks made in code inside ItemChecked, so the event they raise only
    ''' recolors the row and does not reopen the card or check dialogs.
    ''' </summary>
    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' True from construction until Shown, so checks applied while ListPayments builds the rows
    ''' only recolor them and never open dialogs or call SetDoneButton.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Set through Available; shown in txtAvailable and used as the base of the remaining amount.
    ''' </summary>
    Private mcTotalAvailable As Decimal = 0D
    ''' <summary>
    ''' Sum of the four group totals computed in ListPayments; BillsPaidOK posts it as a single Add
    ''' entry in the transaction register.
    ''' </summary>
    Private mcNonCheckRegisterEntry As Decimal = 0D
    ''' <summary>
    ''' Set through Outgo; subtracted from the total available to display the remaining amount.
    ''' </summary>
    Private mcOutgo As Decimal = 0D
    Private mcRemaining As Decimal = 0D
    ''' <summary>
    ''' Bill-paying date parsed from txtBillPayingDate in ListPayments; dates the combined register
    ''' entry and every funding move in MakePayments.
    ''' </summary>
    Private maTransactionDate As Date
    ''' <summary>
    ''' Per row, the subitem column (4 to 11) that holds the amount. Entries are appended in the
    ''' same order as the rows are added, so a row's ListViewItem.Index selects its entry. The
    ''' column number also encodes how the row is paid.
    ''' </summary>
    Private miColumnIndex() As Integer = {}
    ''' <summary>
    ''' Per-row pattern type, parallel to miColumnIndex; used to withhold Info for unpredictable
    ''' bills.
    ''' </summary>
    Private miPatternType() As Integer = {}
    ''' <summary>
    ''' Indexes of rows that ListPayments checks automatically (set-asides and automatic payments).
    ''' These rows cannot be unchecked and are never saved as user checks.
    ''' </summary>
    Private miPreCheckedIndexes As New List(Of Integer)
    Private moCreditCard As New C_Credit_Card
    Private moCreditCards As C_Credit_Cards = Nothing
    Private moLedgers As C_Ledgers = Nothing
    Private moNonCheckEntries As C_Transaction_Register_Entries = Nothing
    Private moPayment As New C_Payment
    Private moPayments As C_Payments = Nothing
    ''' <summary>
    ''' Rows the user checked beyond the prechecked ones; filled by RememberCheckedItems and exposed
    ''' through UserCheckedItems.
    ''' </summary>
    Private moUserCheckedItems As New List(Of C_UserCheckedItem)
    ''' <summary>
    ''' Set through PaymentsFilePath before the form loads. Load reads payments from this file, and
    ''' FormClosing deletes it when the form closes without OK.
    ''' </summary>
    Private mtPaymentsPath As String = String.Empty

    ''' <summary>
    ''' Saves the window placement, then decides the dialog result. When the form is not maximized,
    ''' a minimized window is restored first so the stored bounds are those of the normal window,
    ''' and Normal is stored as the state. A maximized window stores only its state and keeps the
    ''' earlier bounds.
    ''' </summary>
    Private Sub F_Pay_Bills_FormClosing(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .PayBillsWindowState = Me.WindowState
            If (Me.WindowState <> FormWindowState.Maximized) Then
                If (Me.WindowState = FormWindowState.Minimized) Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .PayBillsWindowState = FormWindowState.Normal
                .PayBillsTop = Me.Top
                .PayBillsLeft = Me.Left
                .PayBillsHeight = Me.Height
                .PayBillsWidth = Me.Width
            End If
            ' The placement is written even when the remember prompt below later cancels the
            ' close.
            .WriteINI()
        End With 'LocalINIValues
        ' Only the OK path sets mbClickedOK, so the Close button, Escape and the system close box
        ' all take this branch.
        If mbClickedOK = False Then
            ' Reset here so that a Cancel answered on an earlier close attempt does not block this
            ' one.
            mbCancelled = False
            'Remember checked items for next time
            RememberCheckedItems()
            ' A Cancel answer keeps the form open with nothing deleted. Any other outcome deletes
            ' the payments file and returns Cancel to the caller.
            If mbCancelled = True Then
                e.Cancel = True
            Else
                'extra insurance
                System.IO.File.Delete(mtPaymentsPath)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form as a cancel. The key press is suppressed so the focused control does
    ''' not also get it. FormClosing still runs its remember-checks prompt because mbClickedOK is
    ''' False.
    ''' </summary>
    Private Sub F_Pay_Bills_KeyDown(ByVal sender As Object, _
                        ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved window placement, builds the list groups, loads the data collections from
    ''' their files, fills the two combo boxes and lists the payments. PaymentsFilePath must already
    ''' be set because C_Payments is built from it here.
    ''' </summary>
    Private Sub F_Pay_Bills_Load(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles MyBase.Load
        ' All four values at -1 mean no placement has been saved yet.
        If (LocalINIValues.PayBillsTop = -1) AndAlso _
            (LocalINIValues.PayBillsLeft = -1) AndAlso _
            (LocalINIValues.PayBillsHeight = -1) AndAlso _
            (LocalINIValues.PayBillsWidth = -1) Then
            'First time through -- no "last session" value stored, so center
            Me.CenterToScreen()
        Else
            Me.Height = LocalINIValues.PayBillsHeight
            Me.Width = LocalINIValues.PayBillsWidth
            ' A negative top or left falls back to centering at normal state, while the saved size
            ' is still applied. For example, a saved left of -8 centers the window instead of
            ' placing it partly off screen.
            If (LocalINIValues.PayBillsTop < 0) OrElse     'Off screen values can conceivably occur.
                (LocalINIValues.PayBillsLeft < 0) Then
                Me.WindowState = FormWindowState.Normal
                Me.CenterToScreen()
            Else
                Me.Top = LocalINIValues.PayBillsTop
                Me.Left = LocalINIValues.PayBillsLeft
                Me.WindowState = LocalINIValues.PayBillsWindowState
            End If
        End If

        'Sub groups
        Dim liGroup_IDs() As Integer = _
            CType([Enum].GetValues(GetType(ProjectionGroup)), Integer())
        Dim liGroup_Names() As String = [Enum].GetNames(GetType(ProjectionGroup))
        Dim loStringMethods As New C_StringMethods
        Dim lvgElementGroupHeader As ListViewGroup
        ' Creates one group per ProjectionGroup value. The group's Name is the numeric enum value
        ' as text. ListPayments uses that name to place each row, and other handlers recover the
        ' group with Convert.ToInt32(Group.Name).
        For liIndex As Integer = 0 To liGroup_IDs.GetUpperBound(0)
            lvgElementGroupHeader = New ListViewGroup
            With lvgElementGroupHeader
                .Header = ">>>  " & _
                        loStringMethods.SplitEnumName(liGroup_Names(liIndex), False) & _
                        "  "
                .Name = liGroup_IDs(liIndex).ToString
            End With 'lvgElementGroupHeader
            lvwPayments.Groups.Add(lvgElementGroupHeader)
        Next liIndex
        lvgElementGroupHeader = Nothing

        ' These four collections stay open for the life of the form and are saved together at the
        ' end of BillsPaidOK.
        moPayments = New C_Payments(mtPaymentsPath)
        moLedgers = New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        moCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        moNonCheckEntries = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

        'Contacts and Credit cards
        cmbContacts.DisplayMember = "DisplayText"
        cmbOtherCards.DisplayMember = "DisplayText"
        ' The populate objects fill the combo boxes as they are constructed and are not used
        ' afterwards. An empty list disables the matching show button.
        Dim coPopcCombobox As New C_Populate_Contacts(cmbContacts)
        Dim coPopCards As New C_Populate_Credit_Cards(cmbOtherCards, False, "")
        If cmbContacts.Items.Count <= 0 Then
            btnShowContact.Enabled = False
        End If
        If cmbOtherCards.Items.Count > 0 Then
            cmbOtherCards.SelectedIndex = 0
        Else
            btnShowCreditCard.Enabled = False
        End If

        ' ListPayments must run after the groups exist, since each row is assigned to a group by
        ' name.
        ListPayments()
        SetDoneButton()
    End Sub

    ''' <summary>
    ''' From here on, ItemChecked treats check changes as user actions; every check made during Load
    ''' has already been handled.
    ''' </summary>
    Private Sub F_Pay_Bills_Shown(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles Me.Shown
        mbLoadingForm = False
    End Sub

    ''' <summary>
    ''' Copy Amount needs a selection. Info follows btnInfo, which SelectedIndexChanged sets
    ''' according to the row type.
    ''' </summary>
    Private Sub cmnuList_Opening(ByVal sender As Object, _
                        ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuList.Opening
        If lvwPayments.SelectedItems.Count > 0 Then
            cmnuList_CopyAmount.Enabled = True
            cmnuList_Info.Enabled = btnInfo.Enabled
        Else
            cmnuList_CopyAmount.Enabled = False
            cmnuList_Info.Enabled = False
        End If
    End Sub

    Private Sub cmnuList_CopyAmount_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles cmnuList_CopyAmount.Click
        ' The row's Tag holds the payment key written by ListPayments. The projected amount is
        ' copied as plain Decimal text, not as the formatted column text.
        Dim liIndex As Integer = moPayments.IndexOf(lvwPayments.SelectedItems(0).Tag.ToString)
        moPayment = moPayments.Item(liIndex)
        Dim loStringMethods As New C_StringMethods
        loStringMethods.CopyToClipboard(moPayment.ProjectedAmount.ToString, "")
    End Sub

    Private Sub cmnuList_Info_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles cmnuList_Info.Click
        DisplayInfo()
        lvwPayments.Focus()
    End Sub

    ''' <summary>
    ''' Builds a six-line header of label and value pairs, lets the user set print parameters, then
    ''' prints the list converted to a listbox. The label and value arrays are filled in the same
    ''' order and walked in parallel, so they must stay the same length.
    ''' </summary>
    Private Sub btnPrintSave_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnPrintSave.Click
        Dim affArrayFunctions As New C_Arrays
        Dim laLabelArray() As String = {}
        Dim laAmountArray() As String = {}
        affArrayFunctions.AddStringToArray(laLabelArray, lblBillPayingDate.Text & ":")
        affArrayFunctions.AddStringToArray(laLabelArray, lblTotalAvailable.Text & ":")
        affArrayFunctions.AddStringToArray(laLabelArray, lblRemaining.Text & ":")
        affArrayFunctions.AddStringToArray(laLabelArray, lblCheckRegisterEntry.Text & ":")
        affArrayFunctions.AddStringToArray(laLabelArray, lblNonCheckRegisterEntry.Text & ":")
        affArrayFunctions.AddStringToArray(laLabelArray, lblSFAndSavingPayments.Text & ":")

        affArrayFunctions.AddStringToArray(laAmountArray, txtBillPayingDate.Text)
        affArrayFunctions.AddStringToArray(laAmountArray, txtAvailable.Text)
        affArrayFunctions.AddStringToArray(laAmountArray, txtRemaining.Text)
        affArrayFunctions.AddStringToArray(laAmountArray, txtByCheck.Text)
        affArrayFunctions.AddStringToArray(laAmountArray, txtByAuto.Text)
        affArrayFunctions.AddStringToArray(laAmountArray, txtBySetAside.Text)

        ' Labels are padded on the right to the longest label plus one space, and values are
        ' padded on the left to the longest value, so the values line up right-aligned. For
        ' example, labels of 16 and 10 characters give a width of 17, and the values "1,234.00"
        ' and "50.00" are both printed 8 wide.
        Dim liLabelArray_MaxLength As Integer = 0
        Dim liAmountArray_MaxLength As Integer = 0
        For liPass As Integer = 0 To laLabelArray.GetUpperBound(0)
            If laLabelArray(liPass).Length > liLabelArray_MaxLength Then
                liLabelArray_MaxLength = laLabelArray(liPass).Length
            End If
            If laAmountArray(liPass).Length > liAmountArray_MaxLength Then
                liAmountArray_MaxLength = laAmountArray(liPass).Length
            End If
        Next liPass
        liLabelArray_MaxLength += 1
        'Add amount to label
        For liPass As Integer = 0 To laLabelArray.GetUpperBound(0)
            laLabelArray(liPass) = laLabelArray(liPass).PadRight(liLabelArray_MaxLength, " "c)
            laAmountArray(liPass) = laAmountArray(liPass).PadLeft(liAmountArray_MaxLength, " "c)
            laLabelArray(liPass) &= laAmountArray(liPass)
        Next liPass



        Dim lsbPrintHeader_sb As New C_StringBuilder
        ' Lines are joined with CRLF, with no trailing line break.
        For liPass As Integer = 0 To laLabelArray.GetUpperBound(0)
            lsbPrintHeader_sb.AppendString(laLabelArray(liPass))
            If liPass < laLabelArray.GetUpperBound(0) Then
                lsbPrintHeader_sb.AppendString(vbCrLf)
            End If
        Next liPass
        Dim ltPrintHeader As String = lsbPrintHeader_sb.FullText
        lsbPrintHeader_sb = Nothing


        Dim coFormMthds As New C_FormMethods
        ' On a False result nothing is printed and focus returns to the list.
        If coFormMthds.GetPrintParameters(Me, ltPrintHeader, True) = False Then
            lvwPayments.Focus()
            Exit Sub
        End If

        ' The listview is converted using the print spacing and font size from the INI values, and
        ' the header text also serves as the print document name.
        Dim lclConvertListview As New C_ConvertListviewToListbox(lvwPayments, _
                                                        LocalINIValues.PrintColumnSpacing, _
                                                        LocalINIValues.PrintFontSize, True)
        Dim lsrSource_ReportClass As New C_Print_Source(lclConvertListview.Listbox(False))
        lclConvertListview = Nothing
        lsrSource_ReportClass.HeaderText = ltPrintHeader
        lsrSource_ReportClass.CenterHeaderText = LocalINIValues.PrintCenterHeading
        lsrSource_ReportClass.FooterText = gtPreparedWith
        Dim frmPW As New F_Print_Window
        frmPW.DocumentName = ltPrintHeader
        frmPW.Go(lsrSource_ReportClass, Me)
        lvwPayments.Focus()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnInfo.Click
        DisplayInfo()
        lvwPayments.Focus()
    End Sub

    ''' <summary>
    ''' Shows the selected contact read-only, then reloads the combo box because the dialog may have
    ''' changed the contact list. When the dialog's name differs from the value saved before it
    ''' opened, the combo box is reselected by that name. With no contacts it only beeps.
    ''' </summary>
    Private Sub btnShowContact_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnShowContact.Click
        Dim coStringMethods As New C_ComboboxMethods
        If cmbContacts.Items.Count > 0 Then
            Dim frmCTFM As New F_Contact
            frmCTFM.Mode = EventMode.DisplayOnly
            frmCTFM.ContactKey = coStringMethods.ComboboxItemTagAsString(cmbContacts)
            Dim ltName_Save As String = frmCTFM.Name
            frmCTFM.ShowDialog()
            Dim coPopCMB As New C_Populate_Contacts(cmbContacts)
            If frmCTFM.txtName.Text.Trim <> ltName_Save Then
                coStringMethods.SelectComboBoxItem(cmbContacts, frmCTFM.txtName.Text.Trim)
            End If
        Else
            Beep()
        End If
        lvwPayments.Focus()
    End Sub

    ''' <summary>
    ''' Adds a new contact. On OK the combo box is reloaded and the new name is selected, which also
    ''' makes the show button usable even if the list started empty.
    ''' </summary>
    Private Sub btnContacts_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnContacts.Click
        Dim coStringMethods As New C_ComboboxMethods
        Dim frmCTMod As New F_Contact
        frmCTMod.Mode = EventMode.NewEvent
        If frmCTMod.ShowDialog = DialogResult.OK Then
            Dim coPopCMB As New C_Populate_Contacts(cmbContacts)
            coStringMethods.SelectComboBoxItem(cmbContacts, frmCTMod.txtName.Text.Trim)
            btnShowContact.Enabled = True
        End If
        lvwPayments.Focus()
    End Sub

    ''' <summary>
    ''' Shows company information for the card selected in cmbOtherCards, or beeps when there is
    ''' none.
    ''' </summary>
    Private Sub btnShowCreditCard_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnShowCreditCard.Click
        Dim coStringMethods As New C_ComboboxMethods
        If cmbOtherCards.Items.Count > 0 Then
            Dim frmCCIn As New F_Credit_Card_Company_Info
            frmCCIn.CreditCardKey = coStringMethods.ComboboxItemTagAsString(cmbOtherCards)
            frmCCIn.ShowDialog()
        Else
            Beep()
        End If
        lvwPayments.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On success, the saved user checks are cleared so a later open does not restore them.
    ''' mbClickedOK then makes FormClosing return OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnOK.Click
        If BillsPaidOK() = True Then
            'If the user had selected items last time, clear them -- don't show them full green, like they were prechecked.
            Dim coUComcItems As New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
            coUComcItems.Clear()
            coUComcItems.Save()
            mbClickedOK = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs for every check change, including those made in code. It first protects prechecked
    ''' rows, then colors the name column, and after loading asks for the details that column 8
    ''' (credit card) and column 9 (check) rows need.
    ''' </summary>
    Private Sub lvwPayments_ItemChecked(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.ItemCheckedEventArgs) _
                        Handles lvwPayments.ItemChecked
        Dim lbDefault As Boolean = True
        Dim lviThisItem As ListViewItem = e.Item
        ' A prechecked row is forced back to checked, so the user cannot uncheck set-asides or
        ' automatic payments.
        If miPreCheckedIndexes.Contains(lviThisItem.Index) Then
            'Used for saved checked items, that were prechecked.
            '   Do not do anything that would result in a new pass through here.
            lviThisItem.Checked = True
            Exit Sub
        End If

        'This can result in a new pass through here.
        lvwPayments.BeginUpdate()
        ' lbDefault is always True, so the first case means the row is checked (black name) and
        ' the other means unchecked (blue name).
        Select Case lviThisItem.Checked
            Case lbDefault
                lviThisItem.SubItems(1).ForeColor = Color.Black
            Case Else
                lviThisItem.SubItems(1).ForeColor = Color.Blue
        End Select
        lvwPayments.EndUpdate()
        'Only after everything is loaded. Otherwise in a load using prechecked boxes, the
        '   amounts would be entered twice.

        If (mbLoadingForm = False) AndAlso (mbIgnoreClick = False) Then
            ' Skipped during load, because remembered rows already carry their saved check or card
            ' details. Also skipped while mbIgnoreClick marks an uncheck made by this handler.
            Dim liIndex As Integer = moPayments.IndexOf(lviThisItem.Tag.ToString)
            moPayment = moPayments.Item(liIndex)
            ' The row's amount column tells how it is paid: 8 is a credit card chosen at payment
            ' time and 9 is a check. Other columns need no extra input.
            Select Case miColumnIndex(lviThisItem.Index)
                ' Only a payment without a card already assigned prompts. The card dialog is
                ' offered only when at least one card is active; with none, the user sees an error
                ' and the row is unchecked again.
                Case 8
                    If moPayment.HasCreditCardAssigned = False Then
                        Select Case lviThisItem.Checked
                            Case True
                                If lbDefault = True Then
                                    If moCreditCards.CountOfActive > 0 Then
                                        Dim frmSC As New F_Select_Credit_Card
                                        frmSC.txtPayment.Text = lviThisItem.SubItems(1).Text
                                        Select Case frmSC.ShowDialog
                                            Case DialogResult.OK
                                                moPayment.CreditCardUsedForPayment = frmSC.CreditCardKey
                                                moPayments.Item(liIndex) = moPayment
                                            Case DialogResult.Cancel
                                                ' Unchecking in code raises this event again, and
                                                ' mbIgnoreClick makes that pass only recolor the
                                                ' row.
                                                mbIgnoreClick = True
                                                lviThisItem.Checked = False
                                                mbIgnoreClick = False
                                        End Select
                                    Else
                                        Dim cdeERRORDisplayError As New C_DisplayError _
                                            ("There is no credit card available to pay this bill", _
                                            "Error", False)
                                        mbIgnoreClick = True
                                        lviThisItem.Checked = False
                                        mbIgnoreClick = False
                                    End If
                                End If
                            Case Else
                                ' Unchecking clears the chosen card key.
                                moPayment.CreditCardUsedForPayment = String.Empty
                                moPayments.Item(liIndex) = moPayment
                        End Select
                    End If
                ' A check row asks for the check number and memo when checked and clears both when
                ' unchecked. Cancelling the dialog unchecks the row.
                Case 9
                    Select Case lviThisItem.Checked
                        Case True
                            If lbDefault = True Then
                                Dim frmECN As New F_Enter_Check_Number
                                If frmECN.ShowDialog = DialogResult.OK Then
                                    moPayment.CheckNumber = frmECN.txtCheckNumber.Text
                                    moPayment.CheckMemo = frmECN.txtMemo.Text
                                    moPayments.Item(liIndex) = moPayment
                                Else
                                    mbIgnoreClick = True
                                    lviThisItem.Checked = False
                                    mbIgnoreClick = False
                                End If
                            End If
                        Case Else
                            moPayment.CheckNumber = String.Empty
                            moPayment.CheckMemo = String.Empty
                            moPayments.Item(liIndex) = moPayment
                    End Select
            End Select
            ' Recomputed after each user change because OK requires every row to be checked.
            SetDoneButton()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the name column (index 1) sized to the list width.
    ''' </summary>
    Private Sub lvwPayments_Resize(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles lvwPayments.Resize
        Dim coFuncs As New C_ListviewMethods
        coFuncs.ResizeColumn(lvwPayments, 1)
    End Sub

    ''' <summary>
    ''' Info is offered only for bill payments whose pattern is not unpredictable and for credit
    ''' card payments, the same rule DisplayInfo applies. With no selection the button keeps its
    ''' last state.
    ''' </summary>
    Private Sub lvwPayments_SelectedIndexChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles lvwPayments.SelectedIndexChanged
        If lvwPayments.SelectedItems.Count > 0 Then
            Dim lviCurrent As ListViewItem = lvwPayments.SelectedItems(0)
            Select Case Convert.ToInt32(lviCurrent.Group.Name)
                Case ProjectionGroup.BillPayments
                    If miPatternType(lviCurrent.Index) = PatternType.Unpredictable Then
                        btnInfo.Enabled = False
                    Else
                        btnInfo.Enabled = True
                    End If
                Case ProjectionGroup.CreditCardPayments
                    btnInfo.Enabled = True
                Case Else
                    btnInfo.Enabled = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Total funds available, set by the caller before the form is shown.
    ''' </summary>
    Public WriteOnly Property Available() As Decimal
        Set(ByVal value As Decimal)
            mcTotalAvailable = value
        End Set
    End Property

    ''' <summary>
    ''' Total outgo, set by the caller; ListPayments shows Available minus this value as the
    ''' remaining amount.
    ''' </summary>
    Public WriteOnly Property Outgo() As Decimal
        Set(ByVal value As Decimal)
            mcOutgo = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads; see mtPaymentsPath.
    ''' </summary>
    Public WriteOnly Property PaymentsFilePath() As String
        Set(ByVal value As String)
            mtPaymentsPath = value
        End Set
    End Property

    Public WriteOnly Property Remaining() As Decimal
        Set(ByVal value As Decimal)
            mcRemaining = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the rows the user checked beyond the prechecked ones. It is filled when the form
    ''' closes without OK and emptied when the user declines to remember them.
    ''' </summary>
    Public ReadOnly Property UserCheckedItems() As List(Of C_UserCheckedItem)
        Get
            Return moUserCheckedItems
        End Get
    End Property

    ''' <summary>
    ''' Validates the list, then posts every row. It returns False with nothing posted when a credit
    ''' card row has no active card, when the user declines a negative remaining amount, when any
    ''' row is unchecked, or when the user declines the final confirmation. Otherwise it adds one
    ''' register entry for the combined total, pays each row and saves the four form-level
    ''' collections.
    ''' </summary>
    Private Function BillsPaidOK() As Boolean
        Dim lbDefault As Boolean = True
        Dim lbReturn As Boolean = False
        If CreditCardAvailable() = False Then
            'message displayed by function
            lvwPayments.Focus()
            Exit Function
        End If

        Dim coFormMthds As New C_FormMethods
        'Ask before posting a negative remaining balance.
        If txtRemaining.Text.StartsWith("-") Then
            ' DisplayValue formats the remaining text, so a leading minus marks a negative amount.
            If coFormMthds.UserIsSerious(Me, "Paying these bills will result in a negative unallocated balance", _
                                "Pay Bills", True, True) = False Then
                lvwPayments.Focus()
                Exit Function
            End If
        End If
        'Verify that all the bills have been checked as paid.
        If lvwPayments.CheckedItems.Count <> lvwPayments.Items.Count Then
            ' SetDoneButton already keeps OK disabled in this case; the check is repeated here
            ' before anything is posted.
            Dim cdeERRORDisplayError As New C_DisplayError _
                ("Not all payment rows have been checked as paid", _
                "Error", False)
            lvwPayments.Focus()
            Exit Function
        End If
        If coFormMthds.UserIsSerious(Me, "Record all of these payments?", _
                            "Pay Bills", False, False) = False Then
            lvwPayments.Focus()
            Exit Function
        End If
        ' A single Add entry for the total of all groups, dated and cleared on the bill-paying
        ' date. MakePayments later adds withdrawal entries for the rows paid from columns 5, 7, 9,
        ' 10 and 11.
        Dim coTREtry As New C_Transaction_Register_Entry
        coTREtry.Amount = mcNonCheckRegisterEntry
        coTREtry.Description = "From all bills being paid"
        coTREtry.EntryDate = maTransactionDate
        coTREtry.DateCleared = maTransactionDate
        coTREtry.TransType = LedgerTransType.Add
        moNonCheckEntries.Add(coTREtry)

        ' Bills, credit cards, sinking funds and savings are read here only to find each payment's
        ' linked ledger and its display name.
        Dim coBills As New C_Bills(gtApp_Bills_Path)
        Dim coBill As C_Bill = Nothing
        Dim coCredit_Cards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim coCredit_Card As C_Credit_Card = Nothing
        Dim coSF As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim coSVG As New C_Savings(gtApp_Savings_Path)
        Dim ltParentName As String = String.Empty
        Dim lviSelectedItem As ListViewItem = Nothing
        ' Backwards through lvwPayments.Items
        For Pass As Integer = lvwPayments.Items.Count - 1 To 0 Step -1
            ' Rows are walked from last to first. moPayment is set for each row before dispatch
            ' because MakePayments reads the current payment from that field.
            lviSelectedItem = lvwPayments.Items(Pass)
            moPayment = moPayments.ItemByKey(lviSelectedItem.Tag.ToString)
            Select Case miColumnIndex(lviSelectedItem.Index)
                ' Columns 6 (automatic credit card) and 8 (credit card) are charged to a card
                ' whatever the row's group.
                Case 6, 8
                    PayWithCreditCard(lviSelectedItem)
                Case Else
                    Select Case Convert.ToInt32(lviSelectedItem.Group.Name)
                        ' Set-aside rows are internal: MakePayments only funds their ledger from
                        ' the cushion and records no payment.
                        Case ProjectionGroup.Allowance, ProjectionGroup.SinkingFundSetAsides, _
                            ProjectionGroup.SavingSetAsides
                            'Do all the ledger transactions
                            MakePayments(lviSelectedItem, , True)
                        ' A bill linked to a sinking fund or savings ledger passes that ledger, so
                        ' MakePayments can draw on it before the cushion. The linked ledger's name
                        ' with status becomes the description of the funds moved.
                        Case ProjectionGroup.BillPayments
                            coBill = New C_Bill
                            coBill = coBills.ItemByKey(moPayment.ObjectKey)
                            If coBill.IsLinkedToALedger = True Then
                                Select Case coBill.LinkLedgerType
                                    Case LedgerType.SpecialFocus
                                        ltParentName = coSF.ItemByKey(coBill.LinkLedgerKey).GetNameWithStatus
                                    Case LedgerType.Savings
                                        ltParentName = coSVG.ItemByKey(coBill.LinkLedgerKey).GetNameWithStatus
                                End Select
                                MakePayments(lviSelectedItem, , , coBill.LinkLedgerKey, coBill.LinkLedgerType, ltParentName)
                            Else
                                MakePayments(lviSelectedItem)
                            End If
                            coBill = Nothing
                        ' Credit card payments set ACreditCard, so MakePayments also posts a
                        ' payment transaction to the card itself.
                        Case ProjectionGroup.CreditCardPayments
                            If moCreditCards Is Nothing Then
                                moCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
                            End If
                            coCredit_Card = New C_Credit_Card
                            coCredit_Card = coCredit_Cards.ItemByKey(moPayment.ObjectKey)
                            If coCredit_Card.IsLinkedToALedger = True Then
                                Select Case coCredit_Card.LinkLedgerType
                                    Case LedgerType.SpecialFocus
                                        ltParentName = coSF.ItemByKey(coCredit_Card.LinkLedgerKey).GetNameWithStatus
                                    Case LedgerType.Savings
                                        ltParentName = coSVG.ItemByKey(coCredit_Card.LinkLedgerKey).GetNameWithStatus
                                End Select
                                MakePayments(lviSelectedItem, True, , coCredit_Card.LinkLedgerKey, coCredit_Card.LinkLedgerType, ltParentName)
                            Else
                                MakePayments(lviSelectedItem, True)
                            End If
                    End Select
            End Select
        Next Pass

        ' The four collections changed in the loop are saved once, after every row has been
        ' posted.
        moPayments.Save()
        moLedgers.Save()
        moCreditCards.Save()
        moNonCheckEntries.Save()
        coBill = Nothing
        coBills = Nothing
        coCredit_Card = Nothing
        coCredit_Cards = Nothing
        coSF = Nothing
        coSVG = Nothing
        lbReturn = True
        Return lbReturn
    End Function

    ''' <summary>
    ''' Returns False when any row is paid by credit card (column 8) while no card is active, after
    ''' listing the affected names in an error. The wording switches between singular and plural by
    ''' the number of such rows. Rows in column 6 are not counted.
    ''' </summary>
    Private Function CreditCardAvailable() As Boolean
        Dim lbReturn As Boolean = True
        Dim laGotCC As New List(Of String)
        For Each lviSelected As ListViewItem In lvwPayments.Items
            Select Case miColumnIndex(lviSelected.Index)
                Case 8
                    laGotCC.Add(lviSelected.SubItems(1).Text)
            End Select
        Next lviSelected
        If (laGotCC.Count > 0) AndAlso (moCreditCards.CountOfActive <= 0) Then
            lbReturn = False
            Dim lsbMessage_sb As New C_StringBuilder
            Select Case laGotCC.Count
                Case 1
                    lsbMessage_sb.AppendString("There is no credit card available to pay this bill:")
                Case Else
                    lsbMessage_sb.AppendString("There is no credit card available to pay these bills:")
            End Select
            lsbMessage_sb.AppendString(vbCrLf)
            lsbMessage_sb.AppendString(vbCrLf)
            For Pass As Integer = 0 To laGotCC.Count - 1
                lsbMessage_sb.AppendString(laGotCC(Pass))
                lsbMessage_sb.AppendString(vbCrLf)
            Next Pass
            lsbMessage_sb.AppendString(vbCrLf)
            lsbMessage_sb.AppendString(vbCrLf)
            lsbMessage_sb.AppendString("Either add a credit card or change the ")
            Select Case laGotCC.Count
                Case 1
                    lsbMessage_sb.AppendString("bill's How Paid selection")
                Case Else
                    lsbMessage_sb.AppendString("bills' How Paid selections")
            End Select
            Dim cdeERRORDisplayError As New C_DisplayError _
                (lsbMessage_sb.FullText, "Error", False)
            lsbMessage_sb = Nothing
        End If
        Return lbReturn
    End Function

    ''' <summary>
    ''' Shows the bill information dialog modally for the given bill key.
    ''' </summary>
    Private Sub DisplayBillInfo(ByVal Key As String)
        Dim frmEHT_bill_info As New F_Bill_Info
        frmEHT_bill_info.BillKey = Key
        frmEHT_bill_info.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the credit card company dialog modally for the given card key.
    ''' </summary>
    Private Sub DisplayCreditCardInfo(ByVal Key As String)
        Dim frmCCIn As New F_Credit_Card_Company_Info
        frmCCIn.CreditCardKey = Key
        frmCCIn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the information dialog for the selected row's bill or credit card, keyed by the
    ''' payment's ObjectKey. Unpredictable bills and all other groups show nothing.
    ''' </summary>
    Private Sub DisplayInfo()
        If lvwPayments.SelectedItems.Count > 0 Then
            Dim lviCurrent As ListViewItem = lvwPayments.SelectedItems(0)
            moPayment = moPayments.ItemByKey(lviCurrent.Tag.ToString)
            Select Case Convert.ToInt32(lviCurrent.Group.Name)
                Case ProjectionGroup.BillPayments
                    If miPatternType(lviCurrent.Index) = PatternType.Unpredictable Then Exit Sub
                    DisplayBillInfo(moPayment.ObjectKey)
                Case ProjectionGroup.CreditCardPayments
                    DisplayCreditCardInfo(moPayment.ObjectKey)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the amount as money with two decimals and matches the list background. A negative
    ''' amount turns the text red; a non-negative amount leaves the current text color.
    ''' </summary>
    Private Sub DisplayValue(ByVal TBox As TextBox, ByVal Amount As Decimal)
        Dim coStringMethods As New C_StringMethods
        TBox.Text = coStringMethods.MoneyFormat(Amount, False, 2, False)
        TBox.BackColor = lvwPayments.BackColor
        If Amount < 0 Then
            TBox.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per payment in sorted order and computes the group totals. Each row holds the
    ''' name, the due date, the last statement date and eight amount columns, 4 to 11. The projected
    ''' amount goes into the one column that matches the row's group or payment method, and that
    ''' column index and the pattern type are appended to the per-row arrays.
    ''' </summary>
    Private Sub ListPayments()
        Dim lbDefault As Boolean = True
        ' Checks saved from an earlier session are read here and cleared from the file once the
        ' rows are built. They are therefore restored only once, unless the user chooses to
        ' remember them again.
        Dim coCheckedItems As New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
        Dim coUCompCodeItem As C_UserCheckedItem = Nothing
        moPayments.Sort()
        ' txtBillPayingDate must already hold a parseable date; Convert.ToDateTime throws
        ' otherwise.
        Dim coBillPayDateCDate As New C_Date With {.BaseDate = Convert.ToDateTime(txtBillPayingDate.Text)}
        Dim lcTotal_Auto_Set_Aside_Amount As Decimal = 0D
        Dim lcTotal_Auto_Payment_Amount As Decimal = 0D
        Dim lcTotal_CreditCard_Payment_Amount As Decimal = 0D
        Dim lcTotal_Manual_Payment_Amount As Decimal = 0D
        Dim liPropertyIndex As Integer = 0
        Dim lviElement As ListViewItem = Nothing
        Dim laArrayFunctions As New C_Arrays
        Dim coCMPCurrentChrgDate As New C_Date
        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()
        Dim ssmStringMethods As New C_StringMethods
        For Each colpPayment As C_Payment In moPayments.Items
            lviElement = New ListViewItem
            lviElement.UseItemStyleForSubItems = False
            With lviElement
                ' Looks up the group by the numeric name set in Load.
                .Group = lvwPayments.Groups(Convert.ToInt32(colpPayment.ProjGroup).ToString)
                .SubItems(0).Text = String.Empty
                .SubItems.Add(colpPayment.Name)
                .SubItems.Add(colpPayment.DueDate.ToShortDateString)

                ' For statement-based payments, the closing date is shown and turned to the
                ' warning color when a month after it falls on or before the bill-paying date. For
                ' example, a statement closing on the 10th gives the 10th of the next month, so a
                ' paying date five days after that is highlighted and one five days before is not.
                If colpPayment.HasLastStatement = lbDefault Then
                    .SubItems.Add(colpPayment.LastStatementClosingDate.ToShortDateString)
                    'If billing date + 1 month is before the accrued pay date then highlight
                    'the latest statement amount.
                    coCMPCurrentChrgDate.BaseDate = colpPayment.LastStatementClosingDate
                    coCMPCurrentChrgDate.AddMonths(1)
                    ' The two dates are compared through their SortDateString values, as strings.
                    If coCMPCurrentChrgDate.SortDateString <= coBillPayDateCDate.SortDateString Then
                        lviElement.SubItems(lviElement.SubItems.Count - 1).ForeColor = My.Forms.F_MDIMain.mrAmountWarningForecolor
                    End If
                Else
                    .SubItems.Add(" ")
                End If

                ' Columns 4 to 6 are shaded light blue (set-aside, automatic deduction, automatic
                ' credit card), 7 and 8 coral (online, credit card), and 9 to 11 burlywood (check,
                ' money order, other).
                For liPass As Integer = 1 To 8
                    .SubItems.Add(" ")
                    Select Case liPass
                        Case 1 To 3
                            lviElement.SubItems(lviElement.SubItems.Count - 1).BackColor = Color.LightBlue
                        Case 4 To 5
                            lviElement.SubItems(lviElement.SubItems.Count - 1).BackColor = Color.LightCoral
                        Case 6 To 8
                            lviElement.SubItems(lviElement.SubItems.Count - 1).BackColor = Color.BurlyWood
                    End Select
                Next liPass
                ' Set-aside groups always use column 4, count toward the set-aside total and are
                ' prechecked. Other rows use the column for their HowIsPaid value.
                If (colpPayment.ProjGroup = ProjectionGroup.Allowance) OrElse _
                    (colpPayment.ProjGroup = ProjectionGroup.SinkingFundSetAsides) OrElse _
                    (colpPayment.ProjGroup = ProjectionGroup.SavingSetAsides) Then
                    liPropertyIndex = 4
                    lcTotal_Auto_Set_Aside_Amount += colpPayment.ProjectedAmount
                    'Set aside -- always pay. 
                    lviElement.Checked = True
                Else
                    ' Automatic deductions and automatic card payments are prechecked. Online and
                    ' credit card amounts share one total, shown in txtByOnline. Check, money
                    ' order and other share the manual total, shown in txtByCheck.
                    Select Case colpPayment.HowIsPaid
                        Case HowPaid.AutomaticDeduction
                            liPropertyIndex = 5
                            lcTotal_Auto_Payment_Amount += colpPayment.ProjectedAmount
                            lviElement.Checked = True
                        Case HowPaid.AutomaticCreditCard
                            liPropertyIndex = 6
                            lcTotal_Auto_Payment_Amount += colpPayment.ProjectedAmount
                            lviElement.Checked = True
                        Case HowPaid.Online
                            liPropertyIndex = 7
                            lcTotal_CreditCard_Payment_Amount += colpPayment.ProjectedAmount
                        Case HowPaid.CreditCard
                            liPropertyIndex = 8
                            lcTotal_CreditCard_Payment_Amount += colpPayment.ProjectedAmount
                        Case HowPaid.Check
                            liPropertyIndex = 9
                            lcTotal_Manual_Payment_Amount += colpPayment.ProjectedAmount
                        Case HowPaid.MoneyOrder
                            liPropertyIndex = 10
                            lcTotal_Manual_Payment_Amount += colpPayment.ProjectedAmount
                        Case HowPaid.Other
                            liPropertyIndex = 11
                            lcTotal_Manual_Payment_Amount += colpPayment.ProjectedAmount
                    End Select
                End If
                ' MakePayments and PayWithCreditCard later parse this formatted text back into the
                ' amount.
                .SubItems(liPropertyIndex).Text = ssmStringMethods.MoneyFormat(colpPayment.ProjectedAmount, False, 2, False)
                .Tag = colpPayment.Key
            End With 'lviElement
            lvwPayments.Items.Add(lviElement)
            ' Rows checked automatically above are recorded as prechecked. A row remembered from
            ' the last session gets its check number, memo and card key back and is checked after
            ' being added. The ItemChecked pass this raises runs while mbLoadingForm is still
            ' True, so it only recolors the row.
            If lviElement.Checked = True Then
                miPreCheckedIndexes.Add(lvwPayments.Items.Count - 1)
            ElseIf coCheckedItems.ContainsItem(colpPayment.ProjGroup, colpPayment.ObjectKey) Then
                coUCompCodeItem = coCheckedItems.ItemByObjectKey(colpPayment.ObjectKey)
                colpPayment.CheckNumber = coUCompCodeItem.CheckNumber
                colpPayment.CheckMemo = coUCompCodeItem.CheckMemo
                colpPayment.CreditCardUsedForPayment = coUCompCodeItem.CreditCardKey
                lviElement.Checked = True
            End If
            lviElement = Nothing
            ' Appended once per payment in list order, which keeps both arrays aligned with
            ' ListViewItem.Index.
            laArrayFunctions.AddIntegerToArray(miPatternType, colpPayment.TypeOfPattern)
            laArrayFunctions.AddIntegerToArray(miColumnIndex, liPropertyIndex)
        Next colpPayment
        lvwPayments.EndUpdate()
        coCheckedItems.Clear()
        coCheckedItems.Save()
        coCheckedItems = Nothing
        txtBillPayingDate.BackColor = lvwPayments.BackColor
        ' The transaction date is fixed here from the bill-paying date and reused for every
        ' funding entry.
        maTransactionDate = Convert.ToDateTime(txtBillPayingDate.Text)

        DisplayValue(txtAvailable, mcTotalAvailable)
        ' The remaining amount shown is Available minus Outgo; BillsPaidOK asks for confirmation
        ' when it is negative.
        DisplayValue(txtRemaining, mcTotalAvailable - mcOutgo)

        DisplayValue(txtBySetAside, lcTotal_Auto_Set_Aside_Amount)
        DisplayValue(txtByAuto, lcTotal_Auto_Payment_Amount)
        DisplayValue(txtByOnline, lcTotal_CreditCard_Payment_Amount)
        DisplayValue(txtByCheck, lcTotal_Manual_Payment_Amount)
        ' Example: set-asides of 100, automatic payments of 250, online and card payments of 75
        ' and manual payments of 40 give a combined register entry of 465.
        mcNonCheckRegisterEntry = lcTotal_Auto_Set_Aside_Amount + _
                                    lcTotal_Auto_Payment_Amount + _
                                    lcTotal_CreditCard_Payment_Amount + _
                                    lcTotal_Manual_Payment_Amount
    End Sub

    ''' <summary>
    ''' Posts one row through the ledgers, using moPayment as set by the caller. It funds the
    ''' payment's ledger, first from a linked ledger when one is given and then from the cushion. It
    ''' then records the payment as a withdrawal unless the row is internal, posts a card payment
    ''' when ACreditCard is set, and adds a register withdrawal for rows that are not internal.
    ''' </summary>
    Private Sub MakePayments(ByVal Lvi As ListViewItem, _
                            Optional ByVal ACreditCard As Boolean = False, _
                            Optional ByVal InternalItem As Boolean = False, _
                            Optional ByVal LinkKey As String = "", _
                            Optional ByVal LinkType As LedgerType = LedgerType.Cushion, _
                            Optional ByVal LinkName As String = "")
        Dim lbStatus As Boolean = True
        ' The cushion ledger covers any remaining shortfall. The payment's own ledger is found by
        ' the payment's ObjectKey.
        Dim liCushionLdgrIdx As Integer = _
            moLedgers.IndexOfParent(M_Members.strCUSHION_KEY)
        Dim coCushion As C_Ledger = moLedgers.Item(liCushionLdgrIdx)
        Dim ltParentKey As String = moPayment.ObjectKey
        Dim liLedgerIndex As Integer = moLedgers.IndexOfParent(ltParentKey)
        Dim coLedger As C_Ledger = moLedgers.Item(liLedgerIndex)
        Dim ltParentName As String = (New C_Ledger_Parent_Name(Lvi, _
                        coLedger.ParentKey)).ParentNameByProjectionGroup
        Dim liPropertyIndex As Integer = miColumnIndex(Lvi.Index)
        ' The amount is parsed back from the formatted text in the row's amount column.
        Dim lcAmount As Decimal = Convert.ToDecimal(Lvi.SubItems(liPropertyIndex).Text)
        'fund amount:funding from cushion
        Dim lcFund_Amount As Decimal
        Dim ltMemoOfFunding As String = String.Empty
        If InternalItem Then
            ltMemoOfFunding = "Fund ledger"
        Else
            ltMemoOfFunding = "Fund bill payment"
        End If

        Dim coParent_Transaction As C_Ledgers_Transaction
        Dim liParentsParentsLedgerIndex As Integer = 0
        Dim coParentsParentsLedger As C_Ledger = Nothing
        Select Case InternalItem
            Case lbStatus
                ' An internal set-aside moves its full amount from the cushion into its ledger.
                lcFund_Amount = lcAmount
            Case Else
                ' Otherwise only the shortfall is funded: the amount minus the ledger's balance. A
                ' zero or negative result means the ledger already covers the payment, and nothing
                ' is moved.
                lcFund_Amount = lcAmount - coLedger.CurrentBalance
                If (lcFund_Amount > 0) AndAlso (LinkKey.Length > 0) Then
                    'Better be able to fund from a parent. If we can't, lcFund_Amount will change value
                    liParentsParentsLedgerIndex = moLedgers.IndexOfParent(LinkKey)
                    coParentsParentsLedger = moLedgers.Item(liParentsParentsLedgerIndex)

                    ' A linked ledger with a positive balance covers as much of the shortfall as
                    ' it can, and the cushion covers the rest. For example, a shortfall of 70 with
                    ' a linked balance of 50 moves 50 from the link and 20 from the cushion; with
                    ' a linked balance of 80 the link moves 70 and the cushion nothing.
                    If coParentsParentsLedger.CurrentBalance > 0 Then
                        Dim lcAmt2Pay_Available As Decimal = 0D
                        If (lcFund_Amount - coParentsParentsLedger.CurrentBalance) < 0 Then
                            'enough
                            lcAmt2Pay_Available = lcFund_Amount
                            lcFund_Amount = 0D
                        Else
                            'not enough
                            lcAmt2Pay_Available = coParentsParentsLedger.CurrentBalance
                            lcFund_Amount -= lcAmt2Pay_Available
                        End If

                        Dim coParents_Parent_Transaction As New C_Ledgers_Transaction
                        With coParents_Parent_Transaction
                            .Amount = lcAmt2Pay_Available
                            .Description = "Move to " & ltParentName
                            .Memo = ltMemoOfFunding
                            .TransactionDate = maTransactionDate
                            .TransType = LedgerTransType.Withdraw
                        End With 'coParents_Parent_Transaction
                        coParent_Transaction = New C_Ledgers_Transaction
                        With coParent_Transaction
                            .Amount = lcAmt2Pay_Available
                            .Description = "From " & LinkName
                            .Memo = ltMemoOfFunding
                            .TransactionDate = maTransactionDate
                            .TransType = LedgerTransType.Add
                        End With 'coParent_Transaction
                        ' Each move is a pair, a withdrawal from the source and an Add to the
                        ' payment's ledger, with the same amount, memo and date.
                        coParentsParentsLedger.AddTransaction(coParents_Parent_Transaction)
                        coLedger.AddTransaction(coParent_Transaction)
                    End If
                End If
        End Select

        'fund the parent from the cushion
        If lcFund_Amount > 0 Then
            'Move from cushion to this ledger
            Dim coCushionToLedger As New C_Ledgers_Transaction
            ' Whatever shortfall is left comes out of the cushion ledger.
            With coCushionToLedger
                .Amount = lcFund_Amount
                .Description = "Move to " & ltParentName
                .Memo = ltMemoOfFunding
                .TransactionDate = maTransactionDate
                .TransType = LedgerTransType.Withdraw
            End With 'coCushionToLedger
            coParent_Transaction = New C_Ledgers_Transaction
            With coParent_Transaction
                .Amount = lcFund_Amount
                .Description = "From " & M_Members.strCUSHION
                .Memo = ltMemoOfFunding
                .TransactionDate = maTransactionDate
                .TransType = LedgerTransType.Add
            End With 'coParent_Transaction
            coCushion.AddTransaction(coCushionToLedger)
            coLedger.AddTransaction(coParent_Transaction)
        End If

        'Record (pay bill) from linked ledger
        If InternalItem = False Then
            ' Check rows (column 9) are described as going to the check register, all others to
            ' the transaction register.
            Dim ltDescription As String = "To "
            Select Case miColumnIndex(Lvi.Index)
                Case 9
                    ltDescription &= "check"
                Case Else
                    ltDescription &= "transaction"
            End Select
            ltDescription &= " register"

            Dim coTransaction As New C_Ledgers_Transaction
            With coTransaction
                .Amount = lcAmount
                .Description = ltDescription
                ' Unpredictable payments carry the payment name in the memo; all others get a
                ' generic memo.
                Select Case moPayment.TypeOfPattern
                    Case PatternType.Unpredictable
                        'Otherwise, looks like transfer
                        .Memo = "Pay " & moPayment.Name
                    Case Else
                        .Memo = "Make payment"
                End Select
                ' The payment withdrawal is dated on the due date, while the funding moves use the
                ' bill-paying date.
                .TransactionDate = moPayment.DueDate
                .TransType = LedgerTransType.Withdraw
            End With 'coTransaction
            coLedger.AddTransaction(coTransaction)
        End If

        ' The updated ledgers are written back at their indexes, including the linked ledger when
        ' one was used.
        moLedgers.Item(liCushionLdgrIdx) = coCushion
        moLedgers.Item(liLedgerIndex) = coLedger
        If Not (coParentsParentsLedger Is Nothing) Then
            moLedgers.Item(liParentsParentsLedgerIndex) = coParentsParentsLedger
        End If

        ' For a credit card payment, the card is the payment's own object, so it is looked up by
        ' the same key as the ledger. The payment is posted as a negative amount, and the card is
        ' marked paid for the due date.
        If ACreditCard Then
            Dim coCredit_Cards_Transactions As New C_Credit_Cards_Transaction
            With coCredit_Cards_Transactions
                .Amount = -lcAmount
                .Description = "Payment"
                .OutgoCategoryKey = moPayment.OutgoCategoryKey
                .TransactionDate = moPayment.DueDate
                .TransType = LedgerTransType.Payment
            End With
            moCreditCard = moCreditCards.ItemByKey(ltParentKey)
            moCreditCard.AddTransaction(coCredit_Cards_Transactions, True)
            moCreditCard.MarkAsPaid(moPayment.DueDate, lcAmount, moPayment.DueDate)
        End If

        If Not InternalItem Then
            '   nonCheck entry,registerentry
            Select Case miColumnIndex(Lvi.Index)
                ' Columns 4, 6 and 8 cannot occur here for a row that is not internal, since
                ' column 4 belongs only to set-asides and 6 and 8 go to PayWithCreditCard. Every
                ' such row therefore adds a withdrawal to the transaction register.
                Case 5, 7, 9, 10, 11
                    Dim coTrLdgEntry As New C_Transaction_Register_Entry
                    With coTrLdgEntry
                        .Amount = lcAmount
                        .CheckNumber = moPayment.CheckNumber
                        .Description = ltParentName
                        ' The memo is the payment name for unpredictable payments and the check
                        ' memo otherwise.
                        If moPayment.TypeOfPattern = PatternType.Unpredictable Then
                            'Otherwise, looks like transfer
                            .Memo = moPayment.Name
                        Else
                            .Memo = moPayment.CheckMemo
                        End If
                        .EntryDate = moPayment.DueDate
                        .TransType = LedgerTransType.Withdraw
                    End With 'coTrLdgEntry
                    moNonCheckEntries.Add(coTrLdgEntry)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Charges the row's amount to the card chosen for it, then moves up to that amount from the
    ''' payment's own ledger into the card's ledger. When the payment's ledger balance is zero or
    ''' negative, only the charge is recorded.
    ''' </summary>
    Private Sub PayWithCreditCard(ByVal Lvi As ListViewItem)
        moPayment = moPayments.ItemByKey(Lvi.Tag.ToString)
        Dim liPropertyIndex As Integer = miColumnIndex(Lvi.Index)
        Dim lcAmount As Decimal = Convert.ToDecimal(Lvi.SubItems(liPropertyIndex).Text)

        Dim coCCardTransaction_Out As New C_Credit_Cards_Transaction
        With coCCardTransaction_Out
            .Amount = lcAmount
            .Description = "Paid " & moPayment.Name
            .TransactionDate = moPayment.DueDate
            .OutgoCategoryKey = moPayment.OutgoCategoryKey
            .TransType = LedgerTransType.Charge
        End With 'coCCardTransaction_Out
        ' The card comes from CreditCardUsedForPayment, which ItemChecked sets for column 8 rows
        ' or which is restored from remembered checks.
        moCreditCard = moCreditCards.ItemByKey(moPayment.CreditCardUsedForPayment)
        moCreditCard.AddTransaction(coCCardTransaction_Out, True)

        Dim ltParentKey As String = moPayment.ObjectKey
        Dim liLedgerIndex As Integer = moLedgers.IndexOfParent(ltParentKey)
        Dim coLedger As C_Ledger = moLedgers.Item(liLedgerIndex)
        Dim lcParent_Current_Balance As Decimal = coLedger.CurrentBalance
        If lcParent_Current_Balance <= 0 Then
            'Check in case the ledger accumulates debt
            'If the parent is out of money then leave the cards $ as is
            Exit Sub
        End If

        'The parent may not have enough to cover the credit card payment
        If lcParent_Current_Balance - lcAmount > 0 Then
            'more than enough
            lcParent_Current_Balance = lcAmount
        End If

        ' The amount moved is the smaller of the balance and the charge: a balance of 40 against a
        ' charge of 100 moves 40, and a balance of 150 moves 100. The card's ledger is found with
        ' IndexOf on the card key rather than IndexOfParent.
        Dim CardLdgrIndex As Integer = _
            moLedgers.IndexOf(moPayment.CreditCardUsedForPayment)
        Dim coCardLedger As C_Ledger = moLedgers.Item(CardLdgrIndex)
        Dim coParent_Transaction_Out As New C_Ledgers_Transaction
        With coParent_Transaction_Out
            .Amount = lcParent_Current_Balance
            .Description = "To " & moCreditCard.CardName
            .Memo = "Payment made with credit card"
            .TransactionDate = moPayment.DueDate
            .TransType = LedgerTransType.Withdraw
        End With 'coParent_Transaction_Out
        Dim coCardLdgr_Transaction_In As New C_Ledgers_Transaction
        With coCardLdgr_Transaction_In
            .Amount = lcParent_Current_Balance
            .Description = "From " & Lvi.SubItems(1).Text
            .Memo = "Made bill payment"
            .TransactionDate = moPayment.DueDate
            .TransType = LedgerTransType.Add
        End With 'coCardLdgr_Transaction_In
        ' The withdrawal from the payment's ledger and the Add to the card's ledger carry the same
        ' amount and the due date, and both ledgers are written back at their indexes.
        coLedger.AddTransaction(coParent_Transaction_Out)
        moLedgers.Item(liLedgerIndex) = coLedger
        coCardLedger.AddTransaction(coCardLdgr_Transaction_In)
        moLedgers.Item(CardLdgrIndex) = coCardLedger
    End Sub

    ''' <summary>
    ''' Collects the user's own checks and asks whether to keep them for the next open. Yes replaces
    ''' the saved items file with this list. No empties the list, leaving the file as ListPayments
    ''' cleared it. Cancel sets mbCancelled so FormClosing keeps the form open. With no user checks,
    ''' nothing is asked.
    ''' </summary>
    Private Sub RememberCheckedItems()
        moUserCheckedItems.Clear()
        Dim cocicItem As C_UserCheckedItem = Nothing
        For Each lviChecked As ListViewItem In lvwPayments.Items
            ' Prechecked rows are skipped because ListPayments checks them again on every open.
            If (miPreCheckedIndexes.Contains(lviChecked.Index) = False) AndAlso _
                (lviChecked.Checked = True) Then
                cocicItem = New C_UserCheckedItem
                cocicItem.ProjectionGrp = _
                    CType(Convert.ToInt32(lviChecked.Group.Name), ProjectionGroup)
                moPayment = moPayments.ItemByKey(lviChecked.Tag.ToString)
                cocicItem.ObjectKey = moPayment.ObjectKey
                cocicItem.CheckNumber = moPayment.CheckNumber
                cocicItem.CheckMemo = moPayment.CheckMemo
                cocicItem.CreditCardKey = moPayment.CreditCardUsedForPayment
                moUserCheckedItems.Add(cocicItem)
                moPayment = Nothing
            End If
        Next lviChecked
        If moUserCheckedItems.Count > 0 Then
            Select Case MessageBox.Show("Remember the " & moUserCheckedItems.Count.ToString & _
                                        " items that you have checked?", "Pay Bills", _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    Dim coUComcItems As New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
                    coUComcItems.Clear()
                    For Each cocicItem In moUserCheckedItems
                        coUComcItems.Add(cocicItem)
                    Next cocicItem
                    coUComcItems.Save()
                    coUComcItems = Nothing
                Case Windows.Forms.DialogResult.No
                    moUserCheckedItems.Clear()
                Case Windows.Forms.DialogResult.Cancel
                    mbCancelled = True
                    lvwPayments.Focus()
                    Exit Sub
            End Select
        End If
        cocicItem = Nothing
    End Sub

    ''' <summary>
    ''' OK is enabled only when the list has rows and every row is checked; an empty list keeps it
    ''' disabled.
    ''' </summary>
    Private Sub SetDoneButton()
        If (lvwPayments.Items.Count > 0) AndAlso _
            (lvwPayments.CheckedItems.Count = lvwPayments.Items.Count) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
End Class
