' Lists a bill's outstanding miscellaneous (unscheduled) payments and lets the user add,
' duplicate, edit or delete them. The caller sets BillKey before the form loads, and Load then
' reads that bill through C_Bills and fills the list view. Each row's Tag holds the payment's
' index within the bill, and edit and delete use it to reach that payment. Adding and editing go
' through F_Unscheduled_Payment dialogs. After a dialog returns OK, the list is reloaded, and
' ChangesMade becomes True so the caller knows to refresh. Button enablement follows the list
' selection through ConfigureButtons.
Option Explicit On
Option Infer Off

Public Class F_Bill_Misc_Payments

    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Set when Escape closes the form, so the KeyPress raised by the same keystroke is swallowed;
    ''' KeyPress then clears it.
    ''' </summary>
    Private mbKeyHandled As Boolean
    Private meMode As EventMode = EventMode.NewEvent
    Private moIndexes As List(Of String)
    ''' <summary>
    ''' Key of the bill to show; DisplayBill looks the bill up by this key, so it must be set before
    ''' Load.
    ''' </summary>
    Private mtBillKey As String = String.Empty

    Private Sub F_Bill_Misc_Payments_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            mbKeyHandled = True
            e.SuppressKeyPress = True
            Me.Close()
        End If

    End Sub

    Private Sub F_Bill_Misc_Payments_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If

    End Sub

    Private Sub F_Bill_Misc_Payment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DisplayBill()
        ConfigureButtons()

    End Sub

    Private Sub lvwPayments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.DoubleClick

        EditItem()

    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.SelectedIndexChanged

        ConfigureButtons()

    End Sub

    Private Sub picDupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDupe.Click

        DupeIt()

    End Sub

    Private Sub picEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEdit.Click

        EditItem()

    End Sub

    Private Sub picNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNew.Click

        AddNew()

    End Sub

    Private Sub picTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTrash.Click

        DeleteIt()

    End Sub

    Public WriteOnly Property BillKey As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

    Public ReadOnly Property ChangesMade() As Boolean

        Get
            Return mbDataChanged
        End Get

    End Property

    Public WriteOnly Property Mode() As EventMode

        Set(ByVal value As EventMode)
            meMode = value
        End Set

    End Property

    Private Sub AddNew()
        Dim tDescription As String = String.Empty

        ' Prefills the new payment's description from the selected row's description column; with
        ' no selection the description starts empty.
        If lvwPayments.SelectedItems.Count > 0 Then tDescription = lvwPayments.SelectedItems(0).SubItems(2).Text

        NewItem(tDescription)

    End Sub

    ''' <summary>
    ''' Dupe, Edit and Trash all act on SelectedItems(0), so they are enabled only while a row is
    ''' selected.
    ''' </summary>
    Private Sub ConfigureButtons()

        If (lvwPayments.SelectedIndices.Count > 0) Then
            picDupe.Enabled = True
            picEdit.Enabled = True
            picTrash.Enabled = True
        Else
            picDupe.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        End If

    End Sub

    Private Sub DeleteIt()
        Dim loMethods As New C_FormMethods
        Dim loBills As C_Bills
        Dim loBill As C_Bill

        ' If the user declines, focus returns to the list and nothing is removed or saved.
        If Not loMethods.UserIsSerious(Me, "The selected miscellaneous payment will be permanently deleted", _
                                                            "Serious?", True, True) Then
            lvwPayments.Focus()
            Exit Sub
        End If

        loBills = New C_Bills(gtApp_Bills_Path)

        loBill = loBills.ItemByKey(mtBillKey)

        ' The Tag is the index in the bill's full UnscheduledPayments list, not the row position,
        ' so paid payments left out of the list do not shift it.
        loBill.RemoveAtUnscheduledPayment(Convert.ToInt32(lvwPayments.SelectedItems(0).Tag))

        loBills.Save()

        DisplayBill()

        ConfigureButtons()

        mbDataChanged = True
        lvwPayments.Focus()

    End Sub

    ''' <summary>
    ''' Reloads the bill from the bills path on every call, so the list shows whatever the dialogs
    ''' or DeleteIt saved.
    ''' </summary>
    Private Sub DisplayBill()
        Dim loBill As C_Bill
        Dim loBills As New C_Bills(gtApp_Bills_Path)

        loBill = loBills.ItemByKey(mtBillKey)
        Me.lblBillsName.Text = loBill.Name

        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()

        Dim loLvi As ListViewItem
        Dim loStringMethods As New C_StringMethods

        For Each loPayment As C_Unscheduled_Payment In loBill.UnscheduledPayments
            ' Payments that have a date paid are skipped, so only outstanding ones are listed.
            If loPayment.HasDatePaid Then Continue For

            loLvi = New ListViewItem
            With loLvi
                ' Column 0 is a blank placeholder; columns 1 to 3 hold due date, description and
                ' amount, which DupeIt and AddNew read by these positions.
                .SubItems(0).Text = " "
                .SubItems.Add(loPayment.DueDate.ToShortDateString())
                .SubItems.Add(loPayment.Description)
                .SubItems.Add(loStringMethods.MoneyFormat(loPayment.Amount, False, 2, False))
                ' Example: if payments 0 and 1 are paid and payment 2 is not, the first row gets
                ' Tag "2".
                .Tag = loBill.IndexOfUnscheduledPayment(loPayment).ToString()
            End With

            ' Add the information to the List View
            lvwPayments.Items.Add(loLvi)

        Next

        lvwPayments.EndUpdate()

    End Sub

    Private Sub DupeIt()
        ' The Tag is saved before NewItem reloads the list, so the duplicated row can be selected
        ' again afterwards.
        Dim tIndex As String = lvwPayments.SelectedItems(0).Tag.ToString()

        NewItem(lvwPayments.SelectedItems(0).SubItems(2).Text, lvwPayments.SelectedItems(0).SubItems(1).Text, _
                      lvwPayments.SelectedItems(0).SubItems(3).Text)

        Dim loLV As New C_ListviewMethods
        loLV.SelectItemByTag(lvwPayments, tIndex, True)

    End Sub

    Private Sub EditItem()
        Dim loEditEvent As New F_Unscheduled_Payment With {.Mode = EventMode.EditEvent, .Key = mtBillKey, _
                                                           .ItemType = ProjectionItemType.Bill, .MiscPayment = True}
        Dim tIndex As String = lvwPayments.SelectedItems(0).Tag.ToString()

        ' The dialog edits the payment at this index within the bill named by mtBillKey.
        loEditEvent.Index = Convert.ToInt32(tIndex)

        If loEditEvent.ShowDialog() = DialogResult.OK Then

            mbDataChanged = True
            DisplayBill()

            Dim loLV As New C_ListviewMethods
            ' An edit leaves the index unchanged, so the reloaded row is found again by the same
            ' Tag.
            loLV.SelectItemByTag(lvwPayments, tIndex, True)
        End If

        loEditEvent.Dispose()

        ConfigureButtons()
        lvwPayments.Focus()

    End Sub

    ''' <summary>
    ''' EventDate and Amount are applied only when non-empty; EventDate is the short-date text from
    ''' the list and must parse with Convert.ToDateTime.
    ''' </summary>
    Private Sub NewItem(ByVal Description As String, Optional EventDate As String = "", Optional Amount As String = "")

        ' Snapshot of the Tags listed before the dialog opens, used afterwards to spot the added
        ' payment.
        moIndexes = New List(Of String)

        For Each loItem As ListViewItem In lvwPayments.Items
            moIndexes.Add(loItem.Tag.ToString())
        Next

        Dim loNewEvent As New F_Unscheduled_Payment

        loNewEvent.Mode = EventMode.NewEvent
        loNewEvent.Key = Me.mtBillKey
        loNewEvent.ItemType = ProjectionItemType.Bill
        loNewEvent.MiscPayment = True

        loNewEvent.txtDescription.Text = Description
        If EventDate.Length > 0 Then loNewEvent.dtpDate.Value = Convert.ToDateTime(EventDate)
        If Amount.Length > 0 Then loNewEvent.txtAmount.Text = Amount

        If loNewEvent.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mbDataChanged = True
            DisplayBill()

            For Each loItem As ListViewItem In lvwPayments.Items

                ' The first row whose Tag was not in the snapshot is taken as the new payment;
                ' e.g. Tags "0","2" before and "0","2","3" after selects the row tagged "3".
                If Not moIndexes.Contains(loItem.Tag.ToString()) Then
                    loItem.Selected = True
                    Exit For
                End If

            Next

        End If

        loNewEvent.Dispose()

        ConfigureButtons()
        lvwPayments.Focus()

    End Sub

End Class
