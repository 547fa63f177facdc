''' <summary>
''' Helper routines that work on a WinForms ListView passed in by the caller: finding, selecting,
''' checking, colouring, reordering, sizing and sorting its items. The public finders (Find,
''' FindNext and FindInTag) all go through DoFind or DoFindNext and then the shared Search loop,
''' which does substring matching over Tag and subitem text. DragItem moves an item by repeating the
''' single-step MoveItem. Sort fills a value array and a parallel array of original item indices,
''' passes both to a type-specific sorter, and then rebuilds the Items collection in the resulting
''' index order. Two fields carry state between calls: the result of SelectItemByTag, and the
''' message of the last exception that was caught.
''' </summary>
Public Class C_ListviewMethods
    ''' <summary>
    ''' Set only by SelectItemByTag and read back through the ItemFound property, so it reflects the
    ''' most recent tag selection only.
    ''' </summary>
    Private mbItemFound As Boolean = False
    ''' <summary>
    ''' Holds the message of the last exception caught by the Item property or by the item rebuild
    ''' in Sort. Item, Search and SetChecking reset it to empty before they run.
    ''' </summary>
    Private mtErrorMsg As String = String.Empty
    ''' <summary>
    ''' Chooses how Sort parses the text in the sort column before comparing values. Sort forces
    ''' StringCol when the column index is -1, which means sorting by Tag.
    ''' </summary>
    Public Enum ListviewColType
        DateCol
        IntegerCol
        SingleCol
        StringCol
        DecimalCol
    End Enum
    ''' <summary>
    ''' ItemArray treats a cell whose text is exactly this one space as empty.
    ''' </summary>
    Private Const strSPACE As String = " "

    ''' <summary>
    ''' Removes focus while keeping one selection. It saves the first selected index, clears focus
    ''' and the whole selection, and then reselects that single item. A multi-selection therefore
    ''' shrinks to its first item. Any exception from clearing focus is ignored, so the reselection
    ''' still runs.
    ''' </summary>
    Public Sub ClearFocus(ByRef LView As ListView)
        Dim iItem As Integer = -1
        If LView.SelectedIndices.Count > 0 Then
            iItem = LView.SelectedIndices(0)
        End If
        If Not LView.FocusedItem Is Nothing Then
            Try
                LView.FocusedItem.Focused = False
                LView.SelectedItems.Clear()
            Catch ex As Exception
            End Try
        End If
        If iItem > -1 Then
            LView.Items(iItem).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Writes a 1-based row number into column CountCol of every item. For example, item 0 shows
    ''' "1" and item 4 shows "5". CountCol must exist as a subitem of every item.
    ''' </summary>
    Public Sub AddCount(ByRef Listviewctrl As ListView, Optional ByVal CountCol As Integer = 0)
        If Listviewctrl.Items.Count > 0 Then
            For iItem As Integer = 0 To Listviewctrl.Items.Count - 1
                Listviewctrl.Items(iItem).SubItems(CountCol).Text = (iItem + 1).ToString
            Next
        End If
    End Sub
    Public Sub CheckAll(ByRef ListViewCtrl As ListView)
        SetChecking(ListViewCtrl, True)
    End Sub
    Public Sub UncheckAll(ByRef ListViewCtrl As ListView)
        SetChecking(ListViewCtrl, False)
    End Sub
    ''' <summary>
    ''' Moves the currently selected item, not the item at FromIndex. FromIndex and ToIndex only
    ''' give the direction and the number of single steps. It returns False when the selection is
    ''' not exactly one item, or when the two indices are equal.
    ''' </summary>
    Public Function DragItem(ByRef ListViewCtrl As ListView, ByVal FromIndex As Integer, ByVal ToIndex As Integer) As Boolean
        If ListViewCtrl.SelectedItems.Count <> 1 Then
            Return False
        End If
        Dim Moved As Boolean
        ' Removes focus first so that, after ClearFocus, the single selected item is the one
        ' MoveItem acts on.
        ClearFocus(ListViewCtrl)
        ListViewCtrl.BeginUpdate()
        Select Case FromIndex
            ' For example, FromIndex 5 and ToIndex 2 runs the loop for i = 2 to 4, which is three
            ' single steps up.
            Case Is > ToIndex
                For i As Integer = ToIndex To FromIndex - 1
                    MoveItemUp(ListViewCtrl)
                Next
                ' Moved only records that steps were attempted. It does not reflect whether
                ' MoveItem actually moved the item at a list edge.
                Moved = True
            Case Is < ToIndex
                For i As Integer = FromIndex To ToIndex - 1
                    MoveItemDown(ListViewCtrl)
                Next
                Moved = True
            Case Else
                Moved = False
        End Select
        ListViewCtrl.EndUpdate()
        Return Moved
    End Function
    ''' <summary>
    ''' Searches subitem text only, starting at item 0. It returns the first matching item index, or
    ''' -1 when the text is empty, the list is empty, or nothing matches.
    ''' </summary>
    Public Function Find(ByRef ListViewCtrl As ListView, ByVal FindString As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
        Dim NotIncludeTag As Boolean = False
        Dim NotTagOnly As Boolean = False
        Return DoFind(ListViewCtrl, FindString, CaseSensitive, NotIncludeTag, NotTagOnly)
    End Function
    ''' <summary>
    ''' Continues a search from the item after LastFindIndex. Pass -1 to start at item 0. Every item
    ''' is unselected first.
    ''' </summary>
    Public Function FindNext(ByRef ListViewCtrl As ListView, ByVal FindString As String, ByVal LastFindIndex As Integer, Optional ByVal CaseSensitive As Boolean = True) As Integer
        Dim NotIncludeTag As Boolean = False
        Dim NotTagOnly As Boolean = False
        Return DoFindNext(ListViewCtrl, FindString, LastFindIndex, CaseSensitive, NotIncludeTag, NotTagOnly)
    End Function
    ''' <summary>
    ''' Searches only the Tag of each item, using Tag.ToString with substring matching, starting at
    ''' item 0.
    ''' </summary>
    Public Function FindInTag(ByRef ListViewCtrl As ListView, ByVal FindString As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
        Dim IncludeTag As Boolean = True
        Dim TagOnly As Boolean = True
        Return DoFind(ListViewCtrl, FindString, CaseSensitive, IncludeTag, TagOnly)
    End Function
    Public Function MoveItemUp(ByRef ListViewCtrl As ListView) As Boolean
        Return MoveItem(ListViewCtrl, True)
    End Function
    Public Function MoveItemDown(ByRef ListViewCtrl As ListView) As Boolean
        Return MoveItem(ListViewCtrl, False)
    End Function
    ''' <summary>
    ''' Sets each column's width to the larger of the header width and the widest cell, measured in
    ''' the control's font. Text is uppercased before measuring, and each digit counts as an "X".
    ''' For example, the cell "a12" is measured as "AXX".
    ''' </summary>
    Public Sub PadAllColumns(ByRef ListViewCtrl As ListView)
        Dim ColWidth As Integer
        Dim MaxColWidth As Integer
        Dim ItemWidth As Integer
        Dim TestValue As String
        Dim Str As String

        With ListViewCtrl
            Dim NewFont As System.Drawing.Font = .Font
            Dim iCol As Integer
            For iCol = 0 To .Columns.Count - 1
                ColWidth = TextWidth(.Columns(iCol).Text.ToUpper, NewFont)
                ' MaxColWidth keeps the header width, while ColWidth only grows from it. The If
                ' that follows therefore always picks the larger of the header and cell widths.
                MaxColWidth = ColWidth
                For Each LVIt As ListViewItem In .Items
                    TestValue = LVIt.SubItems(iCol).Text.ToUpper
                    Str = String.Empty
                    For indx As Integer = 0 To TestValue.Length - 1
                        ' Each character is tested on its own, so only digit characters are
                        ' replaced and punctuation keeps its own width.
                        If IsNumeric(TestValue(indx)) Then
                            Str &= "X"
                        Else
                            Str &= TestValue(indx)
                        End If
                    Next
                    TestValue = Str
                    ItemWidth = TextWidth(TestValue, NewFont)
                    If ItemWidth > ColWidth Then
                        ColWidth = ItemWidth
                    End If
                Next
                If MaxColWidth < ColWidth Then
                    .Columns(iCol).Width = ColWidth
                Else
                    .Columns(iCol).Width = MaxColWidth
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Makes the chosen column fill the space left by the other columns. The new width is the
    ''' control width, minus the sum of the other column widths, minus 22, and it is clamped at 0.
    ''' For example, a width of 500 with other columns of 100 and 150 gives 500 - 250 - 22 = 228. An
    ''' index outside the column range does nothing.
    ''' </summary>
    Public Sub ResizeColumn(ByRef ListViewCtrl As ListView, ByVal ResizedColumnIndex As Integer)
        If Not IndexInRange(ResizedColumnIndex, ListViewCtrl.Columns.Count - 1) Then
            Exit Sub
        End If
        Dim ColStartPos As Integer = 0
        Dim NewColWidth As Integer
        ListViewCtrl.BeginUpdate()
        With ListViewCtrl
            For indx As Integer = 0 To .Columns.Count - 1
                If indx <> ResizedColumnIndex Then
                    ColStartPos += .Columns(indx).Width
                End If
            Next
            NewColWidth = .Width - ColStartPos - 22
            If NewColWidth < 0 Then
                NewColWidth = 0
            End If
            .Columns(ResizedColumnIndex).Width = NewColWidth
        End With
        ListViewCtrl.EndUpdate()
    End Sub
    Public Sub UnselectAllItems(ByRef ListViewCtrl As ListView)
        SetSelection(ListViewCtrl, False)
    End Sub
    ''' <summary>
    ''' Clears every selection and then selects the first item whose Tag text contains TagString.
    ''' ItemFound then reports whether a match was found. When CaseSensitive is False, both the tag
    ''' and TagString are lowered before comparing.
    ''' </summary>
    Public Sub SelectItemByTag(ByRef ListViewCtrl As ListView, ByVal TagString As String, Optional ByVal CaseSensitive As Boolean = True)
        Const CaseSensitiveTrue As Boolean = True
        mbItemFound = False
        SetSelection(ListViewCtrl, False)
        If Not CaseSensitive Then
            TagString = TagString.ToLower
        End If
        Dim SearchString As String = ""
        For Each LVItem As ListViewItem In ListViewCtrl.Items
            Select Case CaseSensitive
                Case CaseSensitiveTrue
                    SearchString = LVItem.Tag.ToString
                Case Else
                    SearchString = LVItem.Tag.ToString.ToLower
            End Select
            If SearchString.IndexOf(TagString) >= 0 Then
                LVItem.Selected = True
                mbItemFound = True
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies one back colour to every subitem of the item.
    ''' </summary>
    Public Sub SetBackcolor(ByVal LVItem As ListViewItem, ByVal BackColor As System.Drawing.Color)
        ' While UseItemStyleForSubItems is True, subitems draw with the item's own style, so
        ' per-subitem colours would not show. Turning it off makes the loop below visible.
        LVItem.UseItemStyleForSubItems = False
        For indx As Integer = 0 To LVItem.SubItems.Count - 1
            LVItem.SubItems(indx).BackColor = BackColor
        Next
    End Sub
    ''' <summary>
    ''' Same as SetBackcolor but for the text colour. The item is passed ByRef here, while
    ''' SetBackcolor takes it ByVal.
    ''' </summary>
    Public Sub SetForecolor(ByRef LVItem As ListViewItem, ByVal ForeColor As System.Drawing.Color)
        LVItem.UseItemStyleForSubItems = False
        For indx As Integer = 0 To LVItem.SubItems.Count - 1
            LVItem.SubItems(indx).ForeColor = ForeColor
        Next
    End Sub
    ''' <summary>
    ''' Shades rows in a ledger pattern. Rows 0, 2, 4 and so on get grAltLedgerLines, and odd rows
    ''' get white.
    ''' </summary>
    Public Sub SetListviewAltLines(ByRef Lview As ListView, Optional ByVal DoLastColumns As Boolean = False, Optional ByVal LastCols As Integer = 2)
        With Lview
            Dim ThisItem As ListViewItem
            For indx As Integer = 0 To .Items.Count - 1
                ThisItem = .Items(indx)
                If indx Mod 2 = 0 Then
                    SetBackcolor(ThisItem, grAltLedgerLines)
                    ' On shaded rows, the last LastCols subitems are also set to AntiqueWhite. For
                    ' example, with 5 subitems and LastCols 2, subitems 3 and 4 are coloured.
                    If DoLastColumns Then
                        For iCol As Integer = ThisItem.SubItems.Count - LastCols To ThisItem.SubItems.Count - 1
                            ThisItem.SubItems(iCol).BackColor = System.Drawing.Color.AntiqueWhite
                        Next
                    End If
                Else
                    SetBackcolor(ThisItem, System.Drawing.Color.White)
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Reorders the items by one column, or by Tag when ColumnIndex is -1. A list with 0 or 1 items
    ''' is left untouched. Text that cannot be parsed for the chosen type sorts as a default value:
    ''' BaseDate of goCurrentDate for dates, and 0 for numbers.
    ''' </summary>
    Public Sub Sort(ByRef ListViewCtrl As ListView, Optional ByVal ColumnIndex As Integer = -1, _
        Optional ByVal SortAscending As Boolean = True, Optional ByVal CaseSensitive As Boolean = True, _
        Optional ByVal ColumnType As ListviewColType = ListviewColType.StringCol)
        If ListViewCtrl.Items.Count <= 1 Then
            Exit Sub
        End If
        If ColumnIndex < 0 Then     ' Force ColumnIndex with -1 to String for Tag Value
            ColumnType = ListviewColType.StringCol
        End If
        Dim FormMethods As New C_FormMethods
        FormMethods.TurnOnHourglass()
        ' Starts as an empty array. The chosen helper ReDims it to one entry per item, holding
        ' each item's original index as a string, and passes it with the values to its sorter.
        Dim IndexArray(-1) As String

        Select Case ColumnType
            Case ListviewColType.DateCol
                SortDate(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
            Case ListviewColType.IntegerCol
                SortInteger(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
            Case ListviewColType.SingleCol
                SortSingle(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
            Case ListviewColType.DecimalCol
                SortDecimal(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
            Case Else ' String and Tag value
                SortString(ListViewCtrl, ColumnIndex, SortAscending, CaseSensitive, IndexArray)
        End Select

        ' Item references are collected in the order IndexArray holds after sorting. This must
        ' happen before Items.Clear, because the lookup uses the current indices.
        Dim SortedList As New List(Of ListViewItem)
        For indx As Integer = 0 To IndexArray.GetUpperBound(0)
            SortedList.Add(ListViewCtrl.Items(Convert.ToInt32(IndexArray(indx))))
        Next

        ' The same ListViewItem objects are re-added, so their tags, colours and subitems travel
        ' with them. A failure is kept in mtErrorMsg, and EndUpdate still runs through Finally.
        Try
            With ListViewCtrl
                .BeginUpdate()
                .Items.Clear()
                For Each LVItem As ListViewItem In SortedList
                    .Items.Add(LVItem)
                Next
            End With
        Catch ex As Exception
            mtErrorMsg = ex.Message
        Finally
            ListViewCtrl.EndUpdate()
        End Try
        FormMethods.TurnOnArrow()
    End Sub
    ''' <summary>
    ''' Returns the pixel width of the text when drawn in the given font. PadAllColumns uses it to
    ''' size columns.
    ''' </summary>
    Public Function TextWidth(ByVal theText As String, ByVal theFont As Font) As Integer
        Return TextRenderer.MeasureText(theText, theFont).Width
    End Function

    ''' <summary>
    ''' Returns the index of the first item whose text in SearchColumnIndex matches SearchText, or
    ''' -1. With WholeText True the whole cell must be equal to the text; otherwise a substring
    ''' match is enough. Case-insensitive mode lowers both sides.
    ''' </summary>
    Public ReadOnly Property IndexOf(ByVal ListViewCtrl As ListView, ByVal SearchColumnIndex As Integer, ByVal SearchText As String, Optional ByVal CaseSensitive As Boolean = True, Optional ByVal WholeText As Boolean = False) As Integer
        Get
            Dim CaseSensitiveTrue As Boolean = True
            Dim SearchString As String = ""
            Dim FoundIndex As Integer = -1
            If ListViewCtrl.Items.Count <= 0 Then
                Return FoundIndex
            End If
            ' The column index must be between 0 and Columns.Count - 1. Otherwise the result is -1
            ' without scanning.
            If Not IndexInRange(SearchColumnIndex, ListViewCtrl.Columns.Count - 1) Then
                Return FoundIndex
            End If
            If Not CaseSensitive Then
                SearchText = SearchText.ToLower
            End If
            For Each LVItem As ListViewItem In ListViewCtrl.Items
                Select Case CaseSensitive
                    Case CaseSensitiveTrue
                        SearchString = LVItem.SubItems(SearchColumnIndex).Text
                    Case Else
                        SearchString = LVItem.SubItems(SearchColumnIndex).Text.ToLower
                End Select
                Select Case WholeText
                    ' CaseSensitiveTrue is just the constant True here, so this branch runs when
                    ' WholeText is True.
                    Case CaseSensitiveTrue
                        If SearchString = SearchText Then
                            FoundIndex = LVItem.Index
                            Exit For
                        End If
                    Case Else
                        If SearchString.IndexOf(SearchText) >= 0 Then
                            FoundIndex = LVItem.Index
                            Exit For
                        End If
                End Select
            Next
            Return FoundIndex
        End Get
    End Property
    ''' <summary>
    ''' Returns the item at ItemIndex. For an invalid index it returns Nothing and stores the
    ''' exception message instead of throwing. MoveItem, ItemArray and Search rely on this Nothing
    ''' result.
    ''' </summary>
    Public ReadOnly Property Item(ByVal ListViewCtrl As ListView, ByVal ItemIndex As Integer) As ListViewItem
        Get
            ClearErrorMsg()
            Try
                Return ListViewCtrl.Items(ItemIndex)
            Catch ex As Exception
                mtErrorMsg = ex.Message
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Returns the text of every subitem of one item, mapping a lone space to an empty string. When
    ''' the index is invalid it returns an empty array (upper bound -1).
    ''' </summary>
    Public ReadOnly Property ItemArray(ByVal ListViewCtrl As ListView, ByVal ItemIndex As Integer) As String()
        Get
            Dim Values(-1) As String
            Dim LVItem As ListViewItem = Item(ListViewCtrl, ItemIndex)
            If Not LVItem Is Nothing Then
                Dim UpperSub As Integer = LVItem.SubItems.Count - 1
                Dim Items(UpperSub) As String
                Dim Value As String
                For indx As Integer = 0 To UpperSub
                    Value = LVItem.SubItems(indx).Text
                    If Value = strSPACE Then
                        Items(indx) = String.Empty
                    Else
                        Items(indx) = Value
                    End If
                Next
                Values = Items
            End If
            Return Values
        End Get
    End Property

    Public ReadOnly Property ItemFound() As Boolean
        Get
            Return mbItemFound
        End Get
    End Property
    Private Sub ClearErrorMsg()
        mtErrorMsg = String.Empty
    End Sub
    ''' <summary>
    ''' Starts Search at item 0. An empty FindString or an empty list returns -1 without searching.
    ''' </summary>
    Private Function DoFind(ByVal ListViewCtrl As ListView, ByRef FindString As String, ByRef CaseSensitive As Boolean, ByRef IncludeTag As Boolean, ByRef TagOnly As Boolean) As Integer
        Dim FindIndex As Integer = -1
        Dim UpperIndex As Integer = ListViewCtrl.Items.Count - 1
        If FindString.Length > 0 AndAlso UpperIndex >= 0 Then
            ' Lowering FindString once here pairs with Search, which lowers each tag or cell
            ' before comparing.
            If Not CaseSensitive Then
                FindString = FindString.ToLower
            End If
            Dim ItemIndex As Integer = 0
            If Search(ListViewCtrl, FindString, CaseSensitive, IncludeTag, TagOnly, ItemIndex) Then
                FindIndex = ItemIndex
            End If
        End If
        Return FindIndex
    End Function
    Private Function DoFindNext(ByRef ListViewCtrl As ListView, ByRef FindString As String, _
        ByRef LastFindIndex As Integer, ByRef CaseSensitive As Boolean, _
        ByRef IncludeTag As Boolean, ByRef TagOnly As Boolean) As Integer
        Dim FindIndex As Integer = -1
        ' Clears the selection even when the search below returns early.
        UnselectAllItems(ListViewCtrl)
        Dim ItemIndex As Integer = LastFindIndex + 1
        ' For example, with 10 items and LastFindIndex 9, ItemIndex becomes 10, which is past the
        ' last index 9, so -1 is returned.
        If ItemIndex > ListViewCtrl.Items.Count - 1 Then
            Return FindIndex
        End If
        If Not CaseSensitive Then
            FindString = FindString.ToLower
        End If
        If Search(ListViewCtrl, FindString, CaseSensitive, IncludeTag, TagOnly, ItemIndex) Then
            FindIndex = ItemIndex
        End If
        Return FindIndex
    End Function
    ''' <summary>
    ''' True when Index is between 0 and UpperLimit, inclusive. An Index of -1 also passes when
    ''' MinusOneOK is set. For example, with 3 columns UpperLimit is 2, so 3 fails. With no columns
    ''' UpperLimit is -1, so only -1 with MinusOneOK can pass.
    ''' </summary>
    Private Function IndexInRange(ByVal Index As Integer, _
        ByVal UpperLimit As Integer, _
        Optional ByVal MinusOneOK As Boolean = False) As Boolean
        Dim inRange As Boolean = False
        If Index < 0 OrElse Index > UpperLimit Then
            If MinusOneOK AndAlso Index = -1 Then
                inRange = True
            End If
        Else
            inRange = True
        End If
        Return inRange
    End Function
    ''' <summary>
    ''' Moves the single selected item one place up or down and leaves it selected and scrolled into
    ''' view. It returns False when the selection is not exactly one item, or when the item is
    ''' already at the edge in that direction.
    ''' </summary>
    Private Function MoveItem(ByRef ListViewCtrl As ListView, ByVal MoveUp As Boolean) As Boolean
        Const MoveUpTrue As Boolean = True
        If ListViewCtrl.SelectedItems.Count <> 1 Then
            Return False
        End If
        Dim Adjustment As Integer = 0
        Dim ItemIndex As Integer = ListViewCtrl.SelectedIndices(0)
        Select Case MoveUp
            Case MoveUpTrue
                If ItemIndex > 0 Then
                    Adjustment = -1
                End If
            Case Else
                If ItemIndex < ListViewCtrl.Items.Count - 1 Then
                    Adjustment = 1
                End If
        End Select
        If Adjustment = 0 Then
            Return False
        End If
        Dim lvItem As ListViewItem = Item(ListViewCtrl, ListViewCtrl.SelectedIndices(0))
        If lvItem Is Nothing Then
            Return False
        End If
        ' The item is removed first and then inserted at its old index plus or minus 1. For
        ' example, moving item 3 down removes it, so the former item 4 shifts to index 3, and
        ' reinserting at 4 places the moved item after it.
        ListViewCtrl.BeginUpdate()
        ' The selection is cleared before the move so that afterwards only the moved item is
        ' selected.
        ListViewCtrl.SelectedItems.Clear()
        ListViewCtrl.Items.RemoveAt(ItemIndex)
        ItemIndex += Adjustment
        ListViewCtrl.Items.Insert(ItemIndex, lvItem)
        ListViewCtrl.Items.Item(ItemIndex).Selected = True
        ListViewCtrl.EndUpdate()
        ListViewCtrl.EnsureVisible(ItemIndex)
        Return True
    End Function
    ''' <summary>
    ''' Scans items from ItemIndex to the end. For each item it checks the Tag when IncludeTag is
    ''' set, then every column's text unless TagOnly is set. It returns True on the first substring
    ''' match. ItemIndex is ByRef and advances with the scan, so on success it holds the matching
    ''' item's index.
    ''' </summary>
    Private Function Search(ByRef ListViewCtrl As ListView, ByVal FindString As String, _
        ByVal CaseSensitive As Boolean, ByVal IncludeTag As Boolean, _
        ByVal TagOnly As Boolean, ByRef ItemIndex As Integer) As Boolean
        Const CaseSensitiveTrue As Boolean = True
        ClearErrorMsg()
        Dim ItemFound As Boolean = False
        Dim SearchString As String = String.Empty
        Dim LVItem As ListViewItem
        For ix As Integer = ItemIndex To ListViewCtrl.Items.Count - 1
            ' The item is fetched by ItemIndex, which increases by 1 with each pass. The loop
            ' variable ix only sets how many passes run.
            LVItem = Item(ListViewCtrl, ItemIndex)
            If LVItem Is Nothing Then
                Exit For
            End If
            If IncludeTag Then
                Select Case CaseSensitive
                    Case CaseSensitiveTrue
                        SearchString = LVItem.Tag.ToString
                    Case Else
                        SearchString = LVItem.Tag.ToString.ToLower
                End Select
                ' For example, with FindString "ab" already lowered by the caller and
                ' case-insensitive mode, the tag "XABy" becomes "xaby" and matches at position 1.
                If SearchString.IndexOf(FindString) >= 0 Then
                    ItemFound = True
                    Exit For
                End If
            End If
            If Not TagOnly Then
                For colIndex As Integer = 0 To ListViewCtrl.Columns.Count - 1
                    Select Case CaseSensitive
                        Case CaseSensitiveTrue
                            SearchString = LVItem.SubItems(colIndex).Text
                        Case Else
                            SearchString = LVItem.SubItems(colIndex).Text.ToLower
                    End Select
                    If SearchString.IndexOf(FindString) >= 0 Then
                        ItemFound = True
                        Exit For
                    End If
                Next
                ' A match in the column loop only leaves that inner loop, so this check also ends
                ' the item scan before ItemIndex is incremented.
                If ItemFound Then
                    Exit For
                End If
            End If
            ItemIndex += 1
        Next
        Return ItemFound
    End Function
    ''' <summary>
    ''' Sets Checked on every item. It does nothing when the list is empty or check boxes are turned
    ''' off.
    ''' </summary>
    Private Sub SetChecking(ByRef ListViewCtrl As ListView, ByVal CheckSetting As Boolean)
        ClearErrorMsg()
        If ListViewCtrl.Items.Count <= 0 Then
            Exit Sub
        End If
        If Not ListViewCtrl.CheckBoxes Then
            Exit Sub
        End If
        ListViewCtrl.BeginUpdate()
        For Each LVItem As ListViewItem In ListViewCtrl.Items
            LVItem.Checked = CheckSetting
        Next
        ListViewCtrl.EndUpdate()
    End Sub
    ''' <summary>
    ''' Sets Selected on every item. UnselectAllItems and SelectItemByTag use it to clear the
    ''' selection.
    ''' </summary>
    Private Sub SetSelection(ByRef ListViewCtrl As ListView, ByVal SelectionSetting As Boolean)
        If ListViewCtrl.Items.Count <= 0 Then
            Exit Sub
        End If
        For Each LVItem As ListViewItem In ListViewCtrl.Items
            LVItem.Selected = SelectionSetting
        Next
    End Sub
    ''' <summary>
    ''' Parses each cell in the column as a date for Sort. Cells that fail to parse use
    ''' goCurrentDate.BaseDate, so they group together at one end. The original index of each item
    ''' goes into IndexArray at the same position as its value.
    ''' </summary>
    Private Sub SortDate(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, ByRef SortAscending As Boolean, ByRef IndexArray() As String)
        Const SortAscendingTrue As Boolean = True
        Dim UpperSub As Integer = ListViewCtrl.Items.Count - 1
        Dim DateArray(UpperSub) As Date
        ReDim IndexArray(UpperSub)
        Dim LVItem As ListViewItem
        For indx As Integer = 0 To UpperSub
            LVItem = ListViewCtrl.Items(indx)
            Try
                DateArray(indx) = CDate(LVItem.SubItems(SortColumnIndex).Text)
            Catch ex As Exception
                DateArray(indx) = goCurrentDate.BaseDate
            End Try
            IndexArray(indx) = LVItem.Index.ToString
        Next
        Select Case SortAscending
            Case SortAscendingTrue
                Dim Asc As New C_Date_Sort_ASC
                Asc.Sort(DateArray, IndexArray, True)
            Case Else
                Dim Dec As New C_Date_Sort_DEC
                Dec.Sort(DateArray, IndexArray, True)
        End Select
    End Sub
    ''' <summary>
    ''' Decimal version of SortDate. Text that cannot be parsed becomes 0, so it sorts together with
    ''' real zero values.
    ''' </summary>
    Private Sub SortDecimal(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, ByRef SortAscending As Boolean, ByRef IndexArray() As String)
        Const SortAscendingTrue As Boolean = True
        Dim UpperSub As Integer = ListViewCtrl.Items.Count - 1
        Dim DecimalArray(UpperSub) As Decimal
        ReDim IndexArray(UpperSub)
        Dim LVItem As ListViewItem
        For indx As Integer = 0 To UpperSub
            LVItem = ListViewCtrl.Items(indx)
            Try
                DecimalArray(indx) = CDec(LVItem.SubItems(SortColumnIndex).Text)
            Catch ex As Exception
                DecimalArray(indx) = 0
            End Try
            IndexArray(indx) = LVItem.Index.ToString
        Next
        Select Case SortAscending
            Case SortAscendingTrue
                Dim Asc As New C_Decimal_Sort_ASC
                Asc.Sort(DecimalArray, IndexArray, True)
            Case Else
                Dim Dec As New C_Decimal_Sort_DEC
                Dec.Sort(DecimalArray, IndexArray, True)
        End Select
    End Sub
    ''' <summary>
    ''' Integer version of SortDate. Text that CInt rejects becomes 0 and sorts among the zeros.
    ''' </summary>
    Private Sub SortInteger(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, ByRef SortAscending As Boolean, ByRef IndexArray() As String)
        Const SortAscendingTrue As Boolean = True
        Dim UpperSub As Integer = ListViewCtrl.Items.Count - 1
        Dim IntegerArray(UpperSub) As Integer
        ReDim IndexArray(UpperSub)
        Dim LVItem As ListViewItem
        For indx As Integer = 0 To UpperSub
            LVItem = ListViewCtrl.Items(indx)
            Try
                IntegerArray(indx) = CInt(LVItem.SubItems(SortColumnIndex).Text)
            Catch ex As Exception
                IntegerArray(indx) = 0
            End Try
            IndexArray(indx) = LVItem.Index.ToString
        Next
        Select Case SortAscending
            Case SortAscendingTrue
                Dim Asc As New C_Integer_Sort_ASC
                Asc.Sort(IntegerArray, IndexArray, True)
            Case Else
                Dim Dec As New C_Integer_Sort_DEC
                Dec.Sort(IntegerArray, IndexArray, True)
        End Select
    End Sub
    ''' <summary>
    ''' Single-precision version of SortDate. Text that cannot be parsed becomes 0.
    ''' </summary>
    Private Sub SortSingle(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, ByRef SortAscending As Boolean, ByRef IndexArray() As String)
        Const SortAscendingTrue As Boolean = True
        Dim UpperSub As Integer = ListViewCtrl.Items.Count - 1
        Dim SingleArray(UpperSub) As Single
        ReDim IndexArray(UpperSub)
        Dim LVItem As ListViewItem
        For indx As Integer = 0 To UpperSub
            LVItem = ListViewCtrl.Items(indx)
            Try
                SingleArray(indx) = CSng(LVItem.SubItems(SortColumnIndex).Text)
            Catch ex As Exception
                SingleArray(indx) = 0
            End Try
            IndexArray(indx) = LVItem.Index.ToString
        Next
        Select Case SortAscending
            Case SortAscendingTrue
                Dim Asc As New C_Single_Sort_ASC
                Asc.Sort(SingleArray, IndexArray, True)
            Case Else
                Dim Dec As New C_Single_Sort_DEC
                Dec.Sort(SingleArray, IndexArray, True)
        End Select
    End Sub
    ''' <summary>
    ''' Collects strings for Sort. SortColumnIndex -1 takes each item's Tag.ToString; any other
    ''' index takes that subitem's text. When CaseSensitive is False the values are lowered, so
    ''' "Apple" and "apple" compare as equal.
    ''' </summary>
    Private Sub SortString(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, ByRef SortAscending As Boolean, ByRef CaseSensitive As Boolean, ByRef IndexArray() As String)
        Const CaseSensitiveTrue As Boolean = True
        Const SortAscendingTrue As Boolean = True
        Dim UpperSub As Integer = ListViewCtrl.Items.Count - 1
        Dim StringArray(UpperSub) As String
        ReDim IndexArray(UpperSub)
        Dim LVItem As ListViewItem
        For indx As Integer = 0 To UpperSub
            LVItem = ListViewCtrl.Items(indx)
            Select Case SortColumnIndex
                Case -1     ' Use Tag Values
                    Select Case CaseSensitive
                        Case CaseSensitiveTrue
                            StringArray(indx) = LVItem.Tag.ToString
                        Case Else
                            StringArray(indx) = LVItem.Tag.ToString.ToLower
                    End Select
                Case Else
                    Select Case CaseSensitive
                        Case CaseSensitiveTrue
                            StringArray(indx) = LVItem.SubItems(SortColumnIndex).Text
                        Case Else
                            StringArray(indx) = LVItem.SubItems(SortColumnIndex).Text.ToLower
                    End Select
            End Select
            IndexArray(indx) = LVItem.Index.ToString
        Next
        Select Case SortAscending
            Case SortAscendingTrue
                Dim Asc As New C_String_Sort_ASC
                Asc.Sort(StringArray, IndexArray, True)
            Case Else
                Dim Dec As New C_String_Sort_DEC
                Dec.Sort(StringArray, IndexArray, True)
        End Select
    End Sub
End Class
