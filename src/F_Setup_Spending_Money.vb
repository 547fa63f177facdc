''' <summary>
''' A settings dialog for the single spending-money record kept at gtApp_Spending_Money_Path. Load
''' reads record item 0 into the combos, spinner, checkbox and a listview of amount changes, and
''' Shown snapshots those control values as a baseline. Adding, editing or deleting an amount change
''' rewrites the stored record at once and then rebuilds only the listview. OK saves the record only
''' if one of the four snapshotted settings differs. It then, as a separate step, writes a changed
''' display name to the INI values and refreshes the main window; ChangesMade tells the caller
''' whether anything was altered.
''' </summary>
Public Class F_Setup_Spending_Money
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Control_Changed and by add, edit and delete; Shown resets it, because loading the
    ''' controls raises their change events.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    Private mbShownSetting As Boolean

    ''' <summary>
    ''' Baseline values captured in Shown and compared against the live controls in btnOK_Click.
    ''' </summary>
    Private mcWeeks As Decimal = 0D
    Private miFirstWeekdayIndex As Integer = 0
    Private miSetAsideIndex As Integer = 0

    ''' <summary>
    ''' Set through CallingForm; the cast throws unless the caller is an F_MDIMain.
    ''' </summary>
    Private moCF As F_MDIMain

#Region "Form Events"

    Private Sub F_Spending_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Spending_Money_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Populate the combos
        Dim lo_Pop_Funded As New C_Populate_Funded_On(Me.cmbSetAsideOn)
        Me.ResizeColumns()

        ' Populate the listview with the changes
        Me.PopulateListview()

        Me.Text = gtSpendingMoneyName
        Me.lblPayWeekday.Text = "I will get my " & gtSpendingMoneyName.ToLower & " usually on"
        Me.lblSetAsideOn.Text = "I want my future " & gtSpendingMoneyName.ToLower & " set aside on the"

        ' The box is left blank for the default name. On OK a blank box differs from the default,
        ' so the INI gets an empty name, and gtSpendingMoneyName falls back to strSPENDING_MONEY
        ' through the Length check.
        If gtSpendingMoneyName = strSPENDING_MONEY Then
            Me.txtSpendingMoneyName.Text = String.Empty
        Else
            Me.txtSpendingMoneyName.Text = gtSpendingMoneyName
        End If


    End Sub

    Private Sub F_Edit_Spending_Money_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        ' Taken here rather than in Load so that the values read from the file form the baseline;
        ' the reset below discards change events raised while they were loaded.
        Me.miFirstWeekdayIndex = Me.cmbPayWeekday.SelectedIndex
        Me.miSetAsideIndex = Me.cmbSetAsideOn.SelectedIndex
        Me.mcWeeks = Me.nudWeeks.Value
        Me.mbShownSetting = Me.chkShown.Checked

        Me.mbChangesMade = False
        Me.ConfigureButtons()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' Weeks and date and show or not only!
        If Me.miFirstWeekdayIndex <> Me.cmbPayWeekday.SelectedIndex OrElse _
        Me.miSetAsideIndex <> Me.cmbSetAsideOn.SelectedIndex OrElse _
        Me.nudWeeks.Value <> Me.mcWeeks OrElse _
        Me.mbShownSetting <> Me.chkShown.Checked Then

            ' The file is re-read here, and a new record is used when it holds none. Only the four
            ' settings are overwritten, so the record's amount changes carry over; Clear then Add
            ' leaves exactly one record before Save.
            Dim lo_SM As New C_Spending_Moneys(gtApp_Spending_Money_Path)
            Dim lo_SpendingMoney As C_Spending_Money = lo_SM.Item(0)
            If IsNothing(lo_SpendingMoney) Then lo_SpendingMoney = New C_Spending_Money

            ' Combo indexes are cast straight to the enums, so combo item order must match
            ' FundedOn's numeric order and DayOfWeek's Sunday=0 order; PopulateListview does the
            ' reverse mapping.
            lo_SpendingMoney.FundedOn = CType(Me.cmbSetAsideOn.SelectedIndex, FundedOn)
            lo_SpendingMoney.PayWeekday = CType(Me.cmbPayWeekday.SelectedIndex, DayOfWeek)
            lo_SpendingMoney.Weeks = Me.nudWeeks.Value
            lo_SpendingMoney.Shown = Me.chkShown.Checked

            lo_SM.Clear()
            lo_SM.Add(lo_SpendingMoney)

            lo_SM.Save()

        End If

        ' Other changes
        Me.txtSpendingMoneyName.Text = Me.txtSpendingMoneyName.Text.Trim

        ' The comparison uses the trimmed text, so names that differ only by surrounding spaces
        ' count as unchanged.
        If Me.txtSpendingMoneyName.Text <> gtSpendingMoneyName Then
            With LocalINIValues
                .SpendingMoneyName = Me.txtSpendingMoneyName.Text.Trim
                .WriteINI()
            End With

            If LocalINIValues.SpendingMoneyName.Length > 0 Then
                gtSpendingMoneyName = LocalINIValues.SpendingMoneyName
            Else
                gtSpendingMoneyName = strSPENDING_MONEY
            End If
            ' Lets the main window show the new name.
            moF_MDIMain.SetSpendingMoneyName()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' The name box is not among these controls, so a name-only edit leaves ChangesMade False.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles chkShown.CheckedChanged, _
                        cmbSetAsideOn.SelectedIndexChanged, nudWeeks.ValueChanged, cmbPayWeekday.SelectedIndexChanged
        Me.mbChangesMade = True
    End Sub


#End Region

#Region "Listview Events"

    Private Sub lvwChanges_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChanges.DoubleClick
        Me.EditItem()
    End Sub

    Private Sub lvwChanges_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChanges.SelectedIndexChanged
        Me.ConfigureButtons()
    End Sub

#Region "Adjust Listview columns when the form or listview change size"


    Private Sub lvwChanges_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChanges.SizeChanged

        Me.ResizeColumns()

    End Sub

#End Region
#End Region

#Region "Picture button events"

    Private Sub picEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEdit.Click

        Me.EditItem()

    End Sub

    Private Sub picNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNew.Click

        Me.AddNew()

    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrash.Click

        Me.DeleteIt()

    End Sub

#End Region

#Region "Properties"


    WriteOnly Property CallingForm() As Form
        Set(ByVal value As Form)
            moCF = CType(value, F_MDIMain)
        End Set
    End Property

    ''' <summary>
    ''' Read by the caller after the dialog closes to decide whether to react.
    ''' </summary>
    ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

#End Region

    ''' <summary>
    ''' After an OK result, the list is reloaded from the stored file with WholeForm False, so the
    ''' user's unsaved combo, spinner and checkbox edits stay in place.
    ''' </summary>
    Private Sub AddNew()

        ' Add a New Amount Change   
        Dim lo_Form As New F_Amount_Change
        lo_Form.ItemType = ProjectionItemType.SpendingMoney
        lo_Form.Mode = EventMode.NewEvent
        If lo_Form.ShowDialog = Windows.Forms.DialogResult.OK Then
            mbChangesMade = True
            ' Populate the listview with the changes
            Me.PopulateListview(False)
        End If
        Me.ConfigureButtons()
        Me.lvwChanges.Focus()

    End Sub

    ''' <summary>
    ''' Edit needs a selection, and Trash also needs more than one item, so the last change can't be
    ''' deleted. For example, with one item selected Edit is on and Trash is off.
    ''' </summary>
    Private Sub ConfigureButtons()
        If Me.lvwChanges.SelectedIndices.Count > 0 Then
            If Me.lvwChanges.Items.Count > 1 Then
                Me.picEdit.Enabled = True
                Me.picTrash.Enabled = True
            Else
                Me.picEdit.Enabled = True
                Me.picTrash.Enabled = False
            End If
        Else
            Me.picEdit.Enabled = False
            Me.picTrash.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Relies on picTrash being disabled when nothing is selected, since SelectedItems(0) is read
    ''' without a check. The change is found by the key stored in the item's Tag, removed, and the
    ''' one-record collection is saved again.
    ''' </summary>
    Private Sub DeleteIt()
        ' Delete
        Dim lo_FM As New C_FormMethods
        If Not lo_FM.UserIsSerious(Me, "The selected allowance will be deleted", "Serious?", True, False) Then
            Me.lvwChanges.Focus()
            Exit Sub
        End If

        Dim lo_SM As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        Dim lo_SpendingMoney As C_Spending_Money = lo_SM.Item(0)

        lo_SpendingMoney.RemoveAtAmountChange(lo_SpendingMoney.AmountChangeIndexOf(CType(Me.lvwChanges.SelectedItems(0).Tag, String)))

        lo_SM.Clear()
        lo_SM.Add(lo_SpendingMoney)
        lo_SpendingMoney = Nothing
        lo_SM.Save()


        Me.mbChangesMade = True
        ' Populate the listview with the changes
        Me.PopulateListview(False)
        Me.ConfigureButtons()

        Me.lvwChanges.Focus()

    End Sub

    Private Sub EditItem()
        Dim lo_Form As New F_Amount_Change
        lo_Form.ItemType = ProjectionItemType.SpendingMoney
        lo_Form.Mode = EventMode.EditEvent
        ' The Tag holds the change key set in PopulateListview, which lets the dialog locate the
        ' change to edit.
        lo_form.amountchangekey= cstr(me.lvwchanges.selecteditems(0).tag)

        If lo_Form.ShowDialog = DialogResult.OK Then
            mbChangesMade = True
            ' Populate the listview with the changes
            Me.PopulateListview(False)
        End If
        Me.ConfigureButtons()
        Me.lvwChanges.Focus()

    End Sub

    ''' <summary>
    ''' WholeForm is True only on the call from Load. Other callers pass False so that only the
    ''' listview is rebuilt from the file, and BeginUpdate/EndUpdate keep the clear-and-refill from
    ''' redrawing per item.
    ''' </summary>
    Private Sub PopulateListview(Optional ByVal WholeForm As Boolean = True)

        Me.lvwChanges.BeginUpdate()

        Me.lvwChanges.Items.Clear()


        Dim lo_SM As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        Dim lo_SpendingMoney As C_Spending_Money = lo_SM.Item(0)
        If Not IsNothing(lo_SpendingMoney) Then

            If WholeForm Then
                ' Mirrors the enum-to-index casts in btnOK_Click, with the same ordering
                ' requirement.
                Me.cmbSetAsideOn.SelectedIndex = Convert.ToInt32(lo_SpendingMoney.FundedOn)
                Me.cmbPayWeekday.SelectedIndex = Convert.ToInt32(lo_SpendingMoney.PayWeekday)

                Me.nudWeeks.Value = lo_SpendingMoney.Weeks
                Me.chkShown.Checked = lo_SpendingMoney.Shown
            End If

            Dim lo_StringMethods As New C_StringMethods
            Dim lo_Change As C_Spending_Moneys_Change
            For Each lo_Change In lo_SpendingMoney.AmountChangeItems
                Dim lo_TempListViewItem As New ListViewItem
                With lo_TempListViewItem
                    .SubItems(0).Text = lo_Change.Description
                    .SubItems.Add(lo_Change.StartDate.ToShortDateString)
                    .SubItems.Add(lo_StringMethods.MoneyFormat(lo_Change.NewAmount, True, 2, False))
                    ' The key kept here is what EditItem and DeleteIt use to find the change.
                    .Tag = lo_Change.Key
                End With

                Me.lvwChanges.Items.Add(lo_TempListViewItem)
                lo_TempListViewItem = Nothing
            Next lo_Change
        Else
            ' Create default
            Me.cmbSetAsideOn.SelectedIndex = FundedOn.First
            Me.cmbPayWeekday.SelectedIndex = 0
        End If

        Me.lvwChanges.EndUpdate()

    End Sub

    ''' <summary>
    ''' Runs on load and whenever the listview resizes, adjusting the description column through
    ''' C_ListviewMethods.
    ''' </summary>
    Private Sub ResizeColumns()
        Dim lo_LVM As New C_ListviewMethods
        lo_LVM.ResizeColumn(Me.lvwChanges, Me.chdrDescription.Index)
    End Sub

End Class
