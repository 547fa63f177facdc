''' <summary>
''' Dialog for reordering the savings entries and marking them included or excluded. The row order
''' and the Included text in the listview are what get saved on close; moSavings only keeps the
''' included flags current for the sort routines.
''' </summary>
Public Class F_Savings_Reorder
    ''' <summary>
    ''' Set by any successful move, drop, toggle, include or exclude all, or sort. It decides
    ''' whether closing writes to the savings file, and ChangesMade reports it to the caller.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' Set only by OK when a change exists. It lets FormClosing save without asking, while Escape
    ''' and the title bar close go through the keep-changes prompt.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    Private moSavings As New List(Of C_Saving)
    Private miFromIndex As Integer
    Private miToIndex As Integer
    Private mbDragging As Boolean = False

#Region "Form Events"
    ''' <summary>
    ''' Every close ends here, so saving happens only in this routine. Cancel from the prompt keeps
    ''' the dialog open and returns focus to the list.
    ''' </summary>
    Private Sub F_Saving_Reorder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '---------------------------------------------------------------------------------------------------------------
        'Process: Check if user wants to save data if data changed & cancel close if necessary
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim liAnswer As Integer
        Dim oFormMethods As New C_FormMethods

        If mbOKClicked = True Then
            If mbChangeMade = True Then
                'Changed made by dropping to a new position
                UpdateListOrder()
            End If
        Else
            liAnswer = oFormMethods.KeepChangedData(Me, mbChangeMade, "")

            Select Case liAnswer
                Case M_Enums.YesNCancel.Yes
                    UpdateListOrder()
                Case M_Enums.YesNCancel.No
                    ' Cleared so that ChangesMade reports False to the caller after the user
                    ' discards the changes.
                    mbChangeMade = False
                Case M_Enums.YesNCancel.Cancel
                    Me.lvwSavings.Focus()
                    e.Cancel = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so the form sees these keys before the listview. SuppressKeyPress stops
    ''' the listview from also moving its selection, so Up and Down move the entry instead.
    ''' </summary>
    Private Sub F_Saving_Reorder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '---------------------------------------------------------------------------------------------------------------
        'Process: Do the required processing
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Select Case e.KeyCode
            Case Keys.Up
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Closing here runs FormClosing with mbOKClicked still False, so unsaved changes
                ' trigger the prompt.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub
    Private Sub F_Saving_Reorder_Load(sender As Object, e As EventArgs) Handles Me.Load
        '---------------------------------------------------------------------------------------------------------------
        'Process: Fill the savings list
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '---------------------------------------------------------------------------------------------------------------
        Dim oSavings As C_Savings

        ' Loaded fresh from the savings file each time the dialog opens.
        oSavings = New C_Savings(M_Members.gtApp_Savings_Path)

        'Reset the list of items before loading the listview from the class
        'so that the listview is in the same order if the user cancels the dialog
        'i.e. the array changes ... the listview does not. 
        moSavings = oSavings.Items
        ' The list starts in file order, not sorted.
        ListSavings(moSavings, True, False)

        ' Nothing is selected yet, so the move pictures start disabled.
        ConfigureButtons()
    End Sub
#End Region
#Region "Button Events"
    Private Sub btnHideAll_Click(sender As Object, e As EventArgs) Handles btnExcludeAll.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Clear the shown column on all rows
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim lv As ListViewItem
        Dim i As Integer

        If lvwSavings.Items.Count > 0 Then
            For Each lv In Me.lvwSavings.Items
                ' A single space marks an excluded row. AddNextRow and the double-click toggle use
                ' the same text, and UpdateListOrder saves this text as the included value.
                lv.SubItems(1).Text = " "
            Next

            'Update the array
            For i = 0 To moSavings.Count - 1
                ' Kept in step so that a later sort groups the entries by their new included
                ' state.
                moSavings(i).Shown = False
            Next i

            ' Set only when rows exist; on an empty list the change flag is left as it was.
            mbChangeMade = True
        End If

        Me.lvwSavings.Focus()
    End Sub
    Private Sub btnShowAll_Click(sender As Object, e As EventArgs) Handles btnIncludeAll.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Fill the shown column on all rows
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim lv As ListViewItem
        Dim i As Integer

        If lvwSavings.Items.Count > 0 Then
            For Each lv In Me.lvwSavings.Items
                lv.SubItems(1).Text = "Yes"
            Next

            'Update the array
            For i = 0 To moSavings.Count - 1
                moSavings(i).Shown = True
            Next i

            mbChangeMade = True
        End If

        Me.lvwSavings.Focus()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: If no changes made quit
        '         If change in order has already taken place or been cancelled then quit
        '         If change made but order not updated then save new order
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 

        Select Case mbChangeMade
            Case True
                If mbChangeMade = True Then
                    'Changes made by dropping to a new position
                    ' When nothing changed, this stays False and the close takes the prompt path
                    ' with mbChangeMade False.
                    mbOKClicked = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Case False
                'No changes made
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

        Me.Close()
    End Sub
#End Region
#Region "Listview Events"
    Private Sub lvwSavings_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwSavings.ItemDrag
        '---------------------------------------------------------------------------------------------------------------
        'Process: Initiate the drag
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        miFromIndex = lvwSavings.SelectedIndices(0)
        mbDragging = True
    End Sub
    ''' <summary>
    ''' Leaving the list abandons the drag without a drop, so neither the order nor the change flag
    ''' moves.
    ''' </summary>
    Private Sub lvwSavings_MouseLeave(sender As Object, e As EventArgs) Handles lvwSavings.MouseLeave
        '---------------------------------------------------------------------------------------------------------------
        'Process: As the mouse leaves the control turn the drag off and turn the cursor back to an arrow
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        If mbDragging = True Then
            mbDragging = False
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnArrow()
            Dim oListMethods As New C_ListviewMethods
            oListMethods.ClearFocus(lvwSavings)
        End If
    End Sub
    Private Sub lvwSavings_MouseMove(sender As Object, e As MouseEventArgs) Handles lvwSavings.MouseMove
        '---------------------------------------------------------------------------------------------------------------
        'Process: While the mouse is in the control turn the moving icon on
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        If mbDragging = True Then
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnMove()
        End If
    End Sub
    Private Sub lvwSavings_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwSavings.MouseUp
        '---------------------------------------------------------------------------------------------------------------
        'Process: Drop the row, update the change
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim oListMethods As C_ListviewMethods
        Dim oLVHT As ListViewHitTestInfo
        Dim bSuccess As Boolean

        If mbDragging = True Then
            Dim oFormMethods As New C_FormMethods
            ' The drag state is cleared before the hit test, so even a drop on empty space ends
            ' the drag.
            oFormMethods.TurnOnArrow()
            mbDragging = False

            oLVHT = lvwSavings.HitTest(New Point(e.X, e.Y))

            Try
                ' A release below the last row hits no item. The dereference throws, and the catch
                ' leaves the order and the change flag untouched.
                miToIndex = oLVHT.Item.Index
                oListMethods = New C_ListviewMethods
                bSuccess = oListMethods.DragItem(lvwSavings, miFromIndex, miToIndex)

                'Record change
                If bSuccess = True Then mbChangeMade = True

            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub lvwSavings_DoubleClick(sender As Object, e As EventArgs) Handles lvwSavings.DoubleClick
        '---------------------------------------------------------------------------------------------------------------
        'Process: Toggle the shown status
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim liArrayItem As Integer
        Dim lsNo As String

        If lvwSavings.SelectedItems.Count > 0 Then
            'Update the Savings array
            liArrayItem = moSavings.FindIndex(Function(x) x.Key = Me.lvwSavings.SelectedItems(0).Tag.ToString)

            '..toggle the display text
            lsNo = lvwSavings.SelectedItems(0).SubItems(1).Text

            ' Only the exact text "Yes" counts as included; any other text toggles to "Yes".
            If lsNo = "Yes" Then
                lvwSavings.SelectedItems(0).SubItems(1).Text = " "
                'Update the array
                moSavings(liArrayItem).Shown = False
            Else
                lvwSavings.SelectedItems(0).SubItems(1).Text = "Yes"
                'Update the array
                moSavings(liArrayItem).Shown = True
            End If

            mbChangeMade = True
        End If
    End Sub
    Private Sub lvwSavings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwSavings.SelectedIndexChanged
        '---------------------------------------------------------------------------------------------------------------
        'Process: Update the button images
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        ConfigureButtons()
    End Sub
#End Region
#Region "Picture Events"
    Private Sub picDown_Click(sender As Object, e As EventArgs) Handles picDown.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Move the selected item down 1 position
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        MoveDown()
    End Sub
    Private Sub picSortAsc_Click(sender As Object, e As EventArgs) Handles picSortAsc.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Sort the list by name in ascending order
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        SortAsc()
    End Sub
    Private Sub picSortDesc_Click(sender As Object, e As EventArgs) Handles picSortDesc.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Sort the list by name in descending order
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        SortDesc()
    End Sub
    Private Sub picUp_Click(sender As Object, e As EventArgs) Handles picUp.Click
        '---------------------------------------------------------------------------------------------------------------
        'Process: Move the selected item up 1 position
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        MoveUp()
    End Sub
#End Region
#Region "Public Routines & Functions"
    ''' <summary>
    ''' Read by the caller after the dialog closes. It is False if the user discarded the changes at
    ''' the prompt.
    ''' </summary>
    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property
#End Region
#Region "Private Routines & Functions"

    Private Sub AddNextRow(sv As C_Saving)
        '---------------------------------------------------------------------------------------------------------------
        'Process: Add a row to the listview
        '
        'Parameters: Saving class
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim lvwRow As ListViewItem

        lvwRow = New ListViewItem
        With lvwRow
            ' A new ListViewItem already holds one subitem, so index 0 is the name column and the
            ' Add below creates column 1.
            .SubItems(0).Text = sv.Name

            '..highlight savings that will be shown by default
            Select Case sv.Shown
                Case True
                    .SubItems.Add("Yes")
                Case False
                    .SubItems.Add(" ")
            End Select

            ' The key is the only link from a row back to its saving, used by the toggle and by
            ' UpdateListOrder.
            .Tag = sv.Key
        End With

        lvwSavings.Items.Add(lvwRow)
    End Sub
    ''' <summary>
    ''' Only checks for a selection. Whether a move at the top or bottom does anything is decided by
    ''' the move result.
    ''' </summary>
    Private Sub ConfigureButtons()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Change the picture buttons
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        If lvwSavings.SelectedIndices.Count <= 0 Then
            picUp.Enabled = False
            picDown.Enabled = False
        Else
            picUp.Enabled = True
            picDown.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reversed adds rows from last to first. With ClearFirst False, the rows are appended after
    ''' the existing ones.
    ''' </summary>
    Private Sub ListSavings(ByRef Savings As List(Of C_Saving), Optional ClearFirst As Boolean = True, Optional Reversed As Boolean = False)
        '---------------------------------------------------------------------------------------------------------------
        'Process: Fill  the listview
        '
        'Parameters: List of savings to shown
        '            Clear first (usually true or set false if need to build up listview using more than 1 list)
        '            Listing order, False = Ascending, True = Descending
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim liS As Integer
        Dim oS As C_Saving

        ' Suppresses repainting while rows are added in bulk.
        lvwSavings.BeginUpdate()

        If ClearFirst = True Then
            lvwSavings.Items.Clear()
        End If

        '..the key is stored in the tag so that if the user selects an item to toggle
        '.. the procedure can be directly related to the source array.
        Select Case Reversed
            Case True
                For liS = Savings.Count - 1 To 0 Step -1
                    AddNextRow(Savings(liS))
                Next
            Case False
                For Each oS In Savings
                    AddNextRow(oS)
                Next
        End Select


        lvwSavings.EndUpdate()
    End Sub
    Private Sub MoveDown()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Move the item down one position
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim oListMethods As New C_ListviewMethods
        Dim bSuccess As Boolean

        bSuccess = oListMethods.MoveItemDown(lvwSavings)

        'Record change
        If bSuccess = True Then mbChangeMade = True

        lvwSavings.Focus()
    End Sub
    Private Sub MoveUp()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Move the item up one position
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim oListMethods As New C_ListviewMethods
        Dim bSuccess As Boolean

        bSuccess = oListMethods.MoveItemUp(lvwSavings)

        'Record change
        If bSuccess = True Then mbChangeMade = True

        lvwSavings.Focus()
    End Sub
    Private Sub SortAsc()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Prepare the listview for adding rows, and getting the right new items in the right positions
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      Clear grid, create temp list, add shown savings, sort temp list, load list, 
        '            add other savings, sort temp list, load list
        '--------------------------------------------------------------------------------------------------------------- 
        Dim tmpList As New List(Of C_Saving)

        ' Included entries always come before excluded ones, and each group is sorted by name.
        ' Example: included {Car, Bills} and excluded {Zoo, Art} list as Bills, Car, Art, Zoo.
        tmpList = moSavings.FindAll(Function(x As C_Saving) x.Shown = True)
        ' String.CompareTo compares by the current culture, not ordinally.
        tmpList.Sort(Function(x As C_Saving, y As C_Saving) x.Name.CompareTo(y.Name))
        ListSavings(tmpList, True)

        tmpList = moSavings.FindAll(Function(x As C_Saving) x.Shown = False)
        tmpList.Sort(Function(x As C_Saving, y As C_Saving) x.Name.CompareTo(y.Name))
        ' False appends the excluded group under the included rows instead of replacing them.
        ListSavings(tmpList, False)

        'Force the update button to show 
        mbChangeMade = True
        lvwSavings.Focus()
    End Sub
    Private Sub SortDesc()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Prepare the listview for adding rows, and getting the right new items in the right positions
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      Clear grid, create temp list, add shown savings, sort temp list, load list reversed, 
        '            add other savings, sort temp list, load list reversed
        '--------------------------------------------------------------------------------------------------------------- 
        Dim tmpList As New List(Of C_Saving)

        ' Included entries still come first; only the order within each group is reversed. With
        ' the example above: Car, Bills, Zoo, Art.
        tmpList = moSavings.FindAll(Function(x As C_Saving) x.Shown = True)
        tmpList.Sort(Function(x As C_Saving, y As C_Saving) x.Name.CompareTo(y.Name))
        ' Sorted ascending and then listed reversed, so the same comparer serves both directions.
        ListSavings(tmpList, True, True)

        tmpList = moSavings.FindAll(Function(x As C_Saving) x.Shown = False)
        tmpList.Sort(Function(x As C_Saving, y As C_Saving) x.Name.CompareTo(y.Name))
        ListSavings(tmpList, False, True)

        'Force the update button to show 
        mbChangeMade = True
        lvwSavings.Focus()
    End Sub
    ''' <summary>
    ''' Rereads the file and applies the listview to it, so the saved order and included flags come
    ''' from the rows on screen, not from moSavings.
    ''' </summary>
    Private Sub UpdateListOrder()
        '---------------------------------------------------------------------------------------------------------------
        'Process: Save the new list array, saving colum for shown & Listorder
        '
        'Parameters: -
        '
        'Output:     -
        '
        'Notes:      -
        '--------------------------------------------------------------------------------------------------------------- 
        Dim oSaving As C_Savings
        Dim lvwItem As ListViewItem
        ' Starts at -1 so the first row gets list order 0. With three rows, the orders are 0, 1,
        ' 2.
        Dim liI As Integer = -1

        oSaving = New C_Savings(M_Members.gtApp_Savings_Path)

        For Each lvwItem In lvwSavings.Items
            liI += 1
            ' Passes the row text ("Yes" or a space) as the included value.
            oSaving.ChangeListOrderAndHidden(lvwItem.Tag.ToString, liI, lvwItem.SubItems(1).Text)
        Next

        'Sort in the new order and save
        oSaving.SortByListOrder()
        oSaving.Save()
    End Sub
#End Region

End Class
