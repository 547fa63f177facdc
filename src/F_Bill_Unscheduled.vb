''' <summary>
''' Edits a bill whose payments follow no repeating pattern, and manages its list of one-off
''' (unscheduled) payments. The caller sets Mode and, for an existing bill, BillKey before showing
''' the form. Load fills the three combo boxes, and in edit mode DisplayBill copies the stored bill
''' into the controls and the payments list. Edit handlers set the shared mbDataChanged flag, which
''' OK and FormClosing check to decide whether SavedOK writes the bill to the bills file. Adding a
''' payment to a new bill saves the bill first: SavedOK switches the form to edit mode and records
''' the new key, so the payment dialog can attach to it.
''' </summary>
Public Class F_Bill_Unscheduled
    ''' <summary>
    ''' Set by every edit handler and after payment changes. Cleared in Shown and after a successful
    ''' save. Read by callers through ChangesMade.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Set when Escape closes the form, so that the KeyPress raised for the same key is swallowed
    ''' and then reset.
    ''' </summary>
    Private mbKeyHandled As Boolean

    ''' <summary>
    ''' Starts as NewEvent. The Mode setter can change it, and SavedOK changes it to EditEvent after
    ''' a new bill is first stored.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent

    ''' <summary>
    ''' Tags of the list rows taken just before the add dialog opens, so NewItem can find the row
    ''' that appears afterwards.
    ''' </summary>
    Private moIndexes As Generic.List(Of String)

    ''' <summary>
    ''' Stays empty until BillKey is set or a new bill is first saved. Payment dialogs and deletes
    ''' look the bill up by this key.
    ''' </summary>
    Private mtBillKey As String = String.Empty
    ''' <summary>
    ''' An empty value means the bill has no contact yet, so btnContact creates one instead of
    ''' editing it.
    ''' </summary>
    Private mtContactKey As String = String.Empty

    Private Sub F_Bill_Unscheduled_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Yes saves, and keeps the form open if validation fails. No closes without saving. Cancel
        ' keeps the form open with focus on the name.
        Select Case New C_FormMethods().KeepChangedData(Me, mbDataChanged, "")
            Case M_Enums.YesNCancel.Yes
                If Not SavedOK() Then e.Cancel = True
            Case M_Enums.YesNCancel.No
                Exit Sub
            Case M_Enums.YesNCancel.Cancel
                txtName.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Bill_Unscheduled_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Closing here still passes through FormClosing, so unsaved changes are still offered for
        ' saving.
        If e.KeyCode = Keys.Escape Then
            mbKeyHandled = True
            e.SuppressKeyPress = True
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Bill_Unscheduled_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If
    End Sub

    Private Sub F_Bill_Unscheduled_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        ' Combo items are shown by their DisplayText property.
        Me.cmbCategories.DisplayMember = "DisplayText"
        Me.cmbHowPaid.DisplayMember = "DisplayText"
        Me.cmbCreditCards.DisplayMember = "DisplayText"
        ' The populator constructors fill the boxes; the objects are not used afterwards.
        Dim loCategories As New C_Populate_Categories(Me.cmbCategories, False)
        Dim loHowPaid As New C_Populate_How_Paid(Me.cmbHowPaid, False)
        Dim loCreditCards As New C_Populate_Credit_Cards(Me.cmbCreditCards, False, "")
        ' Runs after the boxes are filled, because DisplayBill selects combo items by tag and by
        ' index.
        If meMode = M_Enums.EventMode.EditEvent Then DisplayBill()
        ConfigureButtons()
    End Sub

    Private Sub F_Bill_Unscheduled_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Filling the controls in Load fires ControlChanged. Resetting the flag here makes only
        ' the user's edits count.
        mbDataChanged = False
    End Sub

    Private Sub btnContact_Click(sender As Object, e As EventArgs) Handles btnContact.Click
        Dim bReturn As Boolean
        Dim oContact As New F_Contact

        ' An existing contact is opened for editing. Otherwise a new contact is started with the
        ' bill's name, and the name is locked in both cases.
        If mtContactKey.Length > 0 Then
            oContact.Mode = M_Enums.EventMode.EditEvent
            oContact.ContactKey = mtContactKey
            oContact.txtName.Enabled = False
            bReturn = oContact.ShowDialog = System.Windows.Forms.DialogResult.OK
        Else
            If Me.txtName.TextLength > 0 Then
                oContact.Mode = M_Enums.EventMode.NewEvent
                oContact.txtName.Text = Me.txtName.Text
                oContact.txtName.Enabled = False
                bReturn = oContact.ShowDialog = System.Windows.Forms.DialogResult.OK
                ' Only a newly created contact returns a key that must be stored on the bill.
                If bReturn Then mtContactKey = oContact.ContactKey
            Else
                Dim oError As New C_DisplayError("Enter a Name before adding contact information", "Error", False)
                txtName.Focus()
                Exit Sub
            End If
        End If
        If bReturn Then mbDataChanged = True
        cmbHowPaid.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With nothing changed, OK just closes. If SavedOK fails validation, the form stays open.
        If mbDataChanged Then
            If SavedOK() Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub chkSelect_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelect.CheckedChanged
        ' Ticking the box clears the card. Because the box is then checked, the card combo's
        ' handler leaves it enabled.
        If chkSelect.Checked Then Call ClearCreditCard()
    End Sub

    Private Sub cmbCreditCards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCreditCards.SelectedIndexChanged
        ' With no card selected, the option to pick a card at payment time is turned off and
        ' cannot be set, unless ticking it is what cleared the card.
        If cmbCreditCards.SelectedIndex < 0 AndAlso Not chkSelect.Checked Then
            Me.chkSelect.Checked = False
            Me.chkSelect.Enabled = False
        Else
            Me.chkSelect.Enabled = True
        End If
    End Sub

    Private Sub cmbHowPaid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHowPaid.SelectedIndexChanged
        Dim oCB As New C_ComboboxMethods
        Dim eHowPaid As M_Enums.HowPaid

        ' The selected item's Tag, read as an integer, is the HowPaid value. Card controls are
        ' enabled only for the two credit card methods.
        eHowPaid = CType(oCB.ComboboxItemTagAsInteger(Me.cmbHowPaid), M_Enums.HowPaid)
        Select Case eHowPaid
            Case M_Enums.HowPaid.CreditCard, M_Enums.HowPaid.AutomaticCreditCard
                Me.cmbCreditCards.Enabled = True
                Me.chkSelect.Enabled = True
            Case Else
                Me.cmbCreditCards.Enabled = False
                Me.chkSelect.Checked = False
                Me.chkSelect.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Also fires while Load fills the controls, which is why Shown clears the flag.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged, chkShowAlways.CheckedChanged, cmbCategories.SelectedIndexChanged, cmbHowPaid.SelectedIndexChanged,
                                                                         cmbCreditCards.SelectedIndexChanged, txtName.TextChanged
        mbDataChanged = True
    End Sub

    Private Sub lvwPayments_DoubleClick(sender As Object, e As EventArgs) Handles lvwPayments.DoubleClick
        ' picEdit is enabled only for an unpaid payment, so paid rows ignore the double-click.
        If Me.picEdit.Enabled Then Call EditItem()
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwPayments.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picClearCreditCard_Click(sender As Object, e As EventArgs) Handles picClearCreditCard.Click
        If cmbCreditCards.SelectedIndex > -1 Then
            cmbCreditCards.SelectedIndex = -1
            mbDataChanged = True
        End If
        cmbCreditCards.Focus()
    End Sub

    Private Sub picDupe_Click(sender As Object, e As EventArgs) Handles picDupe.Click
        Call DupeIt()
    End Sub

    Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click
        Call EditItem()
    End Sub

    Private Sub picEditCategory_Click(sender As Object, e As EventArgs) Handles picEditCategory.Click
        Dim ofrm As New F_Outgo_Categories
        ofrm.ShowDialog()
        ' The category list is refilled only when the categories dialog reports changes.
        If ofrm.ChangesMade Then Dim loCategories As New C_Populate_Categories(cmbCategories, False)
        cmbCategories.Focus()
    End Sub

    Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
        Call AddNew()
    End Sub

    Private Sub picTrash_Click(sender As Object, e As EventArgs) Handles picTrash.Click
        Call DeleteIt()
    End Sub

    Private Sub txtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus
        Me.txtName.SelectAll()
    End Sub

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbDataChanged
        End Get
    End Property

    Public WriteOnly Property BillKey() As String
        Set(Value As String)
            mtBillKey = Value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(Value As M_Enums.EventMode)
            meMode = Value
        End Set
    End Property

    Private Sub AddNew()
        Dim tDescription As String = String.Empty

        ' The selected row's description is offered as the default for the new payment.
        If Me.lvwPayments.SelectedItems.Count > 0 Then tDescription = Me.lvwPayments.SelectedItems(0).SubItems(chdrDescription.Index).Text

        Call NewItem(tDescription)
    End Sub

    Private Sub ClearCreditCard()
        If cmbCreditCards.SelectedIndex > -1 Then cmbCreditCards.SelectedIndex = -1
        cmbCreditCards.Focus()
    End Sub

    Private Sub ConfigureButtons()
        ' The chdrHidden column holds HasDatePaid as "True" or "False". Paid payments cannot be
        ' edited or deleted, but any selected row can be duplicated.
        If Me.lvwPayments.SelectedIndices.Count > 0 Then
            Me.picEdit.Enabled = Not Convert.ToBoolean(Me.lvwPayments.SelectedItems(0).SubItems(chdrHidden.Index).Text)
            Me.picTrash.Enabled = Me.picEdit.Enabled
            Me.picDupe.Enabled = True
        Else
            Me.picEdit.Enabled = False
            Me.picTrash.Enabled = False
            Me.picDupe.Enabled = False
        End If
    End Sub

    Private Sub DeleteIt()
        ' Declining the prompt leaves the payment untouched.
        If Not New C_FormMethods().UserIsSerious(Me, "The selected unscheduled payment will be permanently deleted", "Serious?", True, True) Then
            Me.lvwPayments.Focus()
            Exit Sub
        End If

        Dim oBills As New C_Bills(M_Members.gtApp_Bills_Path)

        ' The row Tag is the payment's index within the bill. The removal is written to the file
        ' at once, separately from the form's own save.
        oBills.ItemByKey(mtBillKey).RemoveAtUnscheduledPayment(Convert.ToInt32(Me.lvwPayments.SelectedItems(0).Tag))
        oBills.Save()

        ' Rebuilding the list renumbers the tags to match the shifted indexes.
        DisplayBill()
        ConfigureButtons()
        mbDataChanged = True
        Me.lvwPayments.Focus()
    End Sub

    Private Sub DisplayBill()
        Dim lvwItem As ListViewItem
        Dim sMethod As New C_StringMethods
        Dim oCB As New C_ComboboxMethods
        ' Reads a fresh copy of the bill from the bills file each time.
        Dim oBill As C_Bill = New C_Bills(M_Members.gtApp_Bills_Path).ItemByKey(mtBillKey)

        Me.txtName.Text = oBill.Name
        oCB.SelectComboboxItemByTag(Me.cmbCategories, oBill.OutgoCategoryKey)
        mtContactKey = oBill.Contact
        Me.chkActive.Checked = oBill.Active
        Me.chkShowAlways.Checked = oBill.ShowWhenNoPaymentsScheduled
        Me.cmbHowPaid.SelectedIndex = oBill.HowPaidIndex
        ' A stored card is shown only when the bill is paid by credit card or automatic credit
        ' card.
        If oBill.HowIsPaid = M_Enums.HowPaid.CreditCard OrElse oBill.HowIsPaid = M_Enums.HowPaid.AutomaticCreditCard Then oCB.SelectComboboxItemByTag(Me.cmbCreditCards, oBill.CreditCardKey)

        Me.lvwPayments.BeginUpdate()
        Me.lvwPayments.Items.Clear()

        ' Each row holds the paid flag, due date, description and formatted amount. Its Tag is the
        ' payment's index in the bill.
        For Each oUnscheduledPayment As C_Unscheduled_Payment In oBill.UnscheduledPayments
            lvwItem = New ListViewItem
            With lvwItem
                ' A new ListViewItem already has one subitem, its own text, which serves as the
                ' hidden paid-flag column.
                .SubItems(chdrHidden.Index).Text = oUnscheduledPayment.HasDatePaid.ToString
                .SubItems.Add(oUnscheduledPayment.DueDate.ToShortDateString)
                .SubItems.Add(oUnscheduledPayment.Description)
                .SubItems.Add(sMethod.MoneyFormat(oUnscheduledPayment.Amount, False, 2, False))
                .Tag = oBill.IndexOfUnscheduledPayment(oUnscheduledPayment).ToString
            End With
            Me.lvwPayments.Items.Add(lvwItem)
        Next

        Me.lvwPayments.EndUpdate()
    End Sub

    Private Sub DupeIt()
        ' Remembered so the original row can be reselected after the duplicate is added.
        Dim tIndex As String = Me.lvwPayments.SelectedItems(0).Tag.ToString

        ' The new payment is prefilled from the selected row's description, date and amount text.
        NewItem(Me.lvwPayments.SelectedItems(0).SubItems(chdrDescription.Index).Text,
                Me.lvwPayments.SelectedItems(0).SubItems(chdrDate.Index).Text,
                Me.lvwPayments.SelectedItems(0).SubItems(chdrAmount.Index).Text)

        Call New C_ListviewMethods().SelectItemByTag(Me.lvwPayments, tIndex, True)
    End Sub

    Private Sub EditItem()
        Dim tIndex As String
        Dim ofrm As New F_Unscheduled_Payment With {.Mode = M_Enums.EventMode.EditEvent,
                                                    .Key = mtBillKey,
                                                    .ItemType = M_Enums.ProjectionItemType.Bill}

        ' The Tag index tells the payment dialog which payment of the bill to edit.
        tIndex = Me.lvwPayments.SelectedItems(0).Tag.ToString

        ofrm.Index = Convert.ToInt32(tIndex)
        If ofrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mbDataChanged = True
            DisplayBill()
            Call New C_ListviewMethods().SelectItemByTag(Me.lvwPayments, tIndex, True)
        End If

        ConfigureButtons()
        Me.lvwPayments.Focus()
    End Sub

    Private Sub NewItem(Description As String, Optional EventDate As String = "", Optional Amount As String = "")
        ' Payments need a stored bill key. For a new bill, SavedOK stores it first and switches
        ' meMode to edit, so later calls skip this save. If validation fails, nothing opens.
        If meMode <> M_Enums.EventMode.NewEvent OrElse SavedOK() Then
            moIndexes = New List(Of String)
            For Each lvI As ListViewItem In Me.lvwPayments.Items
                moIndexes.Add(lvI.Tag.ToString)
            Next

            Dim ofrm As New F_Unscheduled_Payment
            ofrm.Mode = M_Enums.EventMode.NewEvent
            ofrm.Key = mtBillKey
            ofrm.ItemType = M_Enums.ProjectionItemType.Bill
            ofrm.txtDescription.Text = Description
            ' The date comes back from the list's short-date text and is parsed in the current
            ' culture.
            If EventDate.Length > 0 Then ofrm.dtpDate.Value = Convert.ToDateTime(EventDate)
            If Amount.Length > 0 Then ofrm.txtAmount.Text = Amount

            If ofrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                mbDataChanged = True
                DisplayBill()
                For Each lvI As ListViewItem In Me.lvwPayments.Items
                    ' The first row whose tag was not in the snapshot is the new one. For example,
                    ' tags "0","1" before and "0","1","2" after selects the row tagged "2".
                    If Not moIndexes.Contains(lvI.Tag.ToString) Then
                        lvI.Selected = True
                        Exit For
                    End If
                Next
            End If

            ConfigureButtons()
            Me.lvwPayments.Focus()
        End If
    End Sub

    Private Function SavedOK() As Boolean
        ' Any validation failure returns False, leaves the file untouched and moves focus to the
        ' failing control.
        SavedOK = False

        ' Checks run in order: name, then category, then a card for automatic card payment.
        If txtName.Text.Trim.Length <= 0 Then
            Dim oError As New C_DisplayError("Enter a Name before adding an unscheduled payment", "Error", False)
            txtName.Focus()
            Exit Function
        End If

        If cmbCategories.SelectedIndex < 0 Then
            Dim oError As New C_DisplayError("An outgo category is required", "Error", False)
            cmbCategories.Focus()
            Exit Function
        End If

        ' Here the HowPaid value is taken from the selected index.
        Dim eHowPaid As M_Enums.HowPaid = CType(cmbHowPaid.SelectedIndex, M_Enums.HowPaid)
        If eHowPaid = M_Enums.HowPaid.AutomaticCreditCard AndAlso cmbCreditCards.SelectedIndex < 0 Then
            Dim oError As New C_DisplayError("A credit card must be selected", "Error", False)
            cmbCreditCards.Focus()
            Exit Function
        End If

        Dim oCB As New C_ComboboxMethods
        Dim oBills As New C_Bills(M_Members.gtApp_Bills_Path)
        Dim oBill As C_Bill = Nothing

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                oBill = New C_Bill

            Case M_Enums.EventMode.EditEvent
                oBill = oBills.ItemByKey(mtBillKey)
        End Select

        oBill.Name = Me.txtName.Text
        oBill.OutgoCategoryKey = oCB.ComboboxItemTagAsString(Me.cmbCategories)
        oBill.Contact = mtContactKey
        oBill.HowIsPaid = eHowPaid
        ' A card is optional for plain credit card payment and required, as checked above, for
        ' automatic payment. Any other method clears the card key.
        If eHowPaid = M_Enums.HowPaid.CreditCard Then
            If cmbCreditCards.SelectedIndex > -1 Then
                oBill.CreditCardKey = oCB.ComboboxItemTagAsString(Me.cmbCreditCards)
            Else
                oBill.CreditCardKey = String.Empty
            End If

        ElseIf eHowPaid = M_Enums.HowPaid.AutomaticCreditCard Then
            oBill.CreditCardKey = oCB.ComboboxItemTagAsString(Me.cmbCreditCards)
        Else
            oBill.CreditCardKey = String.Empty
        End If
        ' Every bill saved here gets an unpredictable pattern type, a blank pattern and a new
        ' lifespan.
        oBill.TypeOfPattern = M_Enums.PatternType.Unpredictable
        oBill.Pattern = New C_BlankPattern
        oBill.LifeSpan = New C_Lifespan
        oBill.Active = Me.chkActive.Checked
        oBill.ShowWhenNoPaymentsScheduled = Me.chkShowAlways.Checked

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                ' After the first save the form stays in edit mode with the new key, so later
                ' saves update the same bill.
                meMode = M_Enums.EventMode.EditEvent
                mtBillKey = oBill.Key
                oBills.Add(oBill, True)
            Case M_Enums.EventMode.EditEvent
                ' Replaces the stored bill at its existing position.
                oBills.Item(oBills.IndexOf(mtBillKey)) = oBill
        End Select

        oBills.Save()
        ' Cleared so that closing right after a save does not prompt again.
        mbDataChanged = False

        SavedOK = True
    End Function
End Class
