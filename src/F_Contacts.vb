''' <summary>
''' Lists contacts in a list view filtered by the combo box, and offers add, edit and delete through
''' picture buttons, Ctrl shortcuts or a double-click. DisplayContacts rebuilds the list from the
''' contacts file each time and stores each contact's key in the item's Tag, which edit and delete
''' read back. ConfigureButtons enables edit and delete only while an item is selected. Add and edit
''' open an F_Contact dialog and reload the list only when it returns OK. Delete detaches the
''' contact from bills before removing it from the contacts store and saving.
''' </summary>
Public Class F_Contacts

#Region "Form events"

#Region "Form keystroke events"
    ''' <summary>
    ''' Ctrl+D and Ctrl+E check the enabled state of their buttons, so with no selection they only
    ''' clear focus and never read SelectedItems(0). Ctrl+N always adds. Any Ctrl+Shift combination
    ''' does nothing, and Escape counts only when Ctrl is not held.
    ''' </summary>
    Private Sub F_Setup_Contacts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Const CN_ENABLE As Boolean = True

        Dim moListviewMethods As New C_ListviewMethods

        If e.Control = CN_ENABLE Then
            If e.Shift <> CN_ENABLE Then
                Select Case e.KeyCode
                    Case Keys.D
                        If picTrash.Enabled = CN_ENABLE Then
                            DeleteItem()
                        Else
                            Call moListviewMethods.ClearFocus(lvwContacts)
                        End If ' (picTrash.Enabled)
                    Case Keys.E
                        If picEdit.Enabled = CN_ENABLE Then
                            EditItem()
                        Else
                            Call moListviewMethods.ClearFocus(lvwContacts)
                        End If ' (picEdit.Enabled)
                    Case Keys.N
                        AddItem()
                End Select ' (e.KeyCode)
            End If ' (e.Shift)
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Suppressing the key press keeps Escape from also reaching the focused
                    ' control after the form closes.
                    e.SuppressKeyPress = True
                    Me.Close()
            End Select ' (e.KeyCode)
        End If ' (e.Control)
    End Sub
#End Region

#Region "Form loading events"
    Private Sub F_Setup_Contacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled before the buttons are configured, so the buttons match the freshly
        ' loaded list.
        DisplayContacts()
        ConfigureButtons()
    End Sub
#End Region

#End Region

#Region "Control events"
    Private Sub cmbContacts_Contacts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContacts_Contacts.SelectedIndexChanged
        DisplayContacts()
    End Sub

    Private Sub lvwContacts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts.DoubleClick
        EditItem()
    End Sub

    Private Sub lvwContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
        EditItem()
    End Sub

    Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click
        AddItem()
    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrash.Click
        DeleteItem()
    End Sub
#End Region

#Region "Properties"
    Public WriteOnly Property ListIndex() As Integer
        Set(ByVal value As Integer)
            ' A changed index raises SelectedIndexChanged, which reloads the list. Index 0 selects
            ' all contacts.
            cmbContacts_Contacts.SelectedIndex = value
        End Set
    End Property
#End Region

#Region "Private functions / subs"
#Region "AddItem"
    Private Sub AddItem()
        Dim ofrmContact As F_Contact
        ofrmContact = New F_Contact
        ofrmContact.Mode = M_Enums.EventMode.NewEvent
        ' A form shown with ShowDialog is not disposed on close, hence the explicit Dispose below.
        If ofrmContact.ShowDialog = Windows.Forms.DialogResult.OK Then
            DisplayContacts()
        End If
        ofrmContact.Dispose()
        ConfigureButtons()
        lvwContacts.Focus()
    End Sub
#End Region

#Region "ConfigureButtons"
    Private Sub ConfigureButtons()

        Dim moListviewMethods As New C_ListviewMethods

        ' No selection disables both edit and delete, which is what guards DeleteItem and EditItem
        ' against an empty SelectedItems.
        If lvwContacts.SelectedIndices.Count <= 0 Then
            picEdit.Enabled = False
            picTrash.Enabled = False
            Call moListviewMethods.ClearFocus(lvwContacts)
        Else
            picEdit.Enabled = True
            picTrash.Enabled = True
        End If ' (lvwContacts.SelectedIndices.Count <= 0)

    End Sub
#End Region

#Region "DeleteItem"
    Private Sub DeleteItem()

        Dim omForm As New C_FormMethods

        ' This assumes one item is selected, since the trash button and Ctrl+D both require the
        ' enabled state set by ConfigureButtons. Declining the prompt leaves everything untouched.
        If omForm.UserIsSerious(Me, _
                CStr("The contact " & lvwContacts.SelectedItems(0).SubItems(0).Text & _
                " will be permanently deleted"), "Serious?", True, True) = False Then
            lvwContacts.Focus()
            Exit Sub
        End If

        omForm.TurnOnHourglass()

        Dim sKey As String = lvwContacts.SelectedItems(0).Tag.ToString

        ' Bills drop their reference to this key before the contact itself is removed.
        Dim moBills As New C_Bills(M_Members.gtApp_Bills_Path)
        moBills.RemoveContact(sKey)

        Dim moContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)
        moContacts.RemoveByKey(sKey)
        ' After saving, the list is reloaded, so the selection is gone and ConfigureButtons
        ' disables edit and delete.
        moContacts.Save()

        DisplayContacts()
        ConfigureButtons()
        lvwContacts.Focus()

        omForm.TurnOnArrow()

    End Sub
#End Region

#Region "DisplayContacts"
    Private Sub DisplayContacts()

        Dim moContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)
        Dim oContacts As New List(Of C_Contact)
        Dim oItem As ListViewItem

        ' Index 0 loads every item. Any other index, including -1 when nothing is chosen, passes
        ' the combo text to ItemsByLetter; choosing "B", for example, lists by that letter.
        Select Case cmbContacts_Contacts.SelectedIndex
            Case 0
                oContacts = moContacts.Items(True)
            Case Else
                oContacts = moContacts.ItemsByLetter(cmbContacts_Contacts.Text)
        End Select ' (cmbContacts_Contacts.SelectedIndex)

        ' Repainting is suspended while the list is cleared and rebuilt.
        lvwContacts.BeginUpdate()
        lvwContacts.Items.Clear()

        For Each oRecord As C_Contact In oContacts
            oItem = New ListViewItem
            With oItem
                ' Name
                .SubItems(0).Text = oRecord.Name

                ' Favorite
                If oRecord.Favorite = True Then
                    ' The favourite column gets "Yes" or a single space, so every row has exactly
                    ' two columns.
                    .SubItems.Add("Yes")
                Else ' (oRecord.Favorite = True)
                    .SubItems.Add(" ")
                End If ' (oRecord.Favorite = True)

                ' Tag
                .Tag = oRecord.Key

            End With ' (oItem)
            lvwContacts.Items.Add(oItem)
        Next oRecord

        lvwContacts.EndUpdate()
    End Sub
#End Region

#Region "EditItem"
    Private Sub EditItem()
        Dim ofrmContact As New F_Contact
        ofrmContact.Mode = M_Enums.EventMode.EditEvent
        ' The dialog receives the selected contact's key, taken from the Tag that DisplayContacts
        ' set.
        ofrmContact.ContactKey = CStr(lvwContacts.SelectedItems(0).Tag)
        If ofrmContact.ShowDialog = Windows.Forms.DialogResult.OK Then
            DisplayContacts()
        End If
        ofrmContact.Dispose()
        ConfigureButtons()
        lvwContacts.Focus()
    End Sub
#End Region

#End Region

End Class
