' Lets the user pick one or more ledgers, optionally trim each one's amount, and move the listed
' money in one step. The money can go to another ledger, to the check register, or out through an
' online transfer or an ATM. Ledgers are chosen in lvwFrom and copied into the center list
' lvwFrom_List, which always ends with a total row built by FromTotal; every routine that edits
' that list removes the last row first and calls FromTotal afterwards. The destination is either a
' row in lvwTo or one of three checkboxes that act like option buttons, guarded by mbIgnoreClick.
' SavedOK validates the choices and then writes each non-total row through one of the Move
' routines, and memos typed during the session are saved when the form closes.
#Region " Option Statements "

Option Explicit On

#End Region

Public Class F_Consolidate_Money

#Region " Member Variables "

    ''' <summary>
    ''' Set True while code changes the destination checkboxes, so their CheckedChanged handlers
    ''' skip their work instead of clearing the destination or unchecking each other again.
    ''' </summary>
    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' Index of the selected row in lvwFrom, or -1 when nothing is selected.
    ''' </summary>
    Private miFromIndex As Integer = -1
    ''' <summary>
    ''' Index of the selected row in lvwTo, or -1; reset whenever a destination checkbox changes.
    ''' </summary>
    Private miToIndex As Integer = -1
    ''' <summary>
    ''' Main form given through CallingForm; when it is set, its allowance panel is refreshed after
    ''' each successful move.
    ''' </summary>
    Private moCF As F_MDIMain = Nothing
    ''' <summary>
    ''' Autocomplete list for txtMemo; replaced on load by the memo store's own list, so memos added
    ''' with AddAutoItems show up at once.
    ''' </summary>
    Private moMEMO As New AutoCompleteStringCollection
    ''' <summary>
    ''' Memo store read from the application memo path when the form is built, and written back in
    ''' FormClosing.
    ''' </summary>
    Private moMEMO_COLL As New C_Memos(M_Members.gtApp_Memos_Path)
    ''' <summary>
    ''' Memos entered this session that were not yet in the store; starts empty, so GetUpperBound(0)
    ''' returns -1 until AddAutoItems adds one.
    ''' </summary>
    Private mtNewMemos() As String = {}

#End Region

#Region " Events "

    ''' <summary>
    ''' Adds the session's new memos to the store and saves it once; when the array is still empty
    ''' (upper bound -1) nothing is added or saved.
    ''' </summary>
    Private Sub F_Move_Money_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ==========================================================================================
        '   Event:		Closing the form
        '   Revised:	31 Jul 2020
        ' ==========================================================================================
        Dim sNewMemo As String

        With mtNewMemos
            If .GetUpperBound(0) > -1 Then
                For Each sNewMemo In mtNewMemos
                    Dim oMemo As New C_Memo
                    oMemo.Memo = sNewMemo
                    moMEMO_COLL.Add(oMemo)
                    oMemo = Nothing
                Next
                moMEMO_COLL.Save()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter runs the OK button as if it were clicked and Escape cancels and closes;
    ''' SuppressKeyPress keeps the key from also reaching the focused control.
    ''' </summary>
    Private Sub F_Move_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ==========================================================================================
        '   Event:	 	KeyDown on form
        '   Revised:	11 Jan 2008
        ' ==========================================================================================
        With Me
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    btnOK.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    .DialogResult = System.Windows.Forms.DialogResult.Cancel
                    .Close()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Hooks txtMemo to the stored memos for append-style autocomplete, then fills both ledger
    ''' lists; FromTotal adds nothing while the center list is empty.
    ''' </summary>
    Private Sub F_Move_Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ==========================================================================================
        '   Event:		Load form
        '   Revised:	31 Jul 2020
        ' ==========================================================================================
        moMEMO = moMEMO_COLL.AutoCompleteCollection
        With txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With

        ' -- fill with ledgers and everything else.
        PopulateLedgerListview()
        FromTotal()
    End Sub

    ''' <summary>
    ''' Saves like OK but keeps the form open: the ledger lists are reloaded so they show balances
    ''' after the move, and the memo, destination boxes, indexes and center list are reset for the
    ''' next consolidation.
    ''' </summary>
    Private Sub btnAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        ' ==========================================================================================
        '   Event:		Add another command button
        '   Revised:	11 Jan 2008
        ' ==========================================================================================
        If SavedOK() = True Then
            PopulateLedgerListview()
            If Not moCF Is Nothing Then
                moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End If
            txtMemo.Text = String.Empty
            ' Guards the checkbox resets so their handlers do not run their own clearing logic.
            mbIgnoreClick = True
            chkToCheckRegister.Checked = False
            chkToETransfer.Checked = False
            chkToATM.Checked = False
            mbIgnoreClick = False
            miFromIndex = -1
            miToIndex = -1
            ' Clearing the center list removes the total row as well, so the FromTotal call that
            ' follows adds nothing back.
            lvwFrom_List.Items.Clear()
            FromTotal()
            dtpEntryDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closes with OK only when SavedOK both validated and wrote the moves; on a validation failure
    ''' or a declined confirmation the form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' ==========================================================================================
        '   Event:		Add command button and close
        '   Revised:	11 Jan 2008
        ' ==========================================================================================
        If SavedOK() = True Then
            If Not moCF Is Nothing Then
                moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Together with the two handlers below, makes the three destination boxes mutually exclusive
    ''' while still allowing none to be checked. Checking one unchecks the others and clears the
    ''' focus in lvwTo, so a ledger row is no longer the implied destination.
    ''' </summary>
    Private Sub chkToCheckRegister_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToCheckRegister.CheckedChanged
        ' ==========================================================================================
        '   Event:		Changed
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        ' -- there's work to do
        Const LookingToCheck As Boolean = True
        Dim lvwx As New C_ListviewMethods

        If mbIgnoreClick = False Then
            ' Any change, checked or unchecked, forgets the lvwTo destination index.
            miToIndex = -1

            ' -- If Changed
            Select Case chkToCheckRegister.Checked
                Case LookingToCheck
                    ' The flag stops the unchecks below from re-entering these handlers.
                    mbIgnoreClick = True
                    chkToETransfer.Checked = False
                    chkToATM.Checked = False
                    lvwx.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same as the check register handler, with the ATM box as the one kept checked.
    ''' </summary>
    Private Sub chkToATM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToATM.CheckedChanged
        ' ==========================================================================================
        '   Event:		Changed
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        ' -- there's work to do
        Const LookingToCheck As Boolean = True
        Dim lvwx As New C_ListviewMethods

        If mbIgnoreClick = False Then
            miToIndex = -1

            ' -- If Changed
            Select Case chkToATM.Checked
                Case LookingToCheck
                    mbIgnoreClick = True
                    chkToCheckRegister.Checked = False
                    chkToETransfer.Checked = False
                    lvwx.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same as the check register handler, with the online transfer box as the one kept checked.
    ''' </summary>
    Private Sub chkToETransfer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToETransfer.CheckedChanged
        ' ==========================================================================================
        '   Event:		Changed
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        ' -- there's work to do
        Const LookingToCheck As Boolean = True
        Dim lvwx As New C_ListviewMethods

        If mbIgnoreClick = False Then
            miToIndex = -1

            ' -- If Changed
            Select Case chkToETransfer.Checked
                Case LookingToCheck
                    mbIgnoreClick = True
                    chkToCheckRegister.Checked = False
                    chkToATM.Checked = False
                    lvwx.ClearFocus(lvwTo)
                    mbIgnoreClick = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the move-back arrow only for ledger rows, because the last row is the total. With two
    ''' ledgers the list has three rows, so indices 0 and 1 qualify and index 2 does not.
    ''' </summary>
    Private Sub lvwFrom_List_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom_List.MouseClick
        ' ==========================================================================================
        '   Event:		Mouse click
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        If lvwFrom_List.SelectedItems.Count > 0 Then
            If lvwFrom_List.SelectedIndices(0) < (lvwFrom_List.Items.Count - 1) Then
                picLeft.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides both arrows before the click is handled, so only MouseClick can show one again.
    ''' </summary>
    Private Sub lvwFrom_List_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom_List.MouseDown
        ' ==========================================================================================
        '   Event:		MouseDown event
        '   Revised:	31 Jul 2020
        ' ==========================================================================================
        ' -- hide all buttons.
        picRight.Visible = False
        picLeft.Visible = False
    End Sub

    ''' <summary>
    ''' Remembers the chosen source ledger and shows the move-right arrow. The arrow stays hidden
    ''' when a row with the same Tag is already in the center list, so each ledger can be listed
    ''' only once.
    ''' </summary>
    Private Sub lvwFrom_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom.MouseClick
        ' ==========================================================================================
        '   Event:		MouseClick
        '   Revised:	31 Oct 2021
        ' ==========================================================================================
        If lvwFrom.SelectedItems.Count > 0 Then
            miFromIndex = lvwFrom.SelectedIndices(0)
            picRight.Visible = True
            picLeft.Visible = False

            If lvwFrom_List.Items.Count > 0 Then
                Dim sTag As String = CStr(lvwFrom.SelectedItems(0).Tag)
                For iRowNum As Integer = 0 To lvwFrom_List.Items.Count - 1
                    If lvwFrom_List.Items(iRowNum).Tag = sTag Then
                        picRight.Visible = False
                        Exit For
                    End If
                Next
            End If

        Else
            miFromIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Double clicking adds the ledger with its full displayed amount and skips the amount prompt;
    ''' nothing happens if the ledger's Tag is already listed.
    ''' </summary>
    Private Sub lvwFrom_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom.MouseDoubleClick
        ' =========================================================================================
        '   Event:		Double click on a row
        '   Revised:	15 Mar 2020
        ' =========================================================================================
        With lvwFrom
            If .SelectedItems.Count > 0 Then
                Dim oLedger As ListViewItem = .SelectedItems(0)

                If lvwFrom_List.Items.Count > 0 Then
                    Dim sTag As String = CStr(oLedger.Tag)
                    For iRowNum As Integer = 0 To lvwFrom_List.Items.Count - 1
                        If lvwFrom_List.Items(iRowNum).Tag = sTag Then
                            Exit Sub
                        End If
                    Next
                End If

                ' -- start work (item does not exist).
                picRight.Visible = False
                ' The old total row must go before the new row is added, since FromTotal appends a
                ' fresh one.
                If lvwFrom_List.Items.Count > 0 Then
                    lvwFrom_List.Items.RemoveAt(lvwFrom_List.Items.Count - 1)
                End If
                miFromIndex = lvwFrom.SelectedIndices(0)

                Dim oSMx As New C_StringMethods

                oSMx.DecimalFromText(oLedger.SubItems(1).Text)

                ' The clone carries the row's text and subitems; the group is assigned explicitly
                ' so the row appears under the same group heading in the center list.
                Dim lviItemNew As ListViewItem = CType(oLedger.Clone, ListViewItem)
                lviItemNew.Group = oLedger.Group
                lvwFrom_List.Items.Add(lviItemNew)
                FromTotal()
            Else
                miFromIndex = -1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hides the move-right arrow when the selection is cleared, because GetAmountToMove reads
    ''' lvwFrom.SelectedItems(0) and needs a selected row.
    ''' </summary>
    Private Sub lvwFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFrom.SelectedIndexChanged
        ' =========================================================================================
        '   Event:		Change selection effects
        '   Revised:	15 Mar 2020
        ' =========================================================================================
        With lvwFrom
            If .SelectedItems.Count <= 0 Then
                picRight.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Picking a ledger as the destination unchecks all three destination boxes under the guard
    ''' flag, so the ledger row becomes the destination.
    ''' </summary>
    Private Sub lvwTo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTo.MouseClick
        ' ==========================================================================================
        '   Event:		MouseClick
        '   Revised:	20 Jun 2020
        ' ==========================================================================================
        mbIgnoreClick = True
        chkToCheckRegister.Checked = False
        chkToETransfer.Checked = False
        chkToATM.Checked = False
        mbIgnoreClick = False

        If lvwTo.SelectedItems.Count > 0 Then
            miToIndex = lvwTo.SelectedIndices(0)
        Else
            miToIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected center row back out of the list and reselects its source ledger in
    ''' lvwFrom so it can be moved again. The arrow is shown only for non-total rows, so the
    ''' selected index is always below the last index.
    ''' </summary>
    Private Sub picLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLeft.Click
        ' ==========================================================================================
        '   Event:		Move left
        '   Revised:	11 Jan 2008
        ' ==========================================================================================
        Dim lvwx As New C_ListviewMethods
        ' FindInTag locates the source row in lvwFrom by the same Tag that the center row carries.
        Dim iListIndex As Integer = lvwx.FindInTag(lvwFrom, CStr(lvwFrom_List.SelectedItems(0).Tag), True)

        With lvwFrom_List.Items
            picLeft.Visible = False
            ' Removing the total row first does not disturb the next step, because it sits after
            ' the selected row and the selected index does not shift. For rows 0, 1 and the total,
            ' index 2 is removed and then selected index 1.
            .RemoveAt(lvwFrom_List.Items.Count - 1)
            .RemoveAt(lvwFrom_List.SelectedIndices(0))
            lvwFrom.Items(iListIndex).Selected = True
            lvwFrom.Items(iListIndex).EnsureVisible()
            picRight.Visible = True
            FromTotal()
            lvwFrom.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Lets the user choose a stored memo from a list dialog; on OK the first column of the
    ''' selected row replaces the memo text.
    ''' </summary>
    Private Sub picLookUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookUp.Click
        ' ==========================================================================================
        '   Event:		Lookup click
        '   Revised:	10 Jan 2008
        ' ==========================================================================================
        Dim oList As New F_List

        oList.TypeOfList = F_List.ListType.Memos
        Dim Result As DialogResult = oList.ShowDialog
        If Result = System.Windows.Forms.DialogResult.OK Then
            txtMemo.Text = oList.lvwList.SelectedItems(0).SubItems(0).Text
        End If
        oList.Dispose()

        ' -- back to where we were.
        txtMemo.Focus()
    End Sub

    ''' <summary>
    ''' Moving right always asks for the amount, so the user can move part of a ledger's balance.
    ''' </summary>
    Private Sub picRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRight.Click
        ' ==========================================================================================
        '   Event:		Move rigth
        '   Revised:	31 Jul 2020
        ' ==========================================================================================
        GetAmountToMove()
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The value must be an F_MDIMain; CType throws InvalidCastException for any other form type.
    ''' </summary>
    Public WriteOnly Property CallingForm() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            ' ==========================================================================================
            '   Argument	Description
            '   ---------	---------------------------------------------------------------------------
            '   value       The Form that called me.
            '   Purpose:	Set the calling form and load settings.
            '   Created:	11 Jan 2008
            ' ==========================================================================================
            moCF = CType(value, F_MDIMain)
        End Set
    End Property

#End Region

#Region " Functions "

    ''' <summary>
    ''' Records the trimmed memo when it is not blank and the store does not already hold it. The
    ''' memo is added to the live autocomplete list at once and queued in mtNewMemos for the save on
    ''' close.
    ''' </summary>
    Private Sub AddAutoItems()
        ' ==========================================================================================
        '   Event:		Get the current text in the contols that use or add to AutoCompleteCustomSource collections
        '   Revised:	26 Feb 2020
        ' ==========================================================================================
        Dim oArrays As New C_Arrays

        Dim sMemo As String = txtMemo.Text.Trim
        If sMemo.Length > 0 Then
            If moMEMO_COLL.DupMemo(sMemo) = False Then
                moMEMO.Add(sMemo)
                oArrays.AddStringToArray(mtNewMemos, sMemo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the total row. Callers must remove the previous total first; otherwise that row
    ''' would be sorted among the ledgers and its amount added into the new total.
    ''' </summary>
    Private Sub FromTotal()
        ' ==========================================================================================
        '   Purpose:	Total the from panel and add it as a lvwFrom_Listview item
        '   Created:	18 Jan 2007
        '   Revise:		28 Sep 2016
        ' ==========================================================================================
        Dim oMx As New C_StringMethods

        If lvwFrom_List.Items.Count > 0 Then
            ' Sorts the ledger rows by their text, then turns Sorting off so the total row added
            ' below stays at the end instead of being sorted into place.
            lvwFrom_List.Sorting = SortOrder.Ascending
            lvwFrom_List.Sort()
            lvwFrom_List.Sorting = SortOrder.None

            ' -- total the items.
            Dim dTotalAmount As Decimal = 0D
            For iRowNum As Integer = 0 To lvwFrom_List.Items.Count - 1
                ' Adds up each row's second column, parsed from its formatted money text; for
                ' example, "12.50" and "7.25" give 19.75, which is shown with two decimals.
                dTotalAmount += oMx.DecimalFromText(lvwFrom_List.Items(iRowNum).SubItems(1).Text)
            Next
            Dim lvwiFromList As New ListViewItem
            ' Lets the total row's subitems keep their own style rather than taking the item's.
            lvwiFromList.UseItemStyleForSubItems = False

            ' -- Build the listview item.
            With lvwiFromList
                .SubItems(0).Text = "        Total"
                .SubItems.Add(oMx.MoneyFormat(dTotalAmount, True, 2, False))
            End With

            ' -- add it to the listview.
            lvwFrom_List.Items.Add(lvwiFromList)
        End If
    End Sub

    ''' <summary>
    ''' Prompts for how much of the selected ledger to move, with the amount shown in lvwFrom as
    ''' both the default and the maximum, and with negatives refused. It needs a selected row in
    ''' lvwFrom; picRight is made visible only after a row there is selected. On OK, a copy of the
    ''' ledger row with the entered amount is added and the total is rebuilt; on cancel the list is
    ''' left as it was.
    ''' </summary>
    Private Sub GetAmountToMove()
        ' ==========================================================================================
        '   Routine:	GetAmountToMove
        '   Purpose:	See what amount to move
        '   Created:	11 Jan 2008
        '   Revise:		8 May 2017
        ' ==========================================================================================
        Dim oMx As New C_StringMethods
        Dim lvwiMove As ListViewItem
        Dim dMaxAmount As Decimal
        Dim sLeftAmount As String
        Dim dLeftAmount As Decimal
        Dim sNewAmount As String

        lvwiMove = lvwFrom.SelectedItems(0)
        With lvwiMove
            sLeftAmount = .SubItems(1).Text
            dLeftAmount = oMx.DecimalFromText(sLeftAmount)
            dMaxAmount = dLeftAmount
        End With

        ' -- Get the new amount amount to move.
        Dim oBox As New F_NumericInputBox
        oBox.DefaultValue = oMx.MoneyFormat(dMaxAmount, True, 2, False)
        oBox.MaxValue = dMaxAmount
        oBox.FormText = MyBase.Text
        oBox.IconPath = String.Empty
        oBox.Message = "Enter the amount being moved"
        oBox.MinusOK = False
        Dim Result As DialogResult = oBox.ShowDialog
        If Result = System.Windows.Forms.DialogResult.OK Then
            sNewAmount = oBox.txtValue.Text
            ' BeginUpdate holds repainting while the total is removed and rebuilt, until EndUpdate
            ' below.
            lvwFrom_List.BeginUpdate()

            ' -- remove the total line.
            If lvwFrom_List.Items.Count > 0 Then
                lvwFrom_List.Items.RemoveAt(lvwFrom_List.Items.Count - 1)
            End If

            ' -- add the new from item.
            Dim lviNewItem As New ListViewItem
            lviNewItem = CType(lvwiMove.Clone, ListViewItem)
            lviNewItem.Group = lvwiMove.Group
            ' The entered text is parsed and reformatted so the row uses the same two-decimal
            ' money format that FromTotal sums.
            lviNewItem.SubItems(1).Text = oMx.MoneyFormat(oMx.DecimalFromText(sNewAmount), True, 2, False)
            lvwFrom_List.Items.Add(lviNewItem)

            ' -- add the total line.
            FromTotal()
            lvwFrom_List.EndUpdate()
            picRight.Visible = False
        End If
        oBox.Dispose()
    End Sub

    ''' <summary>
    ''' Moves one center row's amount from its ledger to the ledger selected in lvwTo, as a
    ''' withdrawal on the source and a matching addition on the destination, then saves. Ledgers are
    ''' reloaded from the file on each call, so each row is written and saved on its own.
    ''' </summary>
    Private Sub MoveLedgerToLedger(ByVal FromItem As ListViewItem)
        ' ==========================================================================================
        '   Routine:	MoveLedgerToLedger
        '   Purpose:	Move the money from one ledger to another
        '   Created:	14 Feb 2007
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        Dim oLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        ' Ledgers are matched by the Tag held on the listview rows.
        Dim iIndex As Integer = oLedgers.IndexOf(CStr(FromItem.Tag))
        Dim oFromLedger As C_Ledger = oLedgers.Item(iIndex)

        Dim lvwToItem As ListViewItem = lvwTo.SelectedItems(0)
        Dim iToIndex As Integer = oLedgers.IndexOf(lvwToItem.Tag.ToString)
        Dim oToLedger As C_Ledger = oLedgers.Item(iToIndex)


        ' -- get data to report back to the ledgers.
        Dim oParent_FromLedger As New C_Ledger_Parent_Name(FromItem, oFromLedger.ParentKey)

        ' One C_Ledger_Parent_Name object is read twice: first for the source name, then, after it
        ' is pointed at the destination row and parent key, for the destination name used in the
        ' descriptions.
        Dim sFromParent As String = oParent_FromLedger(oFromLedger.TypeOfLedger)
        oParent_FromLedger.ListviewControl = lvwToItem

        ' -- get destination ledger.
        oParent_FromLedger.ParentKey = oToLedger.ParentKey
        Dim sToParent As String = oParent_FromLedger(oToLedger.TypeOfLedger)

        ' -- money to move out of ledger
        Dim sOutgoCategoryKey As String = String.Empty
        ' The amount comes from the center row's text, which can be less than the ledger's balance
        ' when the user entered a partial amount.
        Dim dAmount As Decimal = (New C_StringMethods).DecimalFromText(FromItem.SubItems(1).Text)
        Dim oTrans As New C_Ledgers_Transaction
        oTrans.Amount = dAmount
        oTrans.Description = "Move to " & sToParent
        oTrans.Memo = txtMemo.Text
        oTrans.TransactionDate = dtpEntryDate.Value
        oTrans.OutgoCategoryKey = sOutgoCategoryKey

        ' -- money coming into the account
        oTrans.TransType = M_Enums.LedgerTransType.Withdraw
        Dim oTransTo As New C_Ledgers_Transaction
        With oTransTo
            .Amount = dAmount
            .Description = "Move from " & sFromParent
            .Memo = txtMemo.Text
            .TransactionDate = dtpEntryDate.Value
            ' Money arriving in the spending money ledger gets the outgo category key "X"; other
            ' destinations leave it unset.
            If oToLedger.ParentKey = M_Members.strSPENDING_MONEY_KEY Then
                .OutgoCategoryKey = "X"
            End If
            .TransType = M_Enums.LedgerTransType.Add
        End With

        ' -- move money to new ledger.
        oFromLedger.AddTransaction(oTrans)
        oLedgers.Item(iIndex) = oFromLedger
        oToLedger.AddTransaction(oTransTo)
        oLedgers.Item(iToIndex) = oToLedger

        oLedgers.Save()
    End Sub

    ''' <summary>
    ''' Records only a withdrawal on the source ledger; this routine writes no check register entry.
    ''' </summary>
    Private Sub MoveToCheckRegister(ByVal FromItem As ListViewItem)
        ' ==========================================================================================
        '   Routine:	MoveToCheckRegister
        '   Purpose:	Move the money from one ledger to the check register
        '   Created:	14 Feb 2007
        '   Revised:	26 Feb 2020
        ' ==========================================================================================
        Dim oLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim iIndex As Integer = oLedgers.IndexOf(FromItem.Tag.ToString)
        Dim oLedger As C_Ledger = oLedgers.Item(iIndex)

        ' -- money to remove from the ledger
        Dim sOutgoCategoryKey As String = String.Empty
        Dim dAmount As Decimal = (New C_StringMethods).DecimalFromText(FromItem.SubItems(1).Text)
        Dim oTrans As New C_Ledgers_Transaction
        oTrans.Amount = dAmount
        oTrans.Description = "Move to Check Register (or other record)"
        oTrans.Memo = txtMemo.Text
        oTrans.TransactionDate = dtpEntryDate.Value
        oTrans.OutgoCategoryKey = sOutgoCategoryKey
        oTrans.TransType = M_Enums.LedgerTransType.Withdraw

        ' -- move money to check register.
        oLedger.AddTransaction(oTrans)
        oLedgers.Item(iIndex) = oLedger
        oLedgers.Save()
    End Sub

    ''' <summary>
    ''' Withdraws the amount from the ledger, then writes two transaction register entries with the
    ''' same amount: an addition marked cleared on the entry date, and a withdrawal described by
    ''' Destination. The two entries cancel out, so the register shows the money passing through
    ''' without a net change. Destination is the fixed text passed from SavedOK.
    ''' </summary>
    Private Sub MoveToETransfer(ByVal FromItem As ListViewItem, ByVal Destination As String)
        ' ==========================================================================================
        '   Routine:	MoveToETransfer
        '   Argument	Description
        '   ---------	-----------------------------------------------------------------------------
        '   FromItem	The from listviewitem
        '   Destination Who is getting the money
        '   Purpose:	Move the money from the ledger through the transaction register
        '   Created:	15 Feb 2007
        '   Revised:	26 Feb 2020
        ' ==========================================================================================
        Dim oLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim iIndex As Integer = oLedgers.IndexOf(FromItem.Tag.ToString)
        Dim oLedger As C_Ledger = oLedgers.Item(iIndex)

        ' -- money to remove from the ledger
        Dim sOutgoCategoryKey As String = String.Empty
        Dim dAmount As Decimal = (New C_StringMethods).DecimalFromText(FromItem.SubItems(1).Text)
        Dim oTrans As New C_Ledgers_Transaction
        oTrans.Amount = dAmount
        oTrans.Description = "Move to transaction register"
        oTrans.Memo = Destination
        oTrans.TransactionDate = dtpEntryDate.Value
        oTrans.OutgoCategoryKey = sOutgoCategoryKey
        oTrans.TransType = M_Enums.LedgerTransType.Withdraw

        ' -- move money to new ac count or whatever.
        oLedger.AddTransaction(oTrans)
        oLedgers.Item(iIndex) = oLedger
        oLedgers.Save()

        ' -- add it to the check register.
        Dim oEntry As New C_Transaction_Register_Entry
        oEntry.Amount = dAmount
        oEntry.Description = "Move from " & FromItem.SubItems(0).Text
        oEntry.Memo = Destination
        oEntry.EntryDate = dtpEntryDate.Value
        ' Only the incoming entry gets a cleared date; the outgoing one leaves DateCleared unset.
        oEntry.DateCleared = dtpEntryDate.Value
        oEntry.TransType = M_Enums.LedgerTransType.Add
        ' The register is loaded once here, and both entries are saved together below.
        Dim oEntries As New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
        oEntries.Add(oEntry)

        ' -- Remove money from check register.
        Dim oEntry2 As New C_Transaction_Register_Entry
        oEntry2.Amount = dAmount
        oEntry2.Description = Destination
        oEntry2.Memo = txtMemo.Text
        oEntry2.EntryDate = dtpEntryDate.Value
        oEntry2.TransType = M_Enums.LedgerTransType.Withdraw
        oEntries.Add(oEntry2)
        oEntries.Save()
    End Sub

    ''' <summary>
    ''' Fills the source list and the destination list with ledgers, using two separate populators
    ''' that differ only in their boolean arguments.
    ''' </summary>
    Private Sub PopulateLedgerListview()
        ' ==========================================================================================
        '   Purpose:	Fill the Ledger listview with ledgers
        '   Created:	10 Jan 2008
        ' ==========================================================================================
        ' -- The from
        Dim oLedgers As New C_Populate_Ledger_Listview
        Dim lvw As ListView = lvwFrom
        oLedgers.AddListviewControl(lvw, True, False)
        ' CType requires the control to be a C_FlashFreeListview; any other type throws
        ' InvalidCastException.
        lvwFrom = CType(lvw, You_Need_A_Cash_Plan.C_FlashFreeListview)
        oLedgers.AddGroups()
        oLedgers.ListLedgers(False)

        ' -- the to
        Dim oLedgers_To As New C_Populate_Ledger_Listview
        lvw = lvwTo
        oLedgers_To.AddListviewControl(lvw, True, True)
        lvwTo = CType(lvw, You_Need_A_Cash_Plan.C_FlashFreeListview)
        oLedgers_To.AddGroups()
        oLedgers_To.ListLedgers(True)
    End Sub

    ''' <summary>
    ''' Checks, in this order, that at least one ledger is in the center list, that a destination is
    ''' chosen, that no listed ledger is also the destination, and that the user confirms. It then
    ''' moves each ledger row and records the memo. Returns True only when the moves ran; every
    ''' failure jumps to ExitHere with False.
    ''' </summary>
    Private Function SavedOK() As Boolean
        ' ==========================================================================================
        '   Routine:	SavedOK
        '   Argument	Description
        '   ----------	----------------------------------------------------------------------------
        '   Returns     True/False
        '   Purpose:	Check the entries and move the money
        '   Created:	8 Feb 2007
        '   Revised:	5 Jul 2020
        ' ==========================================================================================
        Dim bOK As Boolean = False

        ' The list holds the ledgers plus the total row, so a count of 1 means only the total is
        ' present.
        If lvwFrom_List.Items.Count <= 1 Then
            Dim dialogerror As New C_DisplayError("Add at least one ledger to the center list", "Error", False)
            lvwFrom.Focus()
            dialogerror = Nothing
            GoTo ExitHere
        End If

        ' A ledger in lvwTo is required only when none of the three boxes is checked.
        If chkToATM.Checked = False AndAlso chkToCheckRegister.Checked = False AndAlso chkToETransfer.Checked = False Then
            If lvwTo.SelectedItems.Count <= 0 Then
                Dim dialogerror As New C_DisplayError("Select where the consolidated money is going to / through", "Error", False)
                lvwTo.Focus()
                dialogerror = Nothing
                GoTo ExitHere
            End If
        End If

        ' -- looking for the same ledgers in the list
        If lvwTo.SelectedItems.Count > 0 AndAlso chkToATM.Checked = False AndAlso chkToCheckRegister.Checked = False AndAlso chkToETransfer.Checked = False Then
            ' Stops at Count - 2 to skip the trailing total row; this same-ledger check applies
            ' only when the destination is a ledger.
            For iCount As Integer = 0 To lvwFrom_List.Items.Count - 2
                If lvwFrom_List.Items(iCount).Tag.ToString = lvwTo.SelectedItems(0).Tag.ToString Then
                    ' The matching row is selected and the move-back arrow shown, so the user can
                    ' take it out of the list.
                    picLeft.Visible = True
                    Dim dialogerror As New C_DisplayError("Money cannot be moved from and to the same ledger", "Error", False)
                    lvwFrom_List.Items(iCount).Selected = True
                    lvwFrom_List.Focus()
                    dialogerror = Nothing
                    GoTo ExitHere
                End If
            Next
        End If

        ' -- all's ok. move the money
        With New C_FormMethods
            ' Declining the confirmation returns False without moving anything.
            If Not .UserIsSerious("Move the amounts from the listed ledgers to the selected destination?", "Serious?", False, True) Then
                dtpEntryDate.Focus()
                GoTo ExitHere
            End If
        End With

        ' -- money coming out.
        If chkToCheckRegister.Checked = True Then
            For iListViewRow As Integer = 0 To lvwFrom_List.Items.Count - 2
                MoveToCheckRegister(lvwFrom_List.Items(iListViewRow))
            Next
        ElseIf chkToETransfer.Checked = True Then
            For iListViewRow As Integer = 0 To lvwFrom_List.Items.Count - 2
                MoveToETransfer(lvwFrom_List.Items(iListViewRow), "An Online Destination")
            Next
        ElseIf chkToATM.Checked = True Then
            For iListViewRow As Integer = 0 To lvwFrom_List.Items.Count - 2
                MoveToETransfer(lvwFrom_List.Items(iListViewRow), "An ATM")
            Next
        Else
            ' With no box checked, each row goes to the ledger selected in lvwTo, which the checks
            ' above required.
            For iListViewRow As Integer = 0 To lvwFrom_List.Items.Count - 2
                MoveLedgerToLedger(lvwFrom_List.Items(iListViewRow))
            Next
        End If

        ' -- get array.
        AddAutoItems()

        ' The memo is recorded only after every row has been moved.
        bOK = True

ExitHere:

        SavedOK = bOK
    End Function

#End Region

End Class
