''' <summary>
''' Lets the user reorder the credit cards from the file at M_Members.gtApp_Credit_Card_Path and
''' switch each card between included and excluded. Load fills the list view from moCreditCards, and
''' the user then edits it with the arrow keys, the up and down pictures, drag and drop,
''' double-click, include or exclude all, and the two sorts. Each edit sets mbChangeMade. Shown
''' clears that flag afterwards, so loading the list never counts as a change. On closing,
''' UpdateListOrder writes the row order and the included column back to the file, either straight
''' away after OK with changes or when the user answers Yes to the keep-changes prompt.
''' </summary>
Public Class F_Credit_Card_Reorder

#Region "Member_Variables"

    ''' <summary>
    ''' Set by every edit path and cleared when the user declines to keep changes; FormClosing and
    ''' the ChangesMade property read it.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' Set only when OK is clicked with changes pending, so that FormClosing saves without
    ''' prompting.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    ''' <summary>
    ''' Working copy whose Active flags are kept in step with the included column, so the sorts can
    ''' split cards into groups; moves and drags reorder only the list view, and it is the list view
    ''' order that is saved.
    ''' </summary>
    Private moCreditCards As New List(Of C_Credit_Card)
    Private mtCategoryKey As String = String.Empty
    Private mtItemKey As String = String.Empty
    ''' <summary>
    ''' Row index of the selection when a drag starts; miToIndex is the row under the pointer when
    ''' the mouse is released.
    ''' </summary>
    Private miFromIndex As Integer
    Private miToIndex As Integer
    ''' <summary>
    ''' True from ItemDrag until MouseUp or MouseLeave; it gates the cursor changes and the drop.
    ''' </summary>
    Private mbDragging As Boolean = False

#End Region

#Region "Form_Events"

    Private Sub F_Credit_Card_Reorder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Escape and the window close box both arrive here with mbOKClicked False, so they go
        ' through the prompt branch.
        Select Case mbOKClicked

            Case True

                ' If changes need to be saved
                ' Update the order and included state of the credit cards
                ' and save the credit cards file
                If mbChangeMade = True Then UpdateListOrder()

            Case Else

                Dim lnAns As Integer
                Dim loFormMethods As New C_FormMethods

                ' The result picks one of three branches below; any other value lets the form
                ' close without saving.
                lnAns = loFormMethods.KeepChangedData(Me, mbChangeMade, "")

                Select Case lnAns

                    Case 0  ' Yes

                        ' Update the order and included state of the credit cards
                        ' and save the credit cards file
                        UpdateListOrder()

                    Case 1  ' No

                        ' Closing without saving the data
                        mbChangeMade = False

                    Case 2  ' Cancel

                        lvwCreditCards.Focus()
                        ' Cancelling the close keeps the form open with the unsaved edits intact.
                        e.Cancel = True

                End Select

        End Select

    End Sub

    Private Sub F_Credit_Card_Reorder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Up

                ' Suppressed so the list view does not also move its selection for the same
                ' keystroke.
                e.SuppressKeyPress = True
                MoveUp()

            Case Keys.Down

                e.SuppressKeyPress = True
                MoveDown()

            Case Keys.Escape

                e.SuppressKeyPress = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select

    End Sub

    Private Sub F_Credit_Card_Reorder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)

        ' The working copy is the Items list of a freshly loaded file object, shown in its stored
        ' order.
        moCreditCards = loCreditCards.Items
        ListCreditCards(moCreditCards, True, False)

    End Sub

    Private Sub F_Credit_Card_Reorder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ConfigureButtons()
        mbChangeMade = False

    End Sub

#End Region

#Region "Control_Events"

    Private Sub btnIncludeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncludeAll.Click

        Dim loLVI As ListViewItem
        Dim i As Integer

        If lvwCreditCards.Items.Count > 0 Then

            For Each loLVI In lvwCreditCards.Items

                ' The included column holds either "Yes" or a single space; UpdateListOrder saves
                ' this text, so it must match the Active flags set below.
                If loLVI.SubItems(1).Text = " " Then

                    loLVI.SubItems(1).Text = "Yes"

                End If

            Next

            ' Also updates the working copy, so a later sort puts every card in the included
            ' group.
            For i = 0 To moCreditCards.Count - 1

                moCreditCards.Item(i).Active = True

            Next

            mbChangeMade = True

        End If

        lvwCreditCards.Focus()

    End Sub

    Private Sub btnExcludeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcludeAll.Click

        Dim loLVI As ListViewItem
        Dim i As Integer

        If lvwCreditCards.Items.Count > 0 Then

            For Each loLVI In lvwCreditCards.Items

                If loLVI.SubItems(1).Text = "Yes" Then

                    loLVI.SubItems(1).Text = " "

                End If

            Next

            For i = 0 To moCreditCards.Count - 1

                moCreditCards.Item(i).Active = False

            Next

            mbChangeMade = True

        End If

        lvwCreditCards.Focus()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' With no change, OK closes with Cancel and leaves mbOKClicked False, so FormClosing takes
        ' the prompt branch with mbChangeMade False.
        Select Case mbChangeMade

            Case True

                ' Change made
                mbOKClicked = True
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Case Else

                ' No change made
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        End Select

        Me.Close()

    End Sub

    Private Sub lvwCreditCards_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwCreditCards.ItemDrag

        ' The first selected row is taken as the drag source.
        miFromIndex = lvwCreditCards.SelectedIndices(0)
        mbDragging = True

    End Sub

    Private Sub lvwCreditCards_MouseLeave(sender As Object, e As EventArgs) Handles lvwCreditCards.MouseLeave

        If Me.mbDragging Then

            ' Leaving the list abandons the drag without moving any row.
            Me.mbDragging = False

            Dim loForm As New C_FormMethods

            ' Turn on the arrow cursor
            loForm.TurnOnArrow()

            Dim loList As New C_ListviewMethods

            ' Clear the focus from the list
            loList.ClearFocus(Me.lvwCreditCards)

        End If

    End Sub

    Private Sub lvwCreditCards_MouseMove(sender As Object, e As MouseEventArgs) Handles lvwCreditCards.MouseMove

        If mbDragging Then

            Dim loForm As New C_FormMethods

            ' Turn on the move cursor
            loForm.TurnOnMove()

        End If

    End Sub

    Private Sub lvwCreditCards_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwCreditCards.MouseUp

        If mbDragging Then

            Dim loForm As New C_FormMethods

            ' Turn on the arrow cursor
            loForm.TurnOnArrow()

            mbDragging = False

            Dim loHitTestRes As ListViewHitTestInfo

            ' If no row is under the release point, Item is Nothing, reading Index throws, and the
            ' empty Catch drops the move silently.
            loHitTestRes = lvwCreditCards.HitTest(New Point(e.X, e.Y))

            Try

                miToIndex = loHitTestRes.Item.Index

                Dim loList As New C_ListviewMethods
                Dim lbRet As Boolean

                ' Only a True result from DragItem counts as a change.
                lbRet = loList.DragItem(Me.lvwCreditCards, miFromIndex, miToIndex)

                If lbRet Then

                    mbChangeMade = True

                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub chkHideCreditCardsWhenNoPaymentDue_CheckedChanged(sender As Object, e As EventArgs)

        ' Any change to the checkbox counts as an edit.
        Me.mbChangeMade = True

    End Sub

    Private Sub lvwCreditCards_DoubleClick(sender As Object, e As EventArgs) Handles lvwCreditCards.DoubleClick

        If lvwCreditCards.SelectedItems.Count > 0 Then

            Dim loLVI As ListViewItem = lvwCreditCards.SelectedItems(0)
            Dim tOldActive As String
            ' Finds the working-copy card through the key stored in the row's Tag by AddNextRow.
            Dim lnIndex As Integer = moCreditCards.FindIndex(Function(x) x.Key = loLVI.Tag.ToString)

            tOldActive = loLVI.SubItems(1).Text

            ' Toggles both the visible column and the card's Active flag, so the two stay in step.
            If tOldActive = "Yes" Then

                loLVI.SubItems(1).Text = " "
                moCreditCards.Item(lnIndex).Active = False

            Else

                loLVI.SubItems(1).Text = "Yes"
                moCreditCards.Item(lnIndex).Active = True

            End If

            mbChangeMade = True

        End If

    End Sub

    Private Sub lvwCreditCards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwCreditCards.SelectedIndexChanged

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

#End Region

#Region "Properties"

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    ''' <summary>
    ''' The value is stored in mtItemKey.
    ''' </summary>
    Public WriteOnly Property ItemKey() As String
        Set(value As String)
            mtItemKey = value
        End Set
    End Property

#End Region

#Region "Private_Methods"

    ''' <summary>
    ''' Column 0 shows the name and column 1 shows "Yes" or a space. The Tag carries the card key,
    ''' which the double-click handler and UpdateListOrder use to match rows to cards.
    ''' </summary>
    Private Sub AddNextRow(cc As C_Credit_Card)

        Dim loLVI As New System.Windows.Forms.ListViewItem

        With loLVI

            .SubItems(0).Text = cc.CardName

            If cc.Active = True Then

                .SubItems.Add("Yes")

            Else

                .SubItems.Add(" ")

            End If

            .Tag = cc.Key

        End With

        lvwCreditCards.Items.Add(loLVI)

    End Sub

    ''' <summary>
    ''' The up and down pictures are enabled only while a row is selected.
    ''' </summary>
    Private Sub ConfigureButtons()

        Dim liListCount As Integer = lvwCreditCards.SelectedIndices.Count
        Dim lbActive As Boolean = (liListCount > 0)

        If lbActive = False Then

            picUp.Enabled = False
            picDown.Enabled = False

            Exit Sub

        End If

        picUp.Enabled = True
        picDown.Enabled = True

    End Sub

    ''' <summary>
    ''' ClearFirst False appends rows, which lets the sorts build the list in two passes. Reversed
    ''' walks the list from last to first; for the list A, B, C it adds C, B, A.
    ''' </summary>
    Private Sub ListCreditCards(ByRef CreditCards As List(Of C_Credit_Card),
                                Optional ClearFirst As Boolean = True,
                                Optional Reversed As Boolean = False)

        lvwCreditCards.BeginUpdate()

        If ClearFirst Then lvwCreditCards.Items.Clear()

        If Reversed Then

            For i = CreditCards.Count - 1 To 0 Step -1

                AddNextRow(CreditCards.Item(i))

            Next

        Else

            For Each ix In CreditCards

                AddNextRow(ix)

            Next

        End If

        lvwCreditCards.EndUpdate()

    End Sub

    Private Sub MoveDown()

        Dim loListviewMethods As New C_ListviewMethods

        ' Only a True result from MoveItemDown marks a change; focus returns to the list either
        ' way.
        Dim lbRet As Boolean = loListviewMethods.MoveItemDown(Me.lvwCreditCards)

        If lbRet Then

            mbChangeMade = True

        End If

        lvwCreditCards.Focus()

    End Sub

    Private Sub MoveUp()

        Dim loListviewMethods As New C_ListviewMethods

        Dim lbRet As Boolean = loListviewMethods.MoveItemUp(Me.lvwCreditCards)

        If lbRet Then

            mbChangeMade = True

        End If

        lvwCreditCards.Focus()

    End Sub

    ''' <summary>
    ''' Puts included cards first and excluded cards after, each group sorted by name with
    ''' String.CompareTo. For example, included B, A and excluded D, C give A, B, C, D. The list is
    ''' marked changed even if the order ends up the same.
    ''' </summary>
    Private Sub SortAsc()

        Dim loListOne As New List(Of C_Credit_Card)
        Dim loListTwo As New List(Of C_Credit_Card)

        loListOne = moCreditCards.FindAll(Function(x) x.Active = True)

        loListOne.Sort(Function(x, y) x.CardName.CompareTo(y.CardName))

        ListCreditCards(loListOne, True)

        loListTwo = moCreditCards.FindAll(Function(x) x.Active = False)
        loListTwo.Sort(Function(x, y) x.CardName.CompareTo(y.CardName))

        ListCreditCards(loListTwo, False)

        mbChangeMade = True

        lvwCreditCards.Focus()

    End Sub

    ''' <summary>
    ''' Sorts each group ascending, then lists it reversed to get descending order. For example,
    ''' included B, A and excluded D, C give B, A, D, C.
    ''' </summary>
    Private Sub SortDesc()

        Dim loListOne As New List(Of C_Credit_Card)
        Dim loListTwo As New List(Of C_Credit_Card)

        loListOne = moCreditCards.FindAll(Function(x) x.Active = True)

        loListOne.Sort(Function(x, y) x.CardName.CompareTo(y.CardName))

        ListCreditCards(loListOne, True, True)

        loListTwo = moCreditCards.FindAll(Function(x) x.Active = False)

        loListTwo.Sort(Function(x, y) x.CardName.CompareTo(y.CardName))

        ListCreditCards(loListTwo, False, True)

        mbChangeMade = True

        lvwCreditCards.Focus()

    End Sub

    ''' <summary>
    ''' Reloads the file rather than using moCreditCards. For each row in display order, it passes
    ''' the row's key, its zero-based position and the included text, so the third row gets 2.
    ''' </summary>
    Private Sub UpdateListOrder()

        ' Get all the credit cards
        Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim lnNewOrder As Integer = -1
        Dim loLVI As System.Windows.Forms.ListViewItem

        ' Loop through the ListViewItems
        For Each loLVI In Me.lvwCreditCards.Items

            lnNewOrder += 1
            loCreditCards.ChangeListOrderAndActive(loLVI.Tag.ToString, lnNewOrder, loLVI.SubItems(1).Text)

        Next

        ' Sort the creditcards into the order corresponding to their lists
        loCreditCards.SortByListOrder()

        ' Save the credit cards file
        loCreditCards.Save()

    End Sub

#End Region

End Class
