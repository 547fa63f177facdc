''' <summary>
''' Lets the user reorder a list of incomes and mark which ones are shown, then writes the new order
''' and shown flags back to the incomes store. On load the incomes are read into moIncomes and drawn
''' into lvwIncomes, one row per income with its name, a "Yes" or blank shown column, and its key in
''' Tag. Arrow keys, the up/down pictures and dragging change only the ListView rows, while shown
''' toggles change both the rows and moIncomes, and the sort pictures rebuild the rows from
''' moIncomes. The row order is what gets saved: after OK with changes it is saved at once, and any
''' other close goes through the keep-changes prompt first.
''' </summary>
Public Class F_Income_Reorder

    ''' <summary>
    ''' Set by every edit; read on close to decide whether to save or prompt, and exposed to the
    ''' caller through ChangesMade.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' True only when OK closes the form with changes pending, so FormClosing saves without
    ''' prompting.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    ''' <summary>
    ''' Holds the shown flags kept in step with the rows; the sorts rebuild the list from it, but
    ''' the saved order is read from the rows.
    ''' </summary>
    Private moIncomes As New List(Of C_Income)
    ''' <summary>
    ''' Source row captured when a drag starts; miToIndex is the row under the mouse on release.
    ''' </summary>
    Private miFromIndex As Integer
    Private miToIndex As Integer
    ''' <summary>
    ''' True from ItemDrag until mouse up or the mouse leaving the list, which drives the cursor
    ''' changes.
    ''' </summary>
    Private mbDragging As Boolean = False

    Private Sub F_Income_Reorder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim lbDontPromptChanged As Boolean = True

        ' lbDontPromptChanged is True, so the first case is the OK path and the Case Else covers
        ' Escape, the close box and any other close.
        Select Case mbOKClicked
            Case lbDontPromptChanged
                If mbChangeMade Then
                    UpdateListOrder()
                End If
            Case Else
                ' 20180514 Prompt to save/discard changes
                Dim loFormMethods As New C_FormMethods
                ' Return codes: 0 saves the order, 1 discards the edits, and 2 cancels the close
                ' and puts focus back on the list.
                Dim liReturnCode As Integer = loFormMethods.KeepChangedData(Me, mbChangeMade, "")

                Select Case liReturnCode
                    Case 0
                        UpdateListOrder()
                    Case 1
                        ' Clearing the flag makes ChangesMade report False to the caller after a
                        ' discard.
                        mbChangeMade = False ' 20210311
                    Case 2
                        lvwIncomes.Focus()
                        e.Cancel = True
                End Select
        End Select
    End Sub

    Private Sub F_Income_Reorder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Suppressing the key press keeps it from also reaching the list's own arrow-key
                ' selection handling, so each press moves a row exactly once.
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                DialogResult = Windows.Forms.DialogResult.Cancel
                Close()
        End Select
    End Sub

    Private Sub F_Income_Reorder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim loIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)

        ' The load order becomes the initial row order, since the list is drawn unreversed.
        moIncomes = loIncomes.Items
        ListIncomes(moIncomes, True, False)
        ConfigureButtons()
    End Sub

    Private Sub btnIncludeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncludeAll.Click
        If lvwIncomes.Items.Count > 0 Then
            For Each loItem As ListViewItem In lvwIncomes.Items
                ' The text must stay exactly "Yes" for the double-click toggle to work.
                loItem.SubItems(1).Text = "Yes"
            Next
            For liIdx As Integer = 0 To moIncomes.Count - 1
                moIncomes.Item(liIdx).Shown = True
            Next
            mbChangeMade = True
        End If

        lvwIncomes.Focus()
    End Sub

    Private Sub btnExcludeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcludeAll.Click
        If lvwIncomes.Items.Count > 0 Then
            For Each loItem As ListViewItem In lvwIncomes.Items
                loItem.SubItems(1).Text = " "
            Next
            For liIdx As Integer = 0 To moIncomes.Count - 1
                moIncomes.Item(liIdx).Shown = False
            Next
            mbChangeMade = True
        End If

        lvwIncomes.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Const lbYesNo As Boolean = True

        ' With no changes the result is Cancel, so the caller can treat OK without edits the same
        ' as dismissing the form.
        If mbChangeMade = lbYesNo Then
            mbOKClicked = True
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        Close()
    End Sub

    Private Sub lvwIncomes_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwIncomes.ItemDrag
        ' Dragging starts from the selected row, so the first selected index is the source.
        miFromIndex = lvwIncomes.SelectedIndices(0)
        mbDragging = True
    End Sub

    ''' <summary>
    ''' Leaving the list abandons the drag: the cursor goes back to the arrow and focus is cleared,
    ''' so no move happens.
    ''' </summary>
    Private Sub lvwIncomes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwIncomes.MouseLeave
        If mbDragging Then
            mbDragging = False

            Dim loFormMethods As New C_FormMethods
            loFormMethods.TurnOnArrow()

            Dim loListviewMethods As New C_ListviewMethods
            loListviewMethods.ClearFocus(lvwIncomes)
        End If
    End Sub

    Private Sub lvwIncomes_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwIncomes.MouseMove
        If mbDragging Then
            Dim loFormMethods As New C_FormMethods
            loFormMethods.TurnOnMove()
        End If
    End Sub

    Private Sub lvwIncomes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwIncomes.MouseUp
        If mbDragging Then
            Dim loFormMethods As New C_FormMethods
            loFormMethods.TurnOnArrow()

            mbDragging = False
            ' Dropping below the last row hits no item, so Item is Nothing and reading its Index
            ' throws; the catch then drops the move silently.
            Dim loDropNode As ListViewHitTestInfo = lvwIncomes.HitTest(New Drawing.Point(e.X, e.Y))
            Try
                miToIndex = loDropNode.Item.Index
                Dim loListviewMethods As New C_ListviewMethods
                ' DragItem reports whether the rows actually moved; dropping a row onto itself is
                ' expected to leave the flag unchanged.
                Dim lbChanged As Boolean = loListviewMethods.DragItem(lvwIncomes, miFromIndex, miToIndex)
                If lbChanged Then
                    mbChangeMade = True
                End If
            Catch ex As Exception
                ' Do nothing.
            End Try
        End If
    End Sub

    Private Sub lvwIncomes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwIncomes.DoubleClick
        If lvwIncomes.SelectedItems.Count > 0 Then
            Dim loListViewItem As ListViewItem = lvwIncomes.SelectedItems(0)
            ' Rows are matched to incomes by key through Tag, because the row position no longer
            ' matches the list position after any move.
            Dim liIndex As Integer = moIncomes.FindIndex(Function(x As C_Income) x.Key = loListViewItem.Tag.ToString)
            Dim lsYesNo As String = loListViewItem.SubItems(1).Text
            If lsYesNo = "Yes" Then
                loListViewItem.SubItems(1).Text = " "
                moIncomes.Item(liIndex).Shown = False
            Else
                loListViewItem.SubItems(1).Text = "Yes"
                moIncomes.Item(liIndex).Shown = True
            End If
            mbChangeMade = True
        End If
    End Sub

    Private Sub lvwIncomes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwIncomes.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDown.Click
        MoveDown()
    End Sub

    Private Sub picSortAsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSortAsc.Click
        SortAsc()
    End Sub

    Private Sub picSortDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSortDesc.Click
        SortDesc()
    End Sub

    Private Sub picUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUp.Click
        MoveUp()
    End Sub

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    ''' <summary>
    ''' Column 1 holds "Yes" or a single space, and UpdateListOrder passes that text on as the shown
    ''' state.
    ''' </summary>
    Private Sub AddNextRow(ByVal ic As C_Income)
        Const lbYesNo As Boolean = True

        Dim litem As New ListViewItem
        With litem
            .SubItems(0).Text = ic.Name()

            Select Case ic.Shown()
                Case lbYesNo
                    .SubItems.Add("Yes")
                Case Else
                    .SubItems.Add(" ")
            End Select

            .Tag = ic.Key
        End With

        lvwIncomes.Items.Add(litem)
    End Sub

    Private Sub ConfigureButtons()
        ' Up and down are enabled only while a row is selected; the arrow keys call the same moves
        ' without checking this.
        If lvwIncomes.SelectedIndices.Count > 0 Then
            picUp.Enabled = True
            picDown.Enabled = True
        Else
            picUp.Enabled = False
            picDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ClearFirst False appends to the rows already there, which lets the sorts list two groups one
    ''' after the other.
    ''' </summary>
    Private Sub ListIncomes(ByRef Incomes As List(Of C_Income), Optional ByVal ClearFirst As Boolean = True, Optional ByVal Reversed As Boolean = False)
        Const lbYesNo As Boolean = True

        ' BeginUpdate and EndUpdate hold off repainting while the rows are rebuilt.
        lvwIncomes.BeginUpdate()
        If ClearFirst Then
            lvwIncomes.Items.Clear()
        End If

        Select Case Reversed
            Case lbYesNo
                For liIdx As Integer = Incomes.Count - 1 To 0 Step -1
                    Dim loIncome As C_Income = Incomes.Item(liIdx)
                    AddNextRow(loIncome)
                Next
            Case Else
                For Each loIncome As C_Income In Incomes
                    AddNextRow(loIncome)
                Next
        End Select

        lvwIncomes.EndUpdate()
    End Sub

    Private Sub MoveDown()
        Dim loListviewMethods As New C_ListviewMethods
        Dim lbChanged As Boolean = loListviewMethods.MoveItemDown(lvwIncomes)
        If lbChanged Then
            mbChangeMade = True
        End If

        lvwIncomes.Focus()
    End Sub

    Private Sub MoveUp()
        Dim loListviewMethods As New C_ListviewMethods
        Dim lbChanged As Boolean = loListviewMethods.MoveItemUp(lvwIncomes)
        If lbChanged Then
            mbChangeMade = True
        End If

        lvwIncomes.Focus()
    End Sub

    Private Sub SortAsc()
        Dim loIncomes As New List(Of C_Income)

        ' Shown incomes are listed first and hidden ones appended, each sorted by name: shown Rent
        ' and Bonus with hidden Wages and Interest give Bonus, Rent, Interest, Wages. Any manual
        ' moves are discarded, because the rows are rebuilt from moIncomes.
        loIncomes = moIncomes.FindAll(Function(x As C_Income) x.Shown = True)
        loIncomes.Sort(Function(x As C_Income, y As C_Income) x.Name.CompareTo(y.Name))
        ListIncomes(loIncomes)

        loIncomes = moIncomes.FindAll(Function(x As C_Income) x.Shown = False)
        loIncomes.Sort(Function(x As C_Income, y As C_Income) x.Name.CompareTo(y.Name))
        ListIncomes(loIncomes, False)

        ' The flag is set even when the order turns out the same as before.
        mbChangeMade = True

        lvwIncomes.Focus()
    End Sub

    Private Sub SortDesc()
        Dim loIncomes As New List(Of C_Income)

        loIncomes = moIncomes.FindAll(Function(x As C_Income) x.Shown = True)
        loIncomes.Sort(Function(x As C_Income, y As C_Income) x.Name.CompareTo(y.Name))
        ' The same ascending sort, listed in reverse with each group kept in place: the example
        ' above gives Rent, Bonus, Wages, Interest.
        ListIncomes(loIncomes, True, True)

        loIncomes = moIncomes.FindAll(Function(x As C_Income) x.Shown = False)
        loIncomes.Sort(Function(x As C_Income, y As C_Income) x.Name.CompareTo(y.Name))
        ListIncomes(loIncomes, False, True)

        mbChangeMade = True

        lvwIncomes.Focus()
    End Sub

    Private Sub UpdateListOrder()
        ' The store is read again from disk, and each income is updated by key from the rows, not
        ' from moIncomes.
        Dim loIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)
        Dim liListOrder As Integer = -1

        For Each loItem As ListViewItem In lvwIncomes.Items
            ' List order is the zero-based row position: the third row gets 2.
            liListOrder += 1
            loIncomes.ChangeListOrderAndHidden(loItem.Tag.ToString, liListOrder, loItem.SubItems(1).Text)
        Next
        ' The items are re-sorted by the new list order before saving, so they are written in the
        ' order shown.
        loIncomes.SortByListOrder()

        loIncomes.Save()
    End Sub

End Class
