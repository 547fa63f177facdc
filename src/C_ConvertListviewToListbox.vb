''' <summary>
''' Lays out a ListView's rows as fixed-width text lines in a ListBox. ConvertListview makes two
''' passes over the items. The first sizes each column to the longest of its header and trimmed
''' entries. The second pads every cell with C_AlignText to that width, using the column's own
''' alignment. The width array links the two passes, and a column whose width ends at zero is left
''' out of both the header and the rows.
''' </summary>
Public Class C_ConvertListviewToListbox
Private mbIncludeGroups As Boolean
Private miColSpacing As Integer
Private miColWidths(-1) As Integer
Private mlFontSize As Single
Private moListbox As ListBox
Private moListview As ListView
''' <summary>
''' The ListView is kept as a reference, so each later read of Listbox reflects its contents at that
''' moment.
''' </summary>
Public Sub New(ByRef LView As ListView, _
                Optional ColumnSpacing As Integer = 2, _
                Optional FontSize As Single = 8, _
                Optional IncludeGroups As Boolean = True)
    
    moListbox = New ListBox
    
    mbIncludeGroups     = IncludeGroups
    moListview          = LView
    miColSpacing        = ColumnSpacing
    mlFontSize          = FontSize
    
End Sub ' New
Public WriteOnly Property FontSize As Single
Set(value As Single)
    mlFontSize = value
End Set
End Property
''' <summary>
''' Every read rebuilds the output by clearing and refilling the same ListBox instance, so a caller
''' holding it from an earlier read sees it change.
''' </summary>
Public ReadOnly Property Listbox(Optional SkipHeaders As Boolean = False) As ListBox
Get
    ConvertListview(SkipHeaders)
    Return moListbox
End Get
End Property
Private Sub ConvertListview(SkipHeaders As Boolean)
    moListbox.Items.Clear()
    ' A monospaced font is needed because widths are counted in characters, and padded cells only
    ' line up when every character is equally wide.
    moListbox.Font = New System.Drawing.Font("Courier New", mlFontSize)
    Dim iLastCol As Integer = moListview.Columns.Count - 1
    ReDim miColWidths(iLastCol + 1)
    Dim iColNbr As Integer
    
    ' --- setup column widths based on listview
    Dim cc As Integer
    For cc = 0 To iLastCol
        ' Widths start at the header text length, so a column with an empty header starts at zero
        ' and shows only if some entry has text.
        miColWidths(cc) = moListview.Columns(cc).Text.Length
    Next
    
    Dim strValue As String = String.Empty
    Dim iLength As Integer
    For Each item As ListViewItem In moListview.Items
        iColNbr = -1
        For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
            iColNbr += 1 ' column number
            strValue = subitem.Text.Trim ' entry
            ' Entries equal to this run of dashes are skipped when sizing, so separator rows never
            ' widen a column.
            If strValue <> "---------------------" Then
                iLength = strValue.Length ' width of entry
                If miColWidths(iColNbr) > 0 Then ' only deal with columns showing
                    ' Example: header "Amount" gives a width of 6, and an entry "1234.56" of
                    ' length 7 widens the column to 7.
                    If iLength > miColWidths(iColNbr) Then ' entry wider than aligned width
                        miColWidths(iColNbr) = iLength ' widest entry
                    End If
                ElseIf iLength >= 0 Then ' deal with columns hidden 1st time
                    miColWidths(iColNbr) = iLength ' widest entry
                End If
            End If
        Next
    Next
    
    Dim moAT As New C_AlignText
    Dim strHeader As String = String.Empty
    
    If SkipHeaders = False Then
        ' --- get column headers
        Dim strUnderline As String = String.Empty
        Dim strUsed As String = String.Empty
        For cc = 0 To iLastCol
            ' --- are we showing this column?
            If miColWidths(cc) > 0 Then
                moAT.Text = moListview.Columns(cc).Text
                moAT.Width = miColWidths(cc)
                moAT.TextAlign = moListview.Columns(cc).TextAlign
                strHeader &= moAT.AlignedText
                ' --- we only want to show the dash if the 1st column is blank
                ' --- (ie, the first column in the header is the checkmark room)
                If cc = 0 Then
                    ' When the first header cell pads out to all blanks, as for the check-mark
                    ' column, its underline is spaces instead of dashes.
                    If strHeader.Trim.Length <= 0 Then
                        strUsed = " "
                    Else
                        strUsed = "-"
                    End If
                Else
                    strUsed = "-"
                End If
                
                strUnderline &= New String(CChar(strUsed), miColWidths(cc))
                ' --- add column spacing
                If cc <> iLastCol Then
                    strHeader &= New String(" "c, miColSpacing)
                    strUnderline &= New String(" "c, miColSpacing)
                End If
            End If
        Next
        ' The header and underline are added only when some visible header cell has text.
        If strHeader.Trim.Length > 0 Then
            moListbox.Items.Add(strHeader)
            moListbox.Items.Add(strUnderline)
        End If
    End If
    
    Dim strEntry As String = String.Empty
    Dim mlViewGroup As ListViewGroup = Nothing
    For Each item As ListViewItem In moListview.Items
        ' --- are groups being used?
        If mbIncludeGroups AndAlso item.Group IsNot Nothing Then
            ' A heading line is added only when the group header text differs from the last one
            ' written, so a run of items in one group gets a single heading.
            If mlViewGroup Is Nothing OrElse _
               item.Group.Header <> mlViewGroup.Header Then
                moListbox.Items.Add(item.Group.Header)
                mlViewGroup = item.Group
            End If
        End If
        
        iColNbr = -1
        strHeader = String.Empty
        
        For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
            iColNbr += 1 ' column number
            strValue = subitem.Text.Trim ' entry
            ' --- is this the 1st column? (the one with the check mark)
            If iColNbr = 0 Then
                ' --- is the box checked?
                If item.Checked = True Then
                    ' A checked item shows X in the first column in place of its text.
                    strEntry = "X"
                Else
                    strEntry = strValue
                End If
            Else
                strEntry = strValue
            End If
            ' --- are we showing this column?
            If miColWidths(iColNbr) > 0 Then
                If strEntry.Trim.Length <= 0 Then
                    ' Blank entries are padded straight to the column width, which keeps later
                    ' columns aligned.
                    strHeader &= New String(" "c, miColWidths(iColNbr))
                Else
                    With moAT
                        .Text = strEntry
                        .Width = miColWidths(iColNbr)
                        .TextAlign = moListview.Columns(iColNbr).TextAlign
                        strHeader &= .AlignedText
                    End With
                End If
                ' --- add column spacing
                strHeader &= New String(" "c, miColSpacing)
            End If
        Next
        ' Drops the row's final character, which comes from the trailing column spacing.
        moListbox.Items.Add(strHeader.Substring(0, strHeader.Length - 1))
    Next
    
End Sub ' ConvertListview
End Class
