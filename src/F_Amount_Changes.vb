' Windows Forms dialog that lists the amount changes of one income, bill or fixed saving, and lets
' the user add, edit and delete them. The caller picks the item through the write-only ItemType,
' ItemKey and TypeOfIncome properties before the form loads. Load sets the caption, sizes the
' first column, fills the list and sets the buttons. Add and edit open F_Amount_Change as a modal
' dialog. Delete edits the stored collection directly and saves it. Every refresh rereads the item
' from its file, and ChangesMade reports whether any dialog returned OK or any delete went
' through.
Option Explicit On

Public Class F_Amount_Changes

#Region " Private variables "

  ''' <summary>
  ''' Set to True only after an OK dialog result or a finished delete, and never set back to False,
  ''' so it covers the whole session of the form.
  ''' </summary>
  Private mbChangesMade As Boolean = False
  ''' <summary>
  ''' Defaults to Income when the caller leaves ItemType unset, and it picks which collection file
  ''' every lookup uses.
  ''' </summary>
  Private meItemType As M_Enums.ProjectionItemType = ProjectionItemType.Income
  ''' <summary>
  ''' Never read here except to pass it on to F_Amount_Change.
  ''' </summary>
  Private meTypeOfIncome As M_Enums.IncomeType = IncomeType.Paycheck
  ''' <summary>
  ''' Empty until the caller sets ItemKey, which must happen before Load because each Display method
  ''' looks the item up by this key.
  ''' </summary>
  Private mtItemKey As String = String.Empty

#End Region

#Region " Events "

  Private Sub F_AmountChanges_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    'Close the form when a user presses Esc
    If (e.KeyCode = Keys.Escape) Then
      ' Suppressing the key press keeps Esc from also reaching the focused control before the form
      ' closes.
      e.SuppressKeyPress = True
      Me.Close()
    End If

  End Sub

  Private Sub F_AmountChanges_Load(sender As Object, e As EventArgs) Handles Me.Load

    Dim tsTitle As String = String.Empty

    ' Any other item type leaves tsTitle empty, so the caption stays unchanged.
    Select Case Me.meItemType
      Case ProjectionItemType.Income : tsTitle = "Income"
      Case ProjectionItemType.Bill : tsTitle = "Bill"
      Case ProjectionItemType.Savings : tsTitle = "Fixed Saving"
    End Select

    ' The designer caption is appended after the type name, so any space between them has to come
    ' from that caption.
    Me.Text = tsTitle & Me.Text

    ResizeColumns()
    ' Filling the list selects its last row, which raises SelectedIndexChanged. The explicit
    ' ConfigureButtons call that follows still handles an empty list, where no selection event
    ' fires.
    PopulateListview()
    ConfigureButtons()

  End Sub

  Private Sub lvwChanges_DoubleClick(sender As Object, e As EventArgs) Handles lvwChanges.DoubleClick
    EditItem()
  End Sub

  Private Sub lvwChanges_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwChanges.SelectedIndexChanged

    ConfigureButtons()

  End Sub

  Private Sub lvwChanges_SizeChanged(sender As Object, e As EventArgs) Handles lvwChanges.SizeChanged

    ResizeColumns()

  End Sub

  Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click
    EditItem()
  End Sub

  Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
    AddNew()
  End Sub

  Private Sub picTrash_Click(sender As Object, e As EventArgs) Handles picTrash.Click
    DeleteItem()
  End Sub

#End Region

#Region " Properties "

  Public ReadOnly Property ChangesMade As Boolean
    Get
      Return Me.mbChangesMade
    End Get
  End Property

  Public WriteOnly Property ItemKey As String
    Set(value As String)
      Me.mtItemKey = value
    End Set
  End Property

  Public WriteOnly Property ItemType As ProjectionItemType
    Set(value As ProjectionItemType)
      Me.meItemType = value
    End Set
  End Property

  Public WriteOnly Property TypeOfIncome As IncomeType
    Set(value As IncomeType)
      Me.meTypeOfIncome = value
    End Set
  End Property

#End Region

#Region " Private methods "

  Private Sub AddNew()

    ' No AmountChangeKey is passed, because NewEvent mode creates a fresh change for the item
    ' named by ItemKey.
    Dim lfrmAmountChange As New F_Amount_Change With {.ItemType = Me.meItemType, .TypeOfIncome = Me.meTypeOfIncome, .Mode = EventMode.NewEvent, .ItemKey = Me.mtItemKey}
    If lfrmAmountChange.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      Me.mbChangesMade = True
      PopulateListview()
    End If

    ' These run whether the dialog was accepted or cancelled, so a cancel keeps the current
    ' selection and button states.
    ConfigureButtons()
    lvwChanges.Focus()

  End Sub

  Private Sub ConfigureButtons()

    ' Edit and Trash both read SelectedItems(0), so they are enabled only while a row is selected.
    If Me.lvwChanges.SelectedIndices.Count > 0 Then

      Me.picEdit.Enabled = True
      Me.picTrash.Enabled = True

    Else

      Me.picEdit.Enabled = False
      Me.picTrash.Enabled = False

    End If

  End Sub

  Private Sub DeleteItem()

    Dim lintIndexOf As Integer

    ' Declining returns focus to the list and leaves the stored data untouched.
    If Not New C_FormMethods().UserIsSerious(Me, "The selected amount change will be permanently deleted", "Serious?", True, True) Then
      Me.lvwChanges.Focus()
      Exit Sub
    End If

    Select Case Me.meItemType

      Case ProjectionItemType.Income
        ' Each branch follows the same steps. It reloads the whole collection from its file, finds
        ' the item's position by key, and removes the change whose key sits in the selected row's
        ' Tag. It then stores the item back at that position and saves the collection.
        Dim lclsIncomes As New C_Incomes(gtApp_Incomes_Path)
        lintIndexOf = lclsIncomes.IndexOf(Me.mtItemKey)
        Dim lclsIncome As C_Income = lclsIncomes.Item(lintIndexOf)
        lclsIncome.RemoveAtAmountChange(lclsIncome.AmountChangeIndexOf(CStr(Me.lvwChanges.SelectedItems(0).Tag)))
        lclsIncomes.Item(lintIndexOf) = lclsIncome
        lclsIncomes.Save()

      Case ProjectionItemType.Bill
        Dim lclsBills As New C_Bills(gtApp_Bills_Path)
        lintIndexOf = lclsBills.IndexOf(Me.mtItemKey)
        Dim lclsBill As C_Bill = lclsBills.Item(lintIndexOf)
        lclsBill.RemoveAtAmountChange(lclsBill.AmountChangeIndexOf(CStr(Me.lvwChanges.SelectedItems(0).Tag)))
        lclsBills.Item(lintIndexOf) = lclsBill
        lclsBills.Save()

      Case ProjectionItemType.Savings
        Dim lclsSavings As New C_Savings(gtApp_Savings_Path)
        lintIndexOf = lclsSavings.IndexOf(Me.mtItemKey)
        Dim lclsSaving As C_Saving = lclsSavings.Item(lintIndexOf)
        lclsSaving.RemoveAtAmountChange(lclsSaving.AmountChangeIndexOf(CStr(Me.lvwChanges.SelectedItems(0).Tag)))
        lclsSavings.Item(lintIndexOf) = lclsSaving
        lclsSavings.Save()

    End Select

    ' The reload then selects the last remaining row, not the row next to the one deleted.
    Me.mbChangesMade = True
    PopulateListview()
    ConfigureButtons()
    Me.lvwChanges.Focus()

  End Sub

  Private Sub DisplayBill()

    'Put bill's amount changes into listview

    Dim llvItem As ListViewItem
    Dim lclsStringMethods As C_StringMethods
    Dim lclsBill As C_Bill
    Dim lclsLifespan As C_Lifespan

    'Clear the listview
    Me.lvwChanges.BeginUpdate()
    Me.lvwChanges.Items.Clear()

    ' The bill is read fresh from its file on every refresh, so the list shows what
    ' F_Amount_Change or DeleteItem last saved.
    lclsBill = New C_Bills(gtApp_Bills_Path).ItemByKey(Me.mtItemKey)

    Me.lblChanges.Text = lclsBill.Name

    lclsStringMethods = New C_StringMethods()

    ' Each change becomes one row with four columns: description, start date, how the change ends,
    ' and amount.
    For Each lclsAmountChange As C_Amount_Change In lclsBill.AmountChangeItems

      llvItem = New ListViewItem()

      'Description
      llvItem.SubItems(0).Text = lclsAmountChange.Description()

      lclsLifespan = lclsAmountChange.LifeSpan()

      'Start date
      llvItem.SubItems.Add(lclsLifespan.StartDate.ToShortDateString)

      'Lifespan
      Select Case lclsLifespan.LifespanEnd
        Case M_Enums.LifespanEnding.NoEndDate
          llvItem.SubItems.Add("No end date")
        Case M_Enums.LifespanEnding.OccursNTimes
          ' For example, a lifespan that occurs 3 times shows "3 times".
          llvItem.SubItems.Add(lclsLifespan.OccursTimes().ToString & " times")
        Case M_Enums.LifespanEnding.StopDate
          llvItem.SubItems.Add(lclsLifespan.StopDate().ToShortDateString)
      End Select

      'Amount
      llvItem.SubItems.Add(lclsStringMethods.MoneyFormat(lclsAmountChange.Amount, True, 2, False))
      ' The change's key rides in Tag, and EditItem and DeleteItem use it to find the change
      ' again.
      llvItem.Tag = lclsAmountChange.Key

      Me.lvwChanges.Items.Add(llvItem)

      llvItem = Nothing

    Next

    ' Pairs with BeginUpdate so the list repaints once after every row is added.
    Me.lvwChanges.EndUpdate()

  End Sub

  Private Sub DisplayIncome()

    'Put income's amount changes into listview

    Dim llvItem As ListViewItem
    Dim lclsStringMethods As C_StringMethods
    Dim lclsIncome As C_Income
    Dim lclsLifespan As C_Lifespan

    'Clear the listview
    Me.lvwChanges.BeginUpdate()
    Me.lvwChanges.Items.Clear()

    lclsIncome = New C_Incomes(gtApp_Incomes_Path).ItemByKey(Me.mtItemKey)

    Me.lblChanges.Text = lclsIncome.Name

    lclsStringMethods = New C_StringMethods()

    ' Income changes are iterated as C_Income_Amount_Change, while bills and savings use
    ' C_Amount_Change.
    For Each lclsAmountChange As C_Income_Amount_Change In lclsIncome.AmountChangeItems

      llvItem = New ListViewItem()

      'Description
      llvItem.SubItems(0).Text = lclsAmountChange.Description()

      lclsLifespan = lclsAmountChange.LifeSpan()

      'Start date
      llvItem.SubItems.Add(lclsLifespan.StartDate.ToShortDateString)

      'Lifespan
      Select Case lclsLifespan.LifespanEnd
        Case M_Enums.LifespanEnding.NoEndDate
          llvItem.SubItems.Add("No end date")
        Case M_Enums.LifespanEnding.OccursNTimes
          llvItem.SubItems.Add(lclsLifespan.OccursTimes().ToString & " times")
        Case M_Enums.LifespanEnding.StopDate
          llvItem.SubItems.Add(lclsLifespan.StopDate().ToShortDateString)
      End Select

      'Amount
      llvItem.SubItems.Add(lclsStringMethods.MoneyFormat(lclsAmountChange.Amount, True, 2, False))
      llvItem.Tag = lclsAmountChange.Key

      Me.lvwChanges.Items.Add(llvItem)

      llvItem = Nothing

    Next

    Me.lvwChanges.EndUpdate()

  End Sub

  Private Sub DisplaySaving()

    'Put savings amount changes into listview

    Dim llvItem As ListViewItem
    Dim lclsStringMethods As C_StringMethods
    Dim lclsSaving As C_Saving
    Dim lclsLifespan As C_Lifespan

    'Clear the listview
    Me.lvwChanges.BeginUpdate()
    Me.lvwChanges.Items.Clear()

    ' Savings are looked up in their own file, gtApp_Savings_Path, with the same key as the other
    ' item types.
    lclsSaving = New C_Savings(gtApp_Savings_Path).ItemByKey(Me.mtItemKey)

    Me.lblChanges.Text = lclsSaving.Name

    lclsStringMethods = New C_StringMethods()

    For Each lclsAmountChange As C_Amount_Change In lclsSaving.AmountChangeItems

      llvItem = New ListViewItem()

      'Description
      llvItem.SubItems(0).Text = lclsAmountChange.Description()

      lclsLifespan = lclsAmountChange.LifeSpan()

      'Start date
      llvItem.SubItems.Add(lclsLifespan.StartDate.ToShortDateString)

      'Lifespan
      Select Case lclsLifespan.LifespanEnd
        Case M_Enums.LifespanEnding.NoEndDate
          llvItem.SubItems.Add("No end date")
        Case M_Enums.LifespanEnding.OccursNTimes
          llvItem.SubItems.Add(lclsLifespan.OccursTimes().ToString & " times")
        Case M_Enums.LifespanEnding.StopDate
          llvItem.SubItems.Add(lclsLifespan.StopDate().ToShortDateString)
      End Select

      'Amount
      llvItem.SubItems.Add(lclsStringMethods.MoneyFormat(lclsAmountChange.Amount, True, 2, False))
      llvItem.Tag = lclsAmountChange.Key

      Me.lvwChanges.Items.Add(llvItem)

      llvItem = Nothing

    Next

    Me.lvwChanges.EndUpdate()

  End Sub

  Private Sub EditItem()

    ' EditEvent mode gets the selected row's Tag as AmountChangeKey, so the dialog edits that one
    ' change.
    Dim lfrmAmountChange As New F_Amount_Change With {.ItemType = Me.meItemType, .TypeOfIncome = Me.meTypeOfIncome, .Mode = EventMode.EditEvent, .ItemKey = Me.mtItemKey, .AmountChangeKey = CStr(Me.lvwChanges.SelectedItems(0).Tag)}

    If lfrmAmountChange.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      Me.mbChangesMade = True
      PopulateListview()
    End If

    ConfigureButtons()
    Me.lvwChanges.Focus()

  End Sub

  Private Sub PopulateListview()

    Select Case Me.meItemType
      Case M_Enums.ProjectionItemType.Income : DisplayIncome()
      Case M_Enums.ProjectionItemType.Bill : DisplayBill()
      Case M_Enums.ProjectionItemType.Savings : DisplaySaving()
    End Select

    ' Selecting the last row gives Edit and Trash a target after every refresh. An empty list
    ' leaves nothing selected, so both buttons stay disabled.
    If Me.lvwChanges.Items.Count > 0 Then

      Me.lvwChanges.Items(Me.lvwChanges.Items.Count - 1).Selected = True

    End If

  End Sub

  Private Sub ResizeColumns()

    ' Only column 0 is resized, both on Load and whenever the list's size changes.
    Dim lclsListViewMethods As New C_ListviewMethods

    'Resize listview
    lclsListViewMethods.ResizeColumn(Me.lvwChanges, 0)

  End Sub

#End Region

End Class
