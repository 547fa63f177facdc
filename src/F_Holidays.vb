' Lists the holidays kept in the holiday events file, showing each one's yearly observance and how
' many incomes and bills use it, and lets the user add, edit, delete, clear, reorder and print
' them. Reordering by arrow keys, the up and down buttons or drag and drop changes only the
' listview and sets mbListChanged. UpdateListorder writes the on-screen order back to the file
' before adding, editing, printing or deleting a single holiday, and on closing if the user
' chooses Yes. Deleting purges the holiday key from the incomes and bills files before the holiday
' itself goes. The caller can read mbChangesMade through ChangesMade.
Option Explicit On
Imports System.IO
Public Class F_Holidays
    Inherits Form
    'This form allows the user to maintain his list of holidays.
    'Dimension constants and variables
    Private mbChangesMade As Boolean = False 'Used to exit the form
    ''' <summary>
    ''' Read by the KeyPress handler: while set, one character is swallowed and the flag is then
    ''' cleared.
    ''' </summary>
    Private mbKeyHandled As Boolean 'Used by the keyboard handler

    ''' <summary>
    ''' True when the listview order may differ from the order saved in the file. Only
    ''' UpdateListorder clears it. Adds and deletes set it as well, so closing still prompts.
    ''' </summary>
    Private mbListChanged As Boolean = False 'Used for print and save changes
    ''' <summary>
    ''' Source index captured at ItemDrag; miToIndex comes from the hit test at MouseUp.
    ''' </summary>
    Private miFromIndex As Integer 'Used for drag/drop
    Private miToIndex As Integer 'Used for drag/drop
    ''' <summary>
    ''' Stays True from ItemDrag until MouseUp or MouseLeave and drives the cursor shape in between.
    ''' </summary>
    Private mbDragging As Boolean = False 'Used to change the cursor

    Private Sub F_Holidays_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        'Ask the user whether to keep the changes

        If mbChangesMade OrElse mbListChanged Then
            ' The prompt appears only if something changed since the form opened or since the last
            ' order save.
            Dim loResult As DialogResult = MessageBox.Show("Save changes?", "Holidays",
                                                           MessageBoxButtons.YesNoCancel,
                                                           MessageBoxIcon.Question,
                                                           MessageBoxDefaultButton.Button1)
            ' Yes saves the listview order. No closes without saving the order, though adds, edits
            ' and deletes were already written by their own routines. Cancel keeps the form open.
            Select Case loResult
                Case Windows.Forms.DialogResult.Yes
                    UpdateListorder()
                Case Windows.Forms.DialogResult.Cancel
                    Dim loLVM As C_ListviewMethods = New C_ListviewMethods
                    loLVM.ClearFocus(lvwHolidays)
                    e.Cancel = True
            End Select
        End If

    End Sub
    Private Sub F_Holidays_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        'Keyboard handler

        Select Case e.KeyCode
            Case Keys.Up
                ' Suppressing the key press makes Up and Down reorder the selected holiday and
                ' Escape close the form, instead of the key being passed on as ordinary input.
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close()
        End Select

    End Sub
    Private Sub F_Holidays_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        ' Only the one KeyPress that follows is swallowed, because the flag is cleared here.
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If

    End Sub
    Private Sub F_Holidays_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Buttons are configured after the list is filled. A freshly filled list has no selection,
        ' so the four selection-dependent buttons start disabled.
        ResizeColumns()
        PopulateListview()
        ConfigureButtons()

    End Sub
    Private Sub lvwHolidays_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles lvwHolidays.ItemDrag

        ' The drag source is the first selected row.
        miFromIndex = lvwHolidays.SelectedIndices(0)
        mbDragging = True

    End Sub
    Private Sub lvwHolidays_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lvwHolidays.MouseLeave

        ' Leaving the list during a drag abandons it: the cursor is reset and no item moves.
        If mbDragging Then
            mbDragging = False
            Dim loForm As C_FormMethods = New C_FormMethods
            loForm.TurnOnArrow()
            Dim loLVM As C_ListviewMethods = New C_ListviewMethods
            loLVM.ClearFocus(lvwHolidays)
        End If

    End Sub
    Private Sub lvwHolidays_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwHolidays.MouseMove

        If mbDragging Then
            Dim loForm As C_FormMethods = New C_FormMethods
            loForm.TurnOnMove()
        End If

    End Sub
    Private Sub lvwHolidays_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwHolidays.MouseUp

        If mbDragging Then
            Dim loForm As C_FormMethods = New C_FormMethods
            loForm.TurnOnArrow()
            mbDragging = False
            ' If the mouse is released over an empty part of the list, Item is Nothing and reading
            ' its Index throws. The empty Catch then ends the drag with nothing moved.
            Dim loHitTest As ListViewHitTestInfo = lvwHolidays.HitTest(New Point(e.X, e.Y))
            Try
                miToIndex = loHitTest.Item.Index
                Dim loLVM As C_ListviewMethods = New C_ListviewMethods
                ' The flags change only when DragItem reports that the item actually moved.
                Dim lbItemMoved As Boolean = loLVM.DragItem(lvwHolidays, miFromIndex, miToIndex)
                If lbItemMoved Then
                    mbChangesMade = True
                    mbListChanged = True
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
    Private Sub lvwHolidays_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwHolidays.DoubleClick
        EditStart()
    End Sub
    Private Sub lvwHolidays_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwHolidays.SelectedIndexChanged
        ConfigureButtons()
    End Sub
    Private Sub lvwHolidays_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwHolidays.SizeChanged
        ResizeColumns()
    End Sub
    Private Sub picClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picClear.Click
        ClearIt()
    End Sub
    Private Sub picDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picDown.Click
        MoveDown()
    End Sub
    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picEdit.Click
        EditStart()
    End Sub
    Private Sub picNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picNew.Click
        AddNew()
    End Sub
    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub
    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picTrash.Click
        TrashIt()
    End Sub
    Private Sub picUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picUp.Click
        MoveUp()
    End Sub

    ''' <summary>
    ''' Lets the caller learn whether the holidays, incomes or bills may have changed while the form
    ''' was open.
    ''' </summary>
    ReadOnly Property ChangesMade() As Boolean
        Get

            Return mbChangesMade

        End Get
    End Property
    Private Sub AddNew()

        'Add a new holiday

        If mbListChanged Then
            ' PopulateListview reloads from the file after the dialog, so any unsaved reordering
            ' is written first or it would be lost.
            UpdateListorder()
        End If

        Dim loForm As F_Holiday = New F_Holiday()
        loForm.Mode = M_Enums.EventMode.NewEvent
        If loForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mbChangesMade = True
            ' A new holiday changes the list, so closing the form will prompt.
            mbListChanged = True
            PopulateListview()
        End If


        ConfigureButtons()

        'Remove the text highlight from the textboxes.
        lvwHolidays.Focus()
        Try
            Dim loLVM As C_ListviewMethods = New C_ListviewMethods
            loLVM.ClearFocus(lvwHolidays)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ClearIt()

        'Delete all holidays

        Dim loForm As C_FormMethods
        loForm = New C_FormMethods
        Dim loStringBuilder As C_StringBuilder
        loStringBuilder = New C_StringBuilder

        loStringBuilder.AppendString("All listed holidays will be permanently deleted")
        loStringBuilder.AppendString(vbNewLine)
        loStringBuilder.AppendString("and removed whereever assigned to an Income or Bill")
        ' If the user declines, the method leaves before any file is touched.
        If loForm.UserIsSerious(Me, loStringBuilder.FullText, "Serious?", True, True) = False Then
            lvwHolidays.Focus()
            Exit Sub
        End If
        loStringBuilder = Nothing

        loForm.TurnOnHourglass()

        Dim loIncomes As C_Incomes = New C_Incomes(gtApp_Incomes_Path)

        Dim loBills As C_Bills = New C_Bills(gtApp_Bills_Path)

        Dim liIncomeCount As Integer = 0
        Dim liBillCount As Integer = 0
        Dim lbDeleteIncome As Boolean = False
        Dim lbDeleteBill As Boolean = False
        Dim lsHolidayKey As String = String.Empty
        ' The income and bill counts are read back from columns 2 and 3 as displayed. For example,
        ' a row showing "3" under Incomes has its key purged from the incomes file.
        For Each loItem As ListViewItem In lvwHolidays.Items
            ' HolidayCount shows zero as a single space, which Trim turns into an empty string, so
            ' the row counts as 0.
            If loItem.SubItems(2).Text.Trim.Length <= 0 Then
                liIncomeCount = 0
            Else
                liIncomeCount = Convert.ToInt32(loItem.SubItems(2).Text)
            End If
            If loItem.SubItems(3).Text.Trim.Length <= 0 Then
                liBillCount = 0
            Else
                liBillCount = Convert.ToInt32(loItem.SubItems(3).Text)
            End If
            lsHolidayKey = loItem.Tag.ToString

            If liIncomeCount > 0 Then
                loIncomes.DeleteHoliday(lsHolidayKey)
                lbDeleteIncome = True
            End If
            If liBillCount > 0 Then
                loBills.DeleteHoliday(lsHolidayKey)
                lbDeleteBill = True
            End If
        Next loItem
        ' Each file is saved at most once, and only if at least one holiday was purged from it.
        If lbDeleteIncome Then
            loIncomes.Save()
        End If
        If lbDeleteBill Then
            loBills.Save()
        End If
        loIncomes = Nothing
        loBills = Nothing

        Try
            ' The whole holidays file is removed rather than emptied entry by entry.
            File.Delete(gtApp_Holiday_Events_Path)
        Catch ex As Exception
            ' The incomes and bills were already saved before this point. On failure the method
            ' returns without reloading the list or setting the flags.
            Dim loMessage As C_DisplayError = New C_DisplayError("Unable to delete the holidays file" & vbNewLine & vbNewLine &
                                                                 ex.Message, "Error", False)
            lvwHolidays.Focus()
            loForm.TurnOnArrow()
            Exit Sub
        End Try

        PopulateListview()
        mbChangesMade = True
        mbListChanged = True
        lvwHolidays.Focus()

        loForm.TurnOnArrow()

    End Sub
    Private Sub ConfigureButtons()

        'This routine turns the buttons on or off.

        If lvwHolidays.SelectedIndices.Count > 0 Then
            ' Up, Down, Edit and Trash all need a selected row, so they follow whether anything is
            ' selected. New, Clear and Print are not changed here.
            picUp.Enabled = True
            picDown.Enabled = True
            picEdit.Enabled = True
            picTrash.Enabled = True
        Else
            picUp.Enabled = False
            picDown.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        End If

    End Sub
    Private Sub EditStart()

        'Edit a holiday

        If mbListChanged Then
            ' Editing reloads the list from the file afterwards, so unsaved ordering is written
            ' first.
            UpdateListorder()
        End If

        EditItem()

    End Sub
    Private Sub EditItem()

        'This routine handles editing an listview item and looping through the editing forms.
        Dim loEdit As F_Holiday
        loEdit = New F_Holiday
        loEdit.Mode = M_Enums.EventMode.EditEvent
        ' The dialog finds the holiday by the key stored in the row's Tag. A selected row must
        ' exist; the Edit button is enabled only when one does.
        loEdit.EditKey = CStr(lvwHolidays.SelectedItems(0).Tag)
        If loEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            mbChangesMade = True
            ' mbListChanged is not set here, because the reload keeps the order already saved in
            ' the file.
            PopulateListview()
        End If

        ConfigureButtons()

        'Remove the text highlight from the textboxes.
        lvwHolidays.Focus()

    End Sub
    ''' <summary>
    ''' For example, 2 gives "2" and 0 gives " ". The single space reads as blank in the count
    ''' columns and counts as zero in ClearIt.
    ''' </summary>
    Private Function HolidayCount(ByVal Count As Integer) As String

        'This routine is called when the listview is populated. When there
        'is a count > 0 for Bills or Incomes
        'the count is displayed. If it is 0, a blank is returned.

        If Count > 0 Then
            Return Count.ToString
        Else
            Return " "
        End If

    End Function
    Private Sub MoveDown()

        'This subroutine moves the selected holiday down the list
        'of holidays. Focus is retained on the selected holiday.

        Dim loListviewMethods As C_ListviewMethods = New C_ListviewMethods

        'change some flags if it moves
        Dim lbItemMoved As Boolean = loListviewMethods.MoveItemDown(lvwHolidays)
        ' The flags change only when a move actually happened.
        If lbItemMoved Then
            mbChangesMade = True
            mbListChanged = True
        End If
        ' Focus returns to the list before ClearFocus, so the keyboard keeps working on the list
        ' after a button click.
        lvwHolidays.Focus()
        loListviewMethods.ClearFocus(lvwHolidays)


    End Sub
    Private Sub MoveUp()

        'This subroutine moves the selected holiday up the list
        'of holidays. Focus is retained on the selected holiday.

        Dim loListviewMethods As C_ListviewMethods = New C_ListviewMethods

        'change some flags if it moves
        Dim lbItemMoved As Boolean = loListviewMethods.MoveItemUp(lvwHolidays)
        If lbItemMoved Then
            mbChangesMade = True
            mbListChanged = True
        End If
        lvwHolidays.Focus()
        loListviewMethods.ClearFocus(lvwHolidays)

    End Sub
    ''' <summary>
    ''' Rows are rebuilt from the file in its saved order. The columns are name, observance text,
    ''' income count and bill count. Tag holds the holiday key that later lookups use.
    ''' </summary>
    Private Sub PopulateListview()

        'Fill the listview

        lvwHolidays.BeginUpdate()
        lvwHolidays.Items.Clear()
        Dim loHolidays As C_Holidays
        loHolidays = New C_Holidays(gtApp_Holiday_Events_Path)

        Dim loIncomes As C_Incomes
        loIncomes = New C_Incomes(gtApp_Incomes_Path)

        Dim loBills As C_Bills
        loBills = New C_Bills(gtApp_Bills_Path)

        Dim loHoliday As C_Holiday
        loHoliday = New C_Holiday
        Dim loPatternInterpreter As C_Pattern_Interpreter
        loPatternInterpreter = New C_Pattern_Interpreter

        For liIndex As Integer = 0 To loHolidays.Count - 1
            loHoliday = loHolidays.Item(liIndex)
            ' InterpretYearly fills HappensOn, which the next lines read. The same interpreter is
            ' reused, so each call replaces the previous holiday's result.
            loPatternInterpreter.InterpretYearly(loHoliday.Pattern, True, loHoliday.NumberDays, loHoliday.ObserveOnWeekend, loHoliday.NextObservance, 0)
            Dim loFT As ListViewItem = New ListViewItem
            With loFT
                .SubItems(0).Text = loHoliday.Name
                .SubItems.Add(loPatternInterpreter.HappensOn)
                ' CountOfHoliday of the incomes collection is given the holiday key and
                ' gives the number of incomes that use it.
                .SubItems.Add(HolidayCount(loIncomes.CountOfHoliday(loHoliday.Key)))
                .SubItems.Add(HolidayCount(loBills.CountOfHoliday(loHoliday.Key)))
                ' The key in Tag, not the row position, is what ties a row back to its holiday,
                ' income and bill records.
                .Tag = loHoliday.Key
            End With
            lvwHolidays.Items.Add(loFT)
            loFT = Nothing
        Next liIndex
        lvwHolidays.EndUpdate()

    End Sub
    Private Sub PrintIt()

        'Print the listview

        If mbListChanged Then
            UpdateListorder()
        End If

        'ask user how much of the listview to print
        Dim loSourceListView As ListView = New ListView
        ' A separate ListView is built for printing so the displayed list stays unchanged. Yes
        ' copies all four columns and clones every row. No copies only the name and observance
        ' columns and rebuilds each row with those two texts. Cancel returns without printing.
        Select Case MessageBox.Show("Include the Incomes and Bills columns?", "Print/Save",
                                    MessageBoxButtons.YesNoCancel,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1)
            Case Windows.Forms.DialogResult.Yes
                For liColumn As Integer = 0 To 3
                    loSourceListView.Columns.Add(lvwHolidays.Columns.Item(liColumn).Clone)
                    loSourceListView.Columns(liColumn).Width = lvwHolidays.Columns(liColumn).Width
                Next
                For Each loListviewItem As ListViewItem In lvwHolidays.Items
                    loSourceListView.Items.Add(loListviewItem.Clone)
                Next
            Case Windows.Forms.DialogResult.No
                For liColumn As Integer = 0 To 1
                    loSourceListView.Columns.Add(lvwHolidays.Columns.Item(liColumn).Clone)
                    loSourceListView.Columns(liColumn).Width = lvwHolidays.Columns(liColumn).Width
                Next
                For Each loListviewItem As ListViewItem In lvwHolidays.Items
                    Dim loFT As ListViewItem = New ListViewItem
                    With loFT
                        .SubItems(0).Text = loListviewItem.SubItems(0).Text
                        .SubItems.Add(loListviewItem.SubItems(1).Text)
                    End With
                    loSourceListView.Items.Add(loFT)
                Next
            Case Windows.Forms.DialogResult.Cancel
                lvwHolidays.Focus()
                Exit Sub

        End Select

        'build String
        Dim loHeading As C_StringBuilder = New C_StringBuilder
        ' The heading holds the form title, the data set name and today's date. The same text
        ' becomes the print document's name.
        loHeading.AppendString(Me.Text)
        loHeading.AppendString(vbNewLine)
        loHeading.AppendString("Checking Account: ")
        loHeading.AppendString(gtCurrentDataSetName)
        loHeading.AppendString(vbNewLine)
        loHeading.AppendString(Now.ToShortDateString)
        'build the printwindow text
        Dim loStringToPrint As String = loHeading.FullText
        Dim loPrint As C_FormMethods = New C_FormMethods
        ' When this returns False, nothing is printed and only focus is restored.
        If loPrint.GetPrintParameters(Me, loStringToPrint, True) Then
            'Get setup information
            Dim loConvert As C_ConvertListviewToListbox
            loConvert = New C_ConvertListviewToListbox(loSourceListView, LocalINIValues.PrintColumnSpacing,
                                                                         LocalINIValues.PrintFontSize, True)
            Dim loPrintSource As C_Print_Source = New C_Print_Source(loConvert.Listbox(False))
            loConvert = Nothing

            'Assign the strings to print
            loPrintSource.HeaderText = loStringToPrint
            loPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
            loPrintSource.FooterText = gtPreparedWith
            'Print the info
            Dim loPreview As F_Print_Window = New F_Print_Window
            loPreview.DocumentName = loStringToPrint
            loPreview.Go(loPrintSource, Me)
            'Tidy up
            lvwHolidays.Focus()
        Else
            lvwHolidays.Focus()
        End If


    End Sub
    Private Sub ResizeColumns()

        Dim loLVM As C_ListviewMethods = New C_ListviewMethods
        ' Only column 1, the observance text, is resized. This happens on load and whenever the
        ' list changes size.
        loLVM.ResizeColumn(lvwHolidays, 1)
    End Sub
    Private Sub TrashIt()

        'Delete a holiday

        If mbListChanged Then
            UpdateListorder()
        End If

        ' A selected row must exist; the Trash button is enabled only when one does.
        Dim loListviewItem As ListViewItem = lvwHolidays.SelectedItems(0)

        Dim liCount As Integer = 0 'holds number of times holiday is assigned as an income or bill
        Dim loStringMethods As C_StringMethods = New C_StringMethods

        ' The displayed income and bill counts in columns 2 and 3 are added up only to choose the
        ' warning text. For example, "2" and " " give 2, which selects the longer message.
        For liIndex As Integer = 2 To 3
            liCount = liCount + CInt(loStringMethods.DecimalFromText(loListviewItem.SubItems(liIndex).Text))
        Next
        Dim loForm As C_FormMethods
        loForm = New C_FormMethods
        If liCount <= 0 Then
            'Remind user that nothing will happen if he decides to delete a holiday
            'that has not been assigned to an income or bill. Yeah,
            'its a dumb idea, but you never know.
            If loForm.UserIsSerious(Me, "The " & loListviewItem.SubItems(0).Text & " holiday will be permanently deleted", "Serious?", True, True) = False Then
                lvwHolidays.Focus()
                Exit Sub
            End If
        Else
            'holiday has been assigned as an income or bill
            Dim loStringBuilder As C_StringBuilder = New C_StringBuilder
            loStringBuilder.AppendString("The ")
            loStringBuilder.AppendString(loListviewItem.SubItems(0).Text)
            loStringBuilder.AppendString(" holiday will be permanently deleted")
            loStringBuilder.AppendString(vbNewLine)
            loStringBuilder.AppendString("and removed whereever assigned to an Income or Bill")
            If loForm.UserIsSerious(Me, loStringBuilder.FullText, "Serious?", True, True) = False Then
                lvwHolidays.Focus()
                Exit Sub
            End If
            loStringBuilder = Nothing
        End If

        loForm.TurnOnHourglass()

        'Purge Holiday from from Incomes
        Dim lsHolidayKey As String
        ' After confirmation the key is purged from incomes, then bills, then the holidays file,
        ' and each file is saved at once. The incomes and bills are purged even when the count was
        ' zero.
        lsHolidayKey = CStr(loListviewItem.Tag)
        Dim loIncomes As C_Incomes = New C_Incomes(gtApp_Incomes_Path)
        loIncomes.DeleteHoliday(lsHolidayKey)
        loIncomes.Save()

        'Purge holiday from Bills
        Dim loBills As C_Bills = New C_Bills(gtApp_Bills_Path)
        loBills.DeleteHoliday(lsHolidayKey)
        loBills.Save()

        'Purge holiday from file
        Dim loHolidays As C_Holidays = New C_Holidays(gtApp_Holiday_Events_Path)
        loHolidays.RemoveByKey(lsHolidayKey)
        loHolidays.Save()

        'change some flags
        mbChangesMade = True
        mbListChanged = True
        'redraw the listview
        PopulateListview()

        ConfigureButtons()

        'Remove the text highlight from the textboxes.
        lvwHolidays.Focus()

        loForm.TurnOnArrow()

    End Sub
    ''' <summary>
    ''' Loads the file fresh and gives each holiday a ListOrder equal to its row's position. For
    ''' example, a holiday shown in the third row gets ListOrder 2. The collection is then sorted,
    ''' saved, and mbListChanged is cleared.
    ''' </summary>
    Private Sub UpdateListorder()

        'This routine is called when the user quits the form.
        'This preserves the order in which the holidays
        'were arranged in the form.

        Dim loForm As C_FormMethods = New C_FormMethods
        loForm.TurnOnHourglass()

        Dim loHolidays As C_Holidays = New C_Holidays(gtApp_Holiday_Events_Path)
        Dim loHoliday As C_Holiday = New C_Holiday
        Dim liListorder As Integer
        For Each loItem As ListViewItem In lvwHolidays.Items
            ' The default indexer takes a key and returns the holiday's position in the
            ' collection, which Item then uses.
            liListorder = loHolidays(CStr(loItem.Tag))
            loHoliday = loHolidays.Item(liListorder)
            loHoliday.ListOrder = loItem.Index
            ' The updated holiday is stored back at the same position.
            loHolidays.Item(liListorder) = loHoliday
        Next
        ' Sorting before saving makes the file order match the display, and PopulateListview
        ' relies on that order when it reloads.
        loHolidays.SortByListOrder()
        loHolidays.Save()
        mbListChanged = False

        loForm.TurnOnArrow()

    End Sub


End Class
