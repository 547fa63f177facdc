' A dialog for reordering and showing or hiding sinking funds, loaded from the file at
' gtApp_Special_Focus_Path and shown one row per fund in a ListView. Arrow keys, the up and down
' pictures, drag and drop, and the two name sorts all reorder the ListView rows; double-click and
' the show-all and hide-all buttons flip column 1 between "Yes" and a blank. Any edit sets
' mbChangeMade. On closing, UpdateListOrder reloads the funds, applies the row order and column 1
' text to them, and saves, either straight after OK or when the KeepChangedData prompt returns 0.
Imports System.Math

Public Class F_Sinking_Fund_Reorder
    ''' <summary>
    ''' Set by every edit path and read on close to decide whether to save; also exposed through
    ''' ChangesMade.
    ''' </summary>
    Private mbChangeMade As Boolean = False

    ''' <summary>
    ''' Only set by OK when a change was made, so FormClosing can save without prompting.
    ''' </summary>
    Private mbOKClicked As Boolean = False

    ''' <summary>
    ''' Holds the Shown flags that the sorts filter on; row order lives only in the ListView, not in
    ''' this list.
    ''' </summary>
    Private moSinkingFunds As New List(Of C_Sinking_Fund)

    ''' <summary>
    ''' Today's sort-date string, compared as a string against each fund's ReachByDateSortDate to
    ''' pick the date colour.
    ''' </summary>
    Private mtToday As String

    ''' <summary>
    ''' Row picked up at the start of a drag and the row under the pointer when it is released.
    ''' </summary>
    Private miFromIndex As Integer
    Private miToIndex As Integer

    ''' <summary>
    ''' True from ItemDrag until MouseUp or MouseLeave; gates the cursor changes and the drop.
    ''' </summary>
    Private mbDragging As Boolean = False

    Private Sub F_Special_Focus_Reorder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case mbOKClicked
            Case True
                If mbChangeMade Then UpdateListOrder()
            Case Else
                Dim oForm As New C_FormMethods
                ' Result 0 saves, 1 clears the change flag and closes without saving, and 2
                ' cancels the close and puts focus back on the list.
                Select Case oForm.KeepChangedData(Me, mbChangeMade, "")
                    Case 0
                        UpdateListOrder()
                    Case 1
                        mbChangeMade = False
                    Case 2
                        lvwSpecialFocuses.Focus()
                        e.Cancel = True
                End Select
        End Select
    End Sub

    Private Sub F_Special_Focus_Reorder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' SuppressKeyPress stops the ListView from also moving its selection with the same
                ' key.
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Leaves mbOKClicked False, so FormClosing goes through the keep-changes prompt.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub F_Special_Focus_Reorder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oDateMethods As New C_DateMethods

        mtToday = oDateMethods.ConvertToSortDate(Now)

        Dim oSinkingFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        moSinkingFunds = oSinkingFunds.Items

        ListSinkingFunds(moSinkingFunds)
        ConfigureButtons()
    End Sub

    Private Sub btnHideAll_Click(sender As Object, e As EventArgs) Handles btnExcludeAll.Click
        If lvwSpecialFocuses.Items.Count > 0 Then
            For Each oLI As ListViewItem In lvwSpecialFocuses.Items
                ' A single space, not an empty string, marks a hidden fund; double-click and
                ' UpdateListOrder only test for "Yes".
                oLI.SubItems(1).Text = " "
            Next

            Dim iFund As Integer
            For iFund = 0 To moSinkingFunds.Count - 1
                moSinkingFunds(iFund).Shown = False
            Next
            mbChangeMade = True
        End If

        lvwSpecialFocuses.Focus()
    End Sub

    Private Sub btnShowAll_Click(sender As Object, e As EventArgs) Handles btnIncludeAll.Click
        If lvwSpecialFocuses.Items.Count > 0 Then
            For Each oLI As ListViewItem In lvwSpecialFocuses.Items
                oLI.SubItems(1).Text = "Yes"
            Next

            Dim iFund As Integer
            For iFund = 0 To moSinkingFunds.Count - 1
                moSinkingFunds(iFund).Shown = True
            Next
            mbChangeMade = True
        End If

        lvwSpecialFocuses.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Select Case mbChangeMade
            Case True
                mbOKClicked = True
                Me.DialogResult = DialogResult.OK
            Case Else
                ' With nothing changed the dialog reports Cancel, and FormClosing still runs with
                ' mbOKClicked False.
                Me.DialogResult = DialogResult.Cancel
        End Select
        Me.Close()
    End Sub

    Private Sub lvwSpecialFocuses_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwSpecialFocuses.ItemDrag
        ' Uses the first selected row as the dragged item.
        miFromIndex = lvwSpecialFocuses.SelectedIndices(0)
        mbDragging = True
    End Sub

    Private Sub lvwSpecialFocuses_MouseLeave(sender As Object, e As EventArgs) Handles lvwSpecialFocuses.MouseLeave
        ' Leaving the list ends the drag without a drop and restores the arrow cursor.
        If mbDragging Then
            mbDragging = False
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnArrow()
            Dim oLVMethods As New C_ListviewMethods
            oLVMethods.ClearFocus(lvwSpecialFocuses)
        End If
    End Sub

    Private Sub lvwSpecialFocuses_MouseMove(sender As Object, e As MouseEventArgs) Handles lvwSpecialFocuses.MouseMove
        If mbDragging Then
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnMove()
        End If
    End Sub

    Private Sub lvwSpecialFocuses_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwSpecialFocuses.MouseUp
        If mbDragging Then
            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnArrow()
            mbDragging = False
            ' When the drop point is not over a row, Item is Nothing and the exception is caught,
            ' so the order stays as it was.
            Dim oHitTestInfo As ListViewHitTestInfo = lvwSpecialFocuses.HitTest(New Point(e.X, e.Y))
            Try
                miToIndex = oHitTestInfo.Item.Index
                Dim oLVMethods As New C_ListviewMethods
                Dim bChanged As Boolean = oLVMethods.DragItem(lvwSpecialFocuses, miFromIndex, miToIndex)
                If bChanged Then mbChangeMade = True
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub lvwSpecialFocuses_DoubleClick(sender As Object, e As EventArgs) Handles lvwSpecialFocuses.DoubleClick
        If lvwSpecialFocuses.SelectedItems.Count > 0 Then
            Dim oLI As ListViewItem = lvwSpecialFocuses.SelectedItems(0)
            ' Rows are matched back to funds by Key, which AddNextRow stored in the row's Tag.
            Dim iIndex As Integer = moSinkingFunds.FindIndex(Function(x As C_Sinking_Fund) x.Key = oLI.Tag.ToString())
            Select Case oLI.SubItems(1).Text
                Case "Yes"
                    oLI.SubItems(1).Text = " "
                    moSinkingFunds(iIndex).Shown = False
                Case Else
                    oLI.SubItems(1).Text = "Yes"
                    moSinkingFunds(iIndex).Shown = True
            End Select

            mbChangeMade = True
        End If
    End Sub

    Private Sub lvwSpecialFocuses_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwSpecialFocuses.SelectedIndexChanged
        ConfigureButtons()
    End Sub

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

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    Private Sub AddNextRow(sf As C_Sinking_Fund)
        Dim li As New ListViewItem
        ' Needed so that the ForeColor set on the date sub-item below takes effect instead of the
        ' row's style.
        li.UseItemStyleForSubItems = False
        With li
            .SubItems(0).Text = sf.Name
            Select Case sf.Shown
                Case True
                    .SubItems.Add("Yes")
                Case Else
                    .SubItems.Add(" ")
            End Select

            .SubItems.Add(sf.ReachByDate.ToShortDateString)
            ' Funds whose reach-by date is today or later get the normal colour; past dates get
            ' the warning colour.
            If sf.ReachByDateSortDate >= mtToday Then
                li.SubItems(2).ForeColor = moF_MDIMain.mrNormalAmountForecolor
            Else
                li.SubItems(2).ForeColor = moF_MDIMain.mrAmountWarningForecolor
            End If

            .Tag = sf.Key
        End With
        lvwSpecialFocuses.Items.Add(li)
    End Sub

    Private Sub ConfigureButtons()
        If lvwSpecialFocuses.SelectedIndices.Count > 0 Then
            picUp.Enabled = True
            picDown.Enabled = True
        Else
            picUp.Enabled = False
            picDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ClearFirst False appends to the rows already there, and Reversed adds the list from last to
    ''' first; the sorts use both to build the list in two passes.
    ''' </summary>
    Private Sub ListSinkingFunds(ByRef SinkingFunds As List(Of C_Sinking_Fund), Optional ClearFirst As Boolean = True, Optional Reversed As Boolean = False)
        ' BeginUpdate and EndUpdate stop the ListView redrawing after every added row.
        lvwSpecialFocuses.BeginUpdate()
        If ClearFirst Then lvwSpecialFocuses.Items.Clear()

        Select Case Reversed
            Case True
                Dim iFund As Integer
                For iFund = SinkingFunds.Count - 1 To 0 Step -1
                    AddNextRow(SinkingFunds(iFund))
                Next
            Case Else
                For Each oFund As C_Sinking_Fund In SinkingFunds
                    AddNextRow(oFund)
                Next
        End Select
        lvwSpecialFocuses.EndUpdate()
    End Sub

    Private Sub MoveDown()
        Dim oLVMethods As New C_ListviewMethods
        ' The ListView helper reports whether a row actually moved, so a press at the top or
        ' bottom does not mark a change.
        Dim bChanged As Boolean = oLVMethods.MoveItemDown(lvwSpecialFocuses)
        If bChanged Then mbChangeMade = True
        lvwSpecialFocuses.Focus()
    End Sub

    Private Sub MoveUp()
        Dim oLVMethods As New C_ListviewMethods
        Dim bChanged As Boolean = oLVMethods.MoveItemUp(lvwSpecialFocuses)
        If bChanged Then mbChangeMade = True
        lvwSpecialFocuses.Focus()
    End Sub

    ''' <summary>
    ''' Shown funds come first, sorted by Name, then hidden funds sorted by Name are appended. For
    ''' example, A shown, C hidden and B shown list as A, B, C.
    ''' </summary>
    Private Sub SortAsc()
        Dim oReachByDateSinkingFunds As New List(Of C_Sinking_Fund)
        oReachByDateSinkingFunds = moSinkingFunds.FindAll(Function(sf As C_Sinking_Fund) sf.Shown)
        oReachByDateSinkingFunds.Sort(Function(x As C_Sinking_Fund, _
                                               y As C_Sinking_Fund) x.Name.CompareTo(y.Name))
        ListSinkingFunds(oReachByDateSinkingFunds)

        Dim oNotReachByDateSinkingFunds As New List(Of C_Sinking_Fund)
        oNotReachByDateSinkingFunds = moSinkingFunds.FindAll(Function(sf As C_Sinking_Fund) Not sf.Shown)
        oNotReachByDateSinkingFunds.Sort(Function(x As C_Sinking_Fund, _
                                           y As C_Sinking_Fund) x.Name.CompareTo(y.Name))

        ' The mbChangeMade flag is set even if the order ends up the same as before.
        ListSinkingFunds(oNotReachByDateSinkingFunds, False)
        mbChangeMade = True
        lvwSpecialFocuses.Focus()
    End Sub

    ''' <summary>
    ''' Both groups are sorted by Name ascending and then listed in reverse, giving descending order
    ''' with shown funds still first. For example, A shown, C hidden and B shown list as B, A, C.
    ''' </summary>
    Private Sub SortDesc()
        Dim oReachByDateSpecialFocuses As New List(Of C_Sinking_Fund)
        oReachByDateSpecialFocuses = moSinkingFunds.FindAll(Function(sf As C_Sinking_Fund) sf.Shown)
        oReachByDateSpecialFocuses.Sort(Function(x As C_Sinking_Fund, _
                                               y As C_Sinking_Fund) x.Name.CompareTo(y.Name))

        ListSinkingFunds(oReachByDateSpecialFocuses, True, True)

        Dim oNotReachByDateSpecialFocuses As New List(Of C_Sinking_Fund)
        oNotReachByDateSpecialFocuses = moSinkingFunds.FindAll(Function(sf As C_Sinking_Fund) Not sf.Shown)
        oNotReachByDateSpecialFocuses.Sort(Function(x As C_Sinking_Fund, _
                                                          y As C_Sinking_Fund) x.Name.CompareTo(y.Name))

        ListSinkingFunds(oNotReachByDateSpecialFocuses, False, True)
        mbChangeMade = True
        lvwSpecialFocuses.Focus()
    End Sub

    Private Sub UpdateListOrder()
        ' Starts from a fresh load of the file rather than moSinkingFunds, so only row order and
        ' column 1 are written back.
        Dim oSinkingFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        ' Starts at -1 and is incremented before each call, so the rows get list orders 0, 1, 2
        ' and so on from the top.
        Dim iIndex As Integer = -1
        Dim oLI As ListViewItem
        For Each oLI In lvwSpecialFocuses.Items
            iIndex += 1
            ' Passes the visible column 1 text ("Yes" or a blank) as the hidden setting for the
            ' fund whose Key is in the Tag.
            oSinkingFunds.ChangeListOrderAndHidden(oLI.Tag.ToString, iIndex, oLI.SubItems(1).Text)
        Next
        ' Sorts by the new list order before saving, so the stored order matches the rows on
        ' screen.
        oSinkingFunds.SortByListOrder()
        oSinkingFunds.Save()
    End Sub
End Class
