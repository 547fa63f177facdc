' A dialog for reordering the bills of one outgo category and marking each as included or not.
' Load looks up the category name and fills the list view from that category's bills. Moves (arrow
' keys, arrow pictures, drag and drop) and name sorts act on the list view rows, while include
' toggles update both the row text and the matching in-memory bill. Every edit sets mbChangeMade,
' and on closing that flag and mbOKClicked decide whether UpdateListOrder writes the row order
' back and saves. CategoryKey must be set before the form loads, because Load looks up the
' category by it.
Imports System.Windows.Forms.ListView

Public Class F_Bill_Reorder_Bills

#Region "Member Variables"
    ''' <summary>
    ''' Set by every edit and exposed through ChangesMade. Shown resets it, so filling the list on
    ''' load is not counted as a change.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' Set only when OK is pressed with changes pending, so FormClosing saves straight away instead
    ''' of asking.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    ''' <summary>
    ''' The category's bills as loaded. The sorts read their Active flags and the toggles update
    ''' them, but saving uses the list view row order, not the order of this list.
    ''' </summary>
    Private moPayments As New List(Of C_Bill)
    Private mtCategoryKey As String = String.Empty

    ''' <summary>
    ''' Row index picked up when a drag starts, paired with miToIndex, the row under the pointer on
    ''' release.
    ''' </summary>
    Private miFromIndex As Integer
    Private miToIndex As Integer
    ''' <summary>
    ''' True from ItemDrag until MouseUp or MouseLeave. It gates the move cursor and the drop.
    ''' </summary>
    Private mbDragging As Boolean = False
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Escape, the title bar, and OK with nothing changed all arrive here with mbOKClicked False,
    ''' so the user is asked whether to keep changes. Cancel keeps the form open.
    ''' </summary>
    Private Sub F_Bill_Reorder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case mbOKClicked
            Case False
                Dim oFormMethods As New C_FormMethods
                Select Case oFormMethods.KeepChangedData(Me, mbChangeMade, "")
                    Case 0 ' Yes
                        UpdateListOrder()
                    Case 1 ' No
                        ' Clearing the flag makes ChangesMade report False to the caller after the
                        ' user discards changes.
                        mbChangeMade = False
                    Case 2 ' Cancel
                        lvwBills.Focus()
                        e.Cancel = True
                        Exit Sub
                End Select
                oFormMethods = Nothing
            Case True
                If mbChangeMade Then
                    UpdateListOrder()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Up and Down move the selected row instead of moving the selection. SuppressKeyPress keeps
    ''' the key from being handled further.
    ''' </summary>
    Private Sub F_Bill_Reorder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                e.SuppressKeyPress = True
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Up
                e.SuppressKeyPress = True
                MoveUp()
        End Select
    End Sub

    ''' <summary>
    ''' The bills are shown in the order ItemsByOutgoCategory returns them.
    ''' </summary>
    Private Sub F_Bill_Reorder_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim oOutgoCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oCategory As C_Outgo_Category = oOutgoCategories.ItemByKey(mtCategoryKey)
        lblCategory.Text = oCategory.Name
        oOutgoCategories = Nothing
        oCategory = Nothing

        Dim oPayments As New C_Bills(gtApp_Bills_Path)
        moPayments = oPayments.ItemsByOutgoCategory(mtCategoryKey)
        ListBills(moPayments)
        oPayments = Nothing
    End Sub

    ''' <summary>
    ''' Runs after Load has filled the list, so resetting the flag here discards any change recorded
    ''' while populating.
    ''' </summary>
    Private Sub F_Bill_Reorder_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ConfigureButtons()
        mbChangeMade = False
    End Sub
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Row text and bill flags are updated together so later sorts, which read Active, agree with
    ''' what is shown. An empty list only refocuses and records no change.
    ''' </summary>
    Private Sub btnIncludeAll_Click(sender As Object, e As EventArgs) Handles btnIncludeAll.Click
        If lvwBills.Items.Count > 0 Then
            For Each oRow As ListViewItem In lvwBills.Items
                oRow.SubItems(1).Text = "Yes"
            Next
            For i As Integer = 0 To moPayments.Count - 1
                moPayments(i).Active = True
            Next
            mbChangeMade = True
        End If
        lvwBills.Focus()
    End Sub

    Private Sub btnExcludeAll_Click(sender As Object, e As EventArgs) Handles btnExcludeAll.Click
        If lvwBills.Items.Count > 0 Then
            For Each oRow As ListViewItem In lvwBills.Items
                ' A single space marks an excluded row. The toggle and the save both test the text
                ' against "Yes".
                oRow.SubItems(1).Text = " "
            Next
            For i As Integer = 0 To moPayments.Count - 1
                moPayments(i).Active = False
            Next
            mbChangeMade = True
        End If
        lvwBills.Focus()
    End Sub

    ''' <summary>
    ''' OK with no changes closes as Cancel, so FormClosing takes the prompt path with nothing to
    ''' save.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Select Case mbChangeMade
            Case True
                mbOKClicked = True
                Me.DialogResult = DialogResult.OK
            Case False
                Me.DialogResult = DialogResult.Cancel
        End Select
        Me.Close()
    End Sub
#End Region

#Region "Listview Events"
    Private Sub lvwBills_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwBills.ItemDrag
        ' The drag source is the first selected row.
        miFromIndex = lvwBills.SelectedIndices(0)
        mbDragging = True
    End Sub

    ''' <summary>
    ''' Leaving the list abandons the drag: the cursor goes back to the arrow, focus is cleared, and
    ''' no row moves.
    ''' </summary>
    Private Sub lvwBills_MouseLeave(sender As Object, e As EventArgs) Handles lvwBills.MouseLeave
        If mbDragging Then
            mbDragging = False
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnArrow()
            oFormMethods = Nothing

            Dim oListViewMethods As New C_ListviewMethods
            oListViewMethods.ClearFocus(lvwBills)
            oListViewMethods = Nothing
        End If
    End Sub

    Private Sub lvwBills_MouseMove(sender As Object, e As MouseEventArgs) Handles lvwBills.MouseMove
        If mbDragging Then
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnMove()
            oFormMethods = Nothing
        End If
    End Sub

    Private Sub lvwBills_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwBills.MouseUp
        If mbDragging Then
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnArrow()
            oFormMethods = Nothing
            mbDragging = False

            ' Releasing over blank space gives a hit test with no Item, so reading Index throws.
            ' The Catch swallows that and nothing moves. A change is recorded only when DragItem
            ' reports a move.
            Dim oHitTestInfo As ListViewHitTestInfo = lvwBills.HitTest(New Point(e.X, e.Y))
            Try
                miToIndex = oHitTestInfo.Item.Index
                Dim oListViewMethods As New C_ListviewMethods
                If oListViewMethods.DragItem(lvwBills, miFromIndex, miToIndex) Then
                    mbChangeMade = True
                End If
                oListViewMethods = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub lvwPayments_DoubleClick(sender As Object, e As EventArgs) Handles lvwBills.DoubleClick
        If lvwBills.SelectedItems.Count > 0 Then
            Dim oListRow As ListViewItem = lvwBills.SelectedItems(0)
            ' The bill is found by the Key held in the row Tag, because after moves or sorts the
            ' row position no longer matches the position in moPayments.
            Dim iOutgoIndex As Integer = moPayments.FindIndex(Function(x) x.Key = oListRow.Tag.ToString)
            Dim tIncluded As String = oListRow.SubItems(1).Text
            ' For example, a row showing "Yes" becomes " " and its bill turns inactive. Any other
            ' text becomes "Yes" and active.
            Select Case tIncluded
                Case "Yes"
                    oListRow.SubItems(1).Text = " "
                    moPayments(iOutgoIndex).Active = False
                Case Else
                    oListRow.SubItems(1).Text = "Yes"
                    moPayments(iOutgoIndex).Active = True
            End Select
            mbChangeMade = True
        End If
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwBills.SelectedIndexChanged
        ConfigureButtons()
    End Sub
#End Region

#Region "PictureBox Events"
    Private Sub picDown_Click(sender As Object, e As EventArgs) Handles picDown.Click
        MoveDown()
    End Sub

    Private Sub picSortAsc_Click(sender As Object, e As EventArgs) Handles picSortAsc.Click
        SortAsc()
    End Sub

    Private Sub picSortDesc_Click(sender As Object, e As EventArgs) Handles picSortDesc.Click
        SortDesc()
    End Sub

    Private Sub picUp_Click(sender As Object, e As EventArgs) Handles picUp.Click
        MoveUp()
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property ChangesMade As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    Public WriteOnly Property CategoryKey As String
        Set(value As String)
            mtCategoryKey = value
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Column 0 holds the name, column 1 holds "Yes" or a space, and Tag holds the Key that links
    ''' the row back to its bill for toggling and saving.
    ''' </summary>
    Private Sub AddNextRow(ByVal Payment As C_Bill)
        Dim oRow As New ListViewItem
        With oRow
            .SubItems(0).Text = Payment.Name
            Select Case Payment.Active
                Case True
                    .SubItems.Add("Yes")
                Case False
                    .SubItems.Add(" ")
            End Select
            .Tag = Payment.Key
        End With
        lvwBills.Items.Add(oRow)
        oRow = Nothing
    End Sub

    Private Sub ConfigureButtons()
        If lvwBills.SelectedIndices.Count > 0 Then
            picUp.Enabled = True
            picDown.Enabled = True
        Else
            picUp.Enabled = False
            picDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' With ClearList False the rows are appended to those already shown. With Reversed True the
    ''' list is walked from the end, so a sorted A, B, C is shown as C, B, A.
    ''' </summary>
    Private Sub ListBills(ByRef Payments As List(Of C_Bill), Optional ClearList As Boolean = True, Optional Reversed As Boolean = False)

        lvwBills.BeginUpdate()

        If ClearList Then lvwBills.Items.Clear()

        If Reversed Then
            For i As Integer = Payments.Count - 1 To 0 Step -1
                AddNextRow(Payments(i))
            Next
        Else
            For Each oPayment As C_Bill In Payments
                AddNextRow(oPayment)
            Next
        End If

        lvwBills.EndUpdate()

    End Sub

    ''' <summary>
    ''' The change flag is set only when the helper reports that a row actually moved.
    ''' </summary>
    Private Sub MoveDown()
        Dim oListViewMethods As New C_ListviewMethods
        If oListViewMethods.MoveItemDown(lvwBills) Then
            mbChangeMade = True
        End If
        oListViewMethods = Nothing
        lvwBills.Focus()
    End Sub

    Private Sub MoveUp()
        Dim oListViewMethods As New C_ListviewMethods
        If oListViewMethods.MoveItemUp(lvwBills) Then
            mbChangeMade = True
        End If
        oListViewMethods = Nothing
        lvwBills.Focus()
    End Sub

    ''' <summary>
    ''' Included bills come first in A to Z order, then excluded ones are appended in A to Z order.
    ''' For example, included Water and Gas with excluded Rent gives Gas, Water, Rent. The flag is
    ''' set even if the order is unchanged.
    ''' </summary>
    Private Sub SortAsc()
        Dim oTargets As New List(Of C_Bill)
        oTargets = moPayments.FindAll(Function(x) x.Active = True)
        oTargets.Sort(Function(x, y) x.Name.CompareTo(y.Name))
        ListBills(oTargets)
        oTargets = moPayments.FindAll(Function(x) x.Active = False)
        oTargets.Sort(Function(x, y) x.Name.CompareTo(y.Name))
        ListBills(oTargets, False)
        mbChangeMade = True
        lvwBills.Focus()
    End Sub

    ''' <summary>
    ''' Each group is sorted ascending and then listed in reverse, giving included bills Z to A
    ''' followed by excluded bills Z to A. The same example gives Water, Gas, Rent.
    ''' </summary>
    Private Sub SortDesc()
        Dim oTargets As New List(Of C_Bill)
        oTargets = moPayments.FindAll(Function(x) x.Active = True)
        oTargets.Sort(Function(x, y) x.Name.CompareTo(y.Name))
        ListBills(oTargets, True, True)
        oTargets = moPayments.FindAll(Function(x) x.Active = False)
        oTargets.Sort(Function(x, y) x.Name.CompareTo(y.Name))
        ListBills(oTargets, False, True)
        mbChangeMade = True
        lvwBills.Focus()
    End Sub

    ''' <summary>
    ''' Bills are reloaded from file, and each row in its current list view order passes its key, a
    ''' position counting from 0 and its included text. Three rows get positions 0, 1 and 2. Then
    ''' the category is sorted by those positions and the collection is saved.
    ''' </summary>
    Private Sub UpdateListOrder()
        Dim oActualPayments As New C_Bills(gtApp_Bills_Path)
        Dim i As Integer = -1
        For Each oListRow As ListViewItem In lvwBills.Items
            i += 1
            oActualPayments.ChangeListOrderAndActive(oListRow.Tag.ToString, i, oListRow.SubItems(1).Text)
        Next
        oActualPayments.SortByListOrder(mtCategoryKey)
        oActualPayments.Save()
        oActualPayments = Nothing
    End Sub
#End Region

End Class
