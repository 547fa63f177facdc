Option Explicit On

Imports System.Collections.Generic

Public Class F_Outgo_Categories

  ' ********************************************************************************************************
  ' *
  ' * The form used to work with outgo categories
  ' *
  ' ********************************************************************************************************


#Region "Private Fields"

  ''' <summary>
  ''' Set by any add, rename, delete, reorder or sort, and never cleared. The caller reads it
  ''' through ChangesMade.
  ''' </summary>
  Private mbChangesMade As Boolean = False

  ''' <summary>
  ''' True only while the on-screen order differs from the saved ListOrder. UpdateListorder clears
  ''' it.
  ''' </summary>
  Private mbListChanged As Boolean = False

  Private miFromIndex As Integer

  Private miToIndex As Integer

  Private mbDragging As Boolean = False

#End Region


#Region "Private Form Events"

  Private Sub F_Payment_Categories_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    ' Catches whenever the form closes and acts accordingly

    Select Case mbChangesMade Or mbListChanged

        ' No changes made
      Case False

        ' Just let the form close

        ' Changes made
      Case Else

        ' mbChangesMade also covers adds, renames and deletes that were already saved to file.
        ' Answering No therefore discards only an unsaved reorder.
        Select Case MessageBox.Show("Save changes?", "Reorder outgo categories", _
                                    MessageBoxButtons.YesNoCancel, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button1)

            ' Apply the changes to the listorder property and save the items in that order
          Case Windows.Forms.DialogResult.Yes
            UpdateListorder()

            ' Abort the form close
          Case Windows.Forms.DialogResult.Cancel
            Dim oLV As New C_ListviewMethods
            oLV.ClearFocus(Me.lvwCategories)
            ' Cancel keeps the form open with the unsaved order still pending.
            e.Cancel = True

        End Select

    End Select

  End Sub

  Private Sub F_Payment_Categories_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Handles keypresses

    Select Case e.KeyCode

      Case Keys.Up
        ' KeyPreview is on, so the form sees arrow keys first. Suppressing the key stops the
        ' listview from also moving its own selection.
        e.SuppressKeyPress = True
        MoveUp()

      Case Keys.Down
        e.SuppressKeyPress = True
        MoveDown()

      Case Keys.Escape
        e.SuppressKeyPress = True
        Me.Close()

    End Select

  End Sub

  Private Sub F_Payment_Categories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Handles the form load event

    ' Configure the listview
    Call PopulateListview()
    ' Set the buttons up
    Call ConfigureButtons()

  End Sub

#End Region

#Region "Control Events"

  Private Sub lvwCategories_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwCategories.ItemDrag
    ' Handles the start of a listitem drag

    Me.miFromIndex = Me.lvwCategories.SelectedIndices(0)
    Me.mbDragging = True

  End Sub

  ''' <summary>
  ''' Leaving the listview ends the drag, so a later MouseUp does not reorder anything.
  ''' </summary>
  Private Sub lvwCategories_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCategories.MouseLeave
    ' Reset the mouse icon and tidy up as needed

    If Me.mbDragging Then
      Me.mbDragging = False
      Dim oForm As New C_FormMethods
      oForm.TurnOnArrow()

      Dim oLV As New C_ListviewMethods
      oLV.ClearFocus(Me.lvwCategories)

    End If

  End Sub

  Private Sub lvwCategories_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCategories.MouseMove
    ' Handles the mouse move while dragging event

    Dim oForm As C_FormMethods
    If Me.mbDragging Then
      oForm = New C_FormMethods
      oForm.TurnOnMove()
    End If

  End Sub

  Private Sub lvwCategories_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCategories.MouseUp
    ' Handles everything when the mouse button is released

    Dim OLVI As ListViewHitTestInfo

    If Me.mbDragging Then
      ' Reset the mouse icon to the arrow
      Dim oForm As New C_FormMethods
      oForm.TurnOnArrow()

      Me.mbDragging = False 'turn off dragging

      ' Find the destination and reorder the items
      OLVI = Me.lvwCategories.HitTest(New Drawing.Point(e.X, e.Y))
      Try
        ' HitTest returns no item over blank space, for example below the last row. Reading Index
        ' then throws, and the drop is ignored with no flags set.
        Me.miToIndex = OLVI.Item.Index
        Dim oLV As New C_ListviewMethods

        ' Move the row within the listview
        Dim bMoved As Boolean = oLV.DragItem(Me.lvwCategories, Me.miFromIndex, Me.miToIndex)
        ' The flags are set only when DragItem reports an actual move. A drop onto the same row
        ' leaves them untouched.
        If bMoved Then
          Me.mbChangesMade = True
          Me.mbListChanged = True
        End If

      Catch ex As Exception
        ' Must have been dropped outside the listview
      End Try

    End If

  End Sub

  Private Sub lvwCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCategories.SelectedIndexChanged
    ' Handles the selected listview row changing

    Call ConfigureButtons()

  End Sub

  Private Sub picClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClear.Click
    ' Deletes unassigned outgo categories

    Dim oForm As New C_FormMethods
    If oForm.UserIsSerious(Me, "All unassigned outgo categories will be deleted", _
                           "Serious?", True, True) Then

      ' Update the list order if changed
      If mbListChanged Then UpdateListorder()

      ' Show the wait cursor
      oForm.TurnOnHourglass()

      ' Read the outgo categorys into an array
      Dim oOCs As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

      ' Process the list deleting all unassigned items
      Dim oLVI As ListViewItem
      ' Rows are only read here. Records are removed from the file collection by key, and the
      ' listview is rebuilt afterwards.
      For I As Integer = Me.lvwCategories.Items.Count - 1 To 0 Step -1
        oLVI = Me.lvwCategories.Items(I)

        ' A single space is what PopulateListview writes for "not assigned", so this test must
        ' match that text exactly. A row with "Yes" in either column is kept.
        If oLVI.SubItems(1).Text = " " AndAlso oLVI.SubItems(2).Text = " " Then
          oOCs.RemoveByKey(oLVI.Tag.ToString)
        End If

      Next

      ' Save the changes
      oOCs.Save()

      Me.mbChangesMade = True
      Me.mbListChanged = True

      ' Reset the form
      Call PopulateListview()
      Call ConfigureButtons()

      ' Turn off the wait cursor
      oForm.TurnOnArrow()

    End If

  End Sub

  Private Sub picDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDown.Click
    ' Handles the down movement

    Call Me.MoveDown()

  End Sub

  Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
    ' Handles the edit of a listitem

    Call EditIt()

  End Sub

  Private Sub picList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picList.Click
    ' Shows a predefined list of outgo categories for selection

    Call ShowPredefinedList()

  End Sub

  Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click
    ' Handles the add new listitem

    Call AddNew()

  End Sub

  Private Sub picSortAsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSortAsc.Click
    ' Sort the listview ascending

    Call SortAscending()

  End Sub

  Private Sub picSortDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSortDesc.Click
    ' Sort the listview descending

    Call SortDescending()

  End Sub

  Private Sub picTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTrash.Click
    ' Handles the delete of a listitem 

    Dim oForm As New C_FormMethods
    ' SelectedItems(0) relies on ConfigureButtons, which disables this button when nothing is
    ' selected.
    If oForm.UserIsSerious(Me, "The " & Me.lvwCategories.SelectedItems(0).SubItems(0).Text & " outgo category will be deleted", _
                           "Serious?", True, True) Then

      ' Update the list order if changed
      If mbListChanged Then UpdateListorder()

      ' Show the wait cursor
      oForm.TurnOnHourglass()

      ' Get the id of the selected item
      Dim sId As String = Me.lvwCategories.SelectedItems(0).Tag.ToString

      ' Read the outgo categories file and remove the item
      Dim oOCs As C_Outgo_Categorys
      oOCs = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
      oOCs.RemoveByKey(sId)
      oOCs.Save()

      Me.mbChangesMade = True
      Me.mbListChanged = True

      ' Reset the form
      Call PopulateListview()
      Call ConfigureButtons()

      ' Turn off the wait cursor
      oForm.TurnOnArrow()

    End If

  End Sub

  Private Sub picUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picUp.Click
    ' Handles the up movement

    Call Me.MoveUp()

  End Sub

#End Region

#Region "Public Properties"

  Public ReadOnly Property ChangesMade() As Boolean
    Get
      Return mbChangesMade
    End Get
  End Property

#End Region

#Region "Private Subroutines and Functions"

  Private Sub AddNew()
    ' Adds an item to the listview and session data

    ' Reorder the listview
    If mbListChanged Then UpdateListorder()

    ' Create the form object
    Dim oForm As New F_TextInputBox()

    ' Configure it
    oForm.FormText = "New Outgo Category"
    oForm.Message = "Enter the name of the new outgo category"
    oForm.ValueRequired = True

    ' Display the form and return the new value if not cancelled
    If oForm.ShowDialog() = DialogResult.OK Then

      ' Read the outgo categories list
      Dim oOCs As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

      ' Check for a duplicated value
      If oOCs.DupName(oForm.NewValue) Then
        ' Alert the user
        Dim oError As New C_DisplayError("That outgo category is a duplicate", "Error", False)

      Else
        ' Add the item to the collection and save the file
        Dim oOC As New C_Outgo_Category

        ' Fill the class with the key data
        oOC.Name = oForm.NewValue

        ' Add the new outgo category to the collection
        oOCs.Add(oOC)

        ' Save the changes to file
        oOCs.Save()

        ' Destroy the objects
        oOCs = Nothing

        ' Repopulate the listview
        PopulateListview()
        Call ConfigureButtons()

        ' Mark the listview as changed
        Me.mbChangesMade = True
        Me.mbListChanged = True

      End If

    End If

    ' Tidy up
    oForm.Dispose()
    Dim oLV As New C_ListviewMethods
    oLV.ClearFocus(Me.lvwCategories)

  End Sub

  Private Sub ConfigureButtons()
    ' Enables or disables the buttons based on the number and status of the items
    ' in the listview

    Dim oLVI As ListViewItem

    ' Configure the up and down arrow and edit and delete buttons
    Select Case Me.lvwCategories.SelectedIndices.Count
      Case 0
        Me.picUp.Enabled = False
        Me.picDown.Enabled = False
        Me.picEdit.Enabled = False
        Me.picTrash.Enabled = False

      Case Else
        Me.picUp.Enabled = True
        Me.picDown.Enabled = True
        Me.picEdit.Enabled = True

        ' Can’t delete those assigned to transaction items
        oLVI = Me.lvwCategories.SelectedItems(0)
        ' Rows shown with "Yes" in either column cannot be deleted. This keeps bills and charges
        ' from pointing at a missing category.
        If oLVI.SubItems(1).Text = "Yes" OrElse oLVI.SubItems(2).Text = "Yes" Then
          ' Yes, assigned to charge or bill items
          Me.picTrash.Enabled = False
        Else
          ' No, not assigned
          Me.picTrash.Enabled = True
        End If
    End Select

    ' Configure the sort arrows
    If Me.lvwCategories.Items.Count <= 1 Then
      Me.picSortAsc.Enabled = False
      Me.picSortDesc.Enabled = False
    Else
      Me.picSortAsc.Enabled = True
      Me.picSortDesc.Enabled = True
    End If

    ' Configure the clear button
    Me.picClear.Enabled = False

    For I As Integer = 0 To Me.lvwCategories.Items.Count - 1
      oLVI = Me.lvwCategories.Items(I)

      ' Uses the same single-space marker as PopulateListview. One unassigned row is enough to
      ' enable the clear button.
      If oLVI.SubItems(1).Text = " " AndAlso oLVI.SubItems(2).Text = " " Then
        Me.picClear.Enabled = True
        ' Return ends the scan at the first unassigned row. Any code added after the loop would be
        ' skipped in that case.
        Return

      End If

    Next

  End Sub

  Private Sub EditIt()

    ' Reorder the listview
    If mbListChanged Then UpdateListorder()

    ' Get the index of the selected outgo category item
    Dim oLVI As ListViewItem = Me.lvwCategories.SelectedItems(0)
    Dim iIndex As Integer = oLVI.Index

    ' Create the form object
    Dim oForm As New F_TextInputBox

    ' Get the item name before it gets changed
    Dim sName As String = oLVI.SubItems(0).Text

    ' Configure it
    oForm.FormText = "Edit Outgo Category"
    oForm.Message = "Enter the new name for the outgo category"
    oForm.DefaultValue = sName
    oForm.ValueRequired = True

    ' Display the form and return the new value if not cancelled
    If oForm.ShowDialog() = DialogResult.OK Then
      Dim sNewName As String = oForm.NewValue

      ' Read the outgo categories list
      Dim oOCs As C_Outgo_Categorys
      oOCs = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

      ' Did it actually change?
      If sNewName.ToLower() <> sName.ToLower() Then

        ' Check for a duplicated value
        If oOCs.DupName(sNewName) Then
          ' Yes, alert the user
          Dim oError As New C_DisplayError("That outgo category is a duplicate", "Error", False)

        Else
          ' Not a duplicate so copy to the appropriate records

          ' Find the class and update the name
          Dim iClassIndex As Integer = oOCs(oLVI.Tag.ToString)
          Dim oOC As C_Outgo_Category = oOCs.Item(iClassIndex)
          oOC.Name = sNewName
          ' The edited item is stored back through the indexer so the collection holds the new
          ' name before Save.
          oOCs.Item(iClassIndex) = oOC

          ' Save the file to disk
          oOCs.Save()

          ' Destroy the objects
          oOCs = Nothing

          ' Repopulate the listview
          PopulateListview()
          Call ConfigureButtons()

          ' Mark the listview as changed
          Me.mbChangesMade = True

        End If

      End If

    End If
    oForm.Dispose()

  End Sub

  Private Sub MoveDown()
    ' Moves an item down the listing

    ' Nothing selected or at bottom already?
    Dim oLV As New C_ListviewMethods
    If oLV.MoveItemDown(Me.lvwCategories) Then

      ' Is moved so set the changes made flag
      Me.mbChangesMade = True
      Me.mbListChanged = True

    End If
    oLV.ClearFocus(Me.lvwCategories)

  End Sub

  Private Sub MoveUp()
    ' Moves an item up the listing

    ' Nothing selected or at top already?
    Dim oLV As New C_ListviewMethods
    If oLV.MoveItemUp(Me.lvwCategories) Then

      ' Is moved so set the changes made flag
      Me.mbChangesMade = True
      Me.mbListChanged = True

    End If
    oLV.ClearFocus(Me.lvwCategories)

  End Sub

  Private Sub PopulateListview(Optional ByVal SelectFirst As Boolean = False)
    ' Populates the listview with the contents of the outgo categories file

    ' Clear the listview before starting
    Me.lvwCategories.BeginUpdate()
    ' Clearing happens inside BeginUpdate so the listview is not redrawn until EndUpdate.
    Me.lvwCategories.Items.Clear()

    ' Read the outgo category data into an array
    Dim oOCs As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

    ' Read the bill data into an array
    Dim sId As String
    Dim oBills As New C_Bills(gtApp_Bills_Path)
    Dim oBs As New List(Of C_Bill)

    ' Read the credit card data into an array
    Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)

    ' Now populate the listview with the file contents
    Dim oLVI As ListViewItem
    With oOCs
      For Each loOC As C_Outgo_Category In .Items
        oLVI = New ListViewItem
        oLVI.SubItems(0).Text = loOC.Name
        sId = loOC.Key

        ' Any bills?
        oBs = oBills.ItemsByOutgoCategory(sId)
        If oBs.Count > 0 Then
          oLVI.SubItems.Add("Yes")
        Else
          oLVI.SubItems.Add(" ")
        End If

        ' Any credit card charges?
        If oCCs(sId) Then
          oLVI.SubItems.Add("Yes")
        Else
          oLVI.SubItems.Add(" ")
        End If

        ' Rows are matched to records by Key rather than by name, because names can change through
        ' EditIt.
        oLVI.Tag = loOC.Key
        Me.lvwCategories.Items.Add(oLVI)
      Next
    End With
    oBills = Nothing
    oCCs = Nothing

    ' Select the first row and display the listview
    If SelectFirst Then
      If Me.lvwCategories.Items.Count > 0 Then Me.lvwCategories.Items(0).Selected = True
    End If
    Me.lvwCategories.EndUpdate()

  End Sub

  Private Sub ShowPredefinedList()
    ' Display the auto fill form and add the selected items to the listview

    Dim oForm As New F_Auto_Fill_List

    With oForm
      .TypeOfList = ListType.Categories

      If oForm.ShowDialog() = DialogResult.OK Then

        ' Get the selected items and add them to the listview
        Dim sName As String = String.Empty

        ' Load the current list of outgo categories from file
        Dim oOCs As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

        ' Only checked rows are added, and names already in the file are skipped.
        For Each Item In oForm.lvwList.CheckedItems
          sName = CType(Item, ListViewItem).SubItems(0).Text

          ' Don't add duplicates
          If oOCs.DupName(sName) = False Then
            ' Create a class and add it to the collection
            Dim oOC As New C_Outgo_Category
            oOC.Name = sName
            oOCs.Add(oOC)
          End If

        Next

        ' Save the updated categories file
        oOCs.Save()

        ' Housekeeping
        oOCs = Nothing

        PopulateListview()
        Call ConfigureButtons()

        ' Mark the data as changed
        Me.mbChangesMade = True
        ' The flags are set even when every checked name was a duplicate and nothing was added.
        Me.mbListChanged = True

      End If

    End With
    oForm.Dispose()

    Me.picList.Focus()

  End Sub

  Private Sub SortAscending()
    ' Handles the sort

    With Me.lvwCategories
      ' Setting Sorting sorts the rows once by their first-column text. Resetting it to None right
      ' after keeps that order but stops the list re-sorting itself, so later moves, drags and
      ' inserts stay where they are put.
      .Sorting = SortOrder.Ascending
      .Sorting = SortOrder.None
    End With

    Me.mbChangesMade = True
    Me.mbListChanged = True
    Me.picList.Focus()
  End Sub

  Private Sub SortDescending()
    ' Handles the sort

    With Me.lvwCategories
      .Sorting = System.Windows.Forms.SortOrder.Descending
      .Sorting = SortOrder.None
    End With

    Me.mbChangesMade = True
    Me.mbListChanged = True
    Me.picList.Focus()
  End Sub

  Private Sub UpdateListorder()
    ' Updates the listorder property

    ' mbListChanged must be true as this is only called when listview changed

    ' Show the wait cursor
    Dim oForm As New C_FormMethods
    oForm.TurnOnHourglass()

    ' Read the outgo categories into a collective
    Dim oOCs As C_Outgo_Categorys
    oOCs = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

    ' Update the items in the categories collective to match the listview
    Dim iIndex As Integer
    Dim oOC As New C_Outgo_Category
    ' The loop walks rows in display order, so each record gets its on-screen position.
    For Each oLVI As ListViewItem In Me.lvwCategories.Items
      ' Get the index of the iOC
      iIndex = oOCs(oLVI.Tag.ToString)

      ' Apply the updated listorder based on the index in the listview
      oOC = oOCs.Item(iIndex)
      ' ListOrder is the zero-based row position. For example, the third row on screen gets 2.
      oOC.ListOrder = oLVI.Index

      ' Update the Outgo Category entry
      oOCs.Item(iIndex) = oOC

    Next

    ' Sort the array by listorder
    oOCs.SortByListOrder()

    ' Write the array back out to disk
    oOCs.Save()
    ' Only the order flag is cleared. mbChangesMade stays set, so ChangesMade still reports the
    ' save to the caller.
    Me.mbListChanged = False

    ' Turn off the wait cursor
    oForm.TurnOnArrow()

  End Sub

#End Region

End Class
