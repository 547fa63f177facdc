''' <summary>
''' Shows a pay-bills history as a grouped list view whose columns are the dates of saved payment
''' files, and saves and restores its own window placement through LocalINIValues. Load fills two
''' matching date combo boxes in reverse of the file order, with only the first-date box carrying
''' file paths as item tags, then calls BuildHistory. BuildHistory collects the paths between the
''' two chosen indexes and hands them to C_Pay_Bills_History_Rows. It writes one list item per row,
''' or one per bill category when summarizing, into one group per ProjectionGroup member, and
''' AddTotals adds group and grand totals. Changing any option clears the list and enables Apply,
''' which rebuilds it; PrintIt sends the current list to the print window.
''' </summary>
Public Class F_History_Pay_Bills

#Region "Form level variables"
#End Region

#Region "Form events"

    ''' <summary>
    ''' Stores the placement that Load reads back. A maximized window records only its state and
    ''' keeps the bounds saved from an earlier normal session. Otherwise a minimized window is first
    ''' restored, so Top, Left, Height and Width are its normal bounds, and Normal is saved as the
    ''' state, so the form never reopens minimized.
    ''' </summary>
    Private Sub F_History_Pay_Bills_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        With LocalINIValues
            .PBHistWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .PBHistWindowState = FormWindowState.Normal
                .PBHistTop = Me.Top
                .PBHistLeft = Me.Left
                .PBHistHeight = Me.Height
                .PBHistWidth = Me.Width
            End If
            .WriteINI()
        End With

    End Sub

    Private Sub F_History_Pay_Bills_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes the form; SuppressKeyPress keeps the key from also reaching the focused
        ' control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If

    End Sub

    Private Sub F_History_Pay_Bills_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With LocalINIValues
            ' -1 in all four saved values means no placement has been saved, so the form is
            ' centered. A negative Top or Left alone still applies the saved size, but the form is
            ' recentered at normal state instead of using that position.
            If .PBHistTop = -1 AndAlso .PBHistLeft = -1 AndAlso .PBHistHeight = -1 AndAlso .PBHistWidth = -1 Then
                Call Me.CenterToScreen()
            Else
                Me.Height = .PBHistHeight
                Me.Width = .PBHistWidth
                If .PBHistTop < 0 OrElse .PBHistLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Call Me.CenterToScreen()
                Else
                    Me.Top = .PBHistTop
                    Me.Left = .PBHistLeft
                    Me.WindowState = .PBHistWindowState
                End If
            End If
        End With

        ' The items added below expose DisplayText, which BuildHistory also reads late-bound for
        ' its column headings.
        Me.cmbFirstDate.DisplayMember = "DisplayText"
        Me.cmbLastDate.DisplayMember = "DisplayText"

        Dim DateMethods As New C_DateMethods
        Dim dte As String = String.Empty
        Dim dtpm As New C_Payment_Files
        Dim ComboboxMethods As New C_ComboboxMethods
        ' With no payment files the list stays empty, and the controls that would build or print a
        ' history are disabled.
        If dtpm.FilePaths.Count > 0 Then
            ' Walks the dates backwards, so index 0 in both combos is the last file date and a
            ' higher index is an earlier entry, which BuildHistory's order check relies on. Blank
            ' dates are skipped, so combo indexes need not match file indexes.
            For i As Integer = dtpm.FileDates.Count - 1 To 0 Step -1
                dte = dtpm.ProjColumnDates(i)
                If dte.Trim.Length > 0 Then
                    Dim DSE As Date = DateMethods.BuildDate(dte)
                    dte = DSE.ToShortDateString
                    ' Only the first-date combo stores the file path as its item tag; the
                    ' last-date combo's tag stays empty, so paths are always read through
                    ' cmbFirstDate.
                    Call ComboboxMethods.AddComboboxItem(Me.cmbFirstDate, dte, dtpm.FilePaths.Item(i))
                    Call ComboboxMethods.AddComboboxItem(Me.cmbLastDate, dte, "")
                End If
            Next

            ' Selecting index 0 in both boxes gives a one-column history.
            If Me.cmbFirstDate.Items.Count > 0 Then
                Me.cmbFirstDate.SelectedIndex = 0
                Me.cmbLastDate.SelectedIndex = 0
            End If

            ' Setting these indexes fires Combobox_SelectedIndexChanged, which enables Apply;
            ' BuildHistory and Shown turn it off again.
            Me.cmbContent.SelectedIndex = 0
            Call BuildHistory()
        Else
            Me.cmbContent.Enabled = False
            Me.btnApply.Enabled = False
            Me.picPrint.Enabled = False
        End If

    End Sub

    Private Sub F_History_Pay_Bills_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Load's selection changes run the change handler, which enables Apply, so it is turned
        ' off here and the form opens with Apply unavailable until an option changes.
        Me.btnApply.Enabled = False

    End Sub

#End Region

#Region "ComboBox events"
#End Region

#Region "Button events"

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click

        ' Rebuilds with the current date range, content choice and summarize setting.
        Call BuildHistory()

    End Sub

#End Region

    ''' <summary>
    ''' Any change to the content choice, either date or the summarize box discards the shown
    ''' columns and items, so no stale history is left under new options, and Apply becomes the way
    ''' to rebuild. BuildHistory's own SelectedIndex changes also land here.
    ''' </summary>
    Private Sub Combobox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbContent.SelectedIndexChanged, cmbFirstDate.SelectedIndexChanged, chkSummarizeBills.CheckedChanged, cmbLastDate.SelectedIndexChanged

        Call ClearListview()
        Me.btnApply.Enabled = True

    End Sub

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click

        Call PrintIt()

    End Sub

#Region "Methods"

    ''' <summary>
    ''' BuildHistory calls this once for the label column and once per selected date, so the column
    ''' count is the number of dates plus one.
    ''' </summary>
    Private Sub AddListviewColumn(ColText As String, ColWidth As Integer, ColAlign As HorizontalAlignment)

        Dim ch As New ColumnHeader

        With ch
            .Text = ColText
            .Width = ColWidth
            .TextAlign = ColAlign
        End With
        Me.lvwHistory.Columns.Add(ch)

    End Sub

    ''' <summary>
    ''' Writes an optional underline row and then a totals row into the group whose name is
    ''' GroupIndex as text. A GroupIndex outside 0 to Groups.Count - 1, such as the starting -1 that
    ''' BuildHistory passes before any group has been seen, writes nothing.
    ''' </summary>
    Private Sub AddTotals(Totals As List(Of Decimal), GroupIndex As Integer, Underline As String, Optional AddUnderline As Boolean = True)
        If GroupIndex >= 0 AndAlso GroupIndex <= Me.lvwHistory.Groups.Count - 1 Then

            ' Nothing is written unless some total is positive: totals {0, 12.50, 0} give a blank,
            ' 12.50 and blank row, while {0, -3} give no rows at all.
            Dim WriteTotal As Boolean = False
            For a As Integer = 0 To Totals.Count - 1
                If Totals(a) > 0D Then
                    WriteTotal = True
                    Exit For
                End If
            Next

            If WriteTotal = True Then
                If AddUnderline = True Then
                    Dim lvwi As New ListViewItem
                    With lvwi
                        ' The first cell is a space and one underline cell is added per total, so
                        ' the underline spans exactly the amount columns.
                        .SubItems(0).Text = " "
                        For b As Integer = 0 To Totals.Count - 1
                            lvwi.SubItems.Add(Underline)
                        Next
                        .Group = Me.lvwHistory.Groups.Item(GroupIndex.ToString)
                    End With
                    Call Me.lvwHistory.Items.Add(lvwi)
                End If

                Dim lvwii As New ListViewItem
                With lvwii
                    .SubItems(0).Text = " "
                    For c As Integer = 0 To Totals.Count - 1
                        ' Totals of zero or less print as blank, matching how detail rows show
                        ' such amounts.
                        If Totals(c) <= 0D Then
                            lvwii.SubItems.Add(" ")
                        Else
                            Dim StringMethods As New C_StringMethods
                            lvwii.SubItems.Add(StringMethods.MoneyFormat(Totals(c), False, 2, False))
                        End If
                    Next
                    .Group = Me.lvwHistory.Groups.Item(GroupIndex.ToString)
                End With
                Call Me.lvwHistory.Items.Add(lvwii)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch for the chosen date range and content mode. cmbContent index
    ''' 0 lists detail rows only, 1 adds an underlined total after each group plus grand totals at
    ''' the end, and 2 lists only those totals. Bill payment rows appear either under category
    ''' headings or, with chkSummarizeBills checked, folded into one row per category through
    ''' TypeTotals.
    ''' </summary>
    Private Sub BuildHistory()

        ' Get filepath for all dates
        Me.btnApply.Enabled = False
        Dim ContinueProcessing As Boolean = True
        ' With no dates the method stops before the hourglass is turned on, so no cursor reset is
        ' needed.
        If Me.cmbFirstDate.Items.Count = 0 Then
            Me.cmbFirstDate.Focus()
            Exit Sub
        End If

        ' First column date must be older than last column date
        If Me.cmbFirstDate.SelectedIndex < Me.cmbLastDate.SelectedIndex Then
            ' Higher indexes are earlier entries, so a first index below the last index is a
            ' reversed range and nothing is built.
            Dim DE As New C_DisplayError("The first column date must be on or before the last column date", "Error", False)
            Me.cmbFirstDate.Focus()
            Exit Sub
        End If

        Dim FormMethods As New C_FormMethods
        ' The hourglass stays on until TurnOnArrow at the end of this method.
        Call FormMethods.TurnOnHourglass()

        Dim dtpms As New List(Of String)
        Me.lvwHistory.BeginUpdate()
        Call Me.ClearListview()
        ' The tag reader works on the selected item, so the first-date combo is stepped through
        ' each index in the range and then restored, with BeginUpdate limiting redraws. Example:
        ' first index 3 and last index 1 collect the paths of items 3, 2 and 1, in that order.
        Call Me.cmbFirstDate.BeginUpdate()
        Dim BeginningIndex As Integer = Me.cmbFirstDate.SelectedIndex
        Dim ComboboxMethods As New C_ComboboxMethods
        For a As Integer = BeginningIndex To Me.cmbLastDate.SelectedIndex Step -1
            ' Each change also runs ClearListview through the change handler, which does no harm
            ' because no columns or items exist yet.
            Me.cmbFirstDate.SelectedIndex = a
            dtpms.Add(ComboboxMethods.ComboboxItemTagAsString(Me.cmbFirstDate))
        Next
        Me.cmbFirstDate.SelectedIndex = BeginningIndex
        Call Me.cmbFirstDate.EndUpdate()
        ' The SelectedIndex changes above re-enabled Apply through the change handler, so it is
        ' turned off again.
        Me.btnApply.Enabled = False

        ' The row source gets the paths in column order; each row's ColAmounts is then indexed
        ' against total lists sized to this path count.
        Dim hrws As New C_Pay_Bills_History_Rows(dtpms)

        ' A 160-wide unlabeled column holds names, then one right-aligned 80-wide column per
        ' selected date, in the same order as the paths.
        Call Me.AddListviewColumn(" ", 160, HorizontalAlignment.Left)
        For a As Integer = BeginningIndex To Me.cmbLastDate.SelectedIndex Step -1
            Call Me.AddListviewColumn(Me.cmbFirstDate.Items(a).DisplayText, 80, HorizontalAlignment.Right)
        Next

        ' One group per ProjectionGroup member, named by its numeric value, so rows and totals
        ' find their group with the group value as text.
        Dim GroupNames As Integer() = CType(System.Enum.GetValues(GetType(ProjectionGroup)), Integer())
        Dim GroupEnumNames As String() = System.Enum.GetNames(GetType(ProjectionGroup))
        Dim StringMethods As New C_StringMethods
        Me.lvwHistory.Groups.Clear()
        For a As Integer = 0 To GroupNames.GetUpperBound(0)
            Dim grp As New ListViewGroup
            grp.Header = ">>>  " & StringMethods.SplitEnumName(GroupEnumNames(a), False) & "  "
            grp.Name = GroupNames(a).ToString
            Call Me.lvwHistory.Groups.Add(grp)
        Next

        ' Get file amounts for first column date
        Dim DefaultTexts As New List(Of Decimal)
        ' Three running totals, one entry per column: DefaultTexts for the current group, zeroed
        ' at each group change; TypeTotals for the current bill category in summarize mode;
        ' GrandTotals across all rows.
        Dim TypeTotals As New List(Of Decimal)
        Dim GrandTotals As New List(Of Decimal)
        For a As Integer = 0 To dtpms.Count - 1
            Call DefaultTexts.Add(0D)
            Call TypeTotals.Add(0D)
            Call GrandTotals.Add(0D)
        Next
        ' Once the loop starts, PreviousGroupIndex holds the current row's group.
        ' PreviousTotalsGroupIndex starts at -1, so the first group change writes no totals.
        ' FirstRecord lets the first bill category start without a summary row, BillPaymentsRecord
        ' marks a pending bill category, and SummaryBillPaymentsRecord remembers the group of the
        ' last written summary.
        Dim PreviousGroupIndex As Integer = 0
        Dim PreviousTotalsGroupIndex As Integer = -1
        Dim PreviousBillTypeCategory As String = String.Empty
        Dim FirstRecord As Boolean = True
        Dim BillPaymentsRecord As Boolean = False
        Dim SummaryBillPaymentsRecord As Integer = 0
        Dim PaidPrefix As String = "... "
        For Each hr As C_Pay_Bills_History_Row In hrws.Rows

            PreviousGroupIndex = Convert.ToInt32(hr.ProjGroup)
            If Me.cmbContent.SelectedIndex = 1 OrElse Me.cmbContent.SelectedIndex = 2 Then
                ' A group change in a totals mode first flushes any pending bill summary, then
                ' writes the finished group's totals and zeroes them.
                If PreviousTotalsGroupIndex <> PreviousGroupIndex Then

                    ' Summarize bills may have ended previous sub-group. Add summarized records
                    If BillPaymentsRecord = True Then
                        If Me.chkSummarizeBills.Checked = True Then
                            Dim lvwi As New ListViewItem
                            With lvwi
                                ' UseItemStyleForSubItems is off so each cell keeps its own style.
                                .UseItemStyleForSubItems = False
                                .SubItems(0).Text = PreviousBillTypeCategory
                                For a As Integer = 0 To hr.ColAmounts.Count - 1
                                    If TypeTotals(a) > 0D Then
                                        .SubItems.Add(StringMethods.MoneyFormat(TypeTotals(a), True, 2, False))
                                    Else
                                        .SubItems.Add(" ")
                                    End If
                                Next
                                .Group = Me.lvwHistory.Groups.Item(SummaryBillPaymentsRecord.ToString)
                            End With
                            Call Me.lvwHistory.Items.Add(lvwi)
                        End If
                        BillPaymentsRecord = False
                    End If

                    ' Mode 1 underlines group totals; mode 2 shows them without an underline.
                    If Me.cmbContent.SelectedIndex = 1 Then
                        Call AddTotals(DefaultTexts, PreviousTotalsGroupIndex, "---------------------")
                    Else
                        Call AddTotals(DefaultTexts, PreviousTotalsGroupIndex, "---------------------", False)
                    End If
                    For a As Integer = 0 To dtpms.Count - 1
                        DefaultTexts(a) = 0D
                    Next
                    PreviousTotalsGroupIndex = PreviousGroupIndex
                End If
            End If

            Select Case Me.cmbContent.SelectedIndex

                Case 0, 1 ' All detail rows
                    If hr.ProjGroup = ProjectionGroup.BillPayments Then
                        BillPaymentsRecord = True
                        If hr.ParentOutgoCategory <> PreviousBillTypeCategory Then
                            ' ContinueProcessing is never changed from True, so this tests whether
                            ' summarizing is checked.
                            If Me.chkSummarizeBills.Checked = ContinueProcessing Then
                                ' In summarize mode a category change closes the previous
                                ' category: its TypeTotals become one row and are zeroed, except
                                ' at the very first bill category, which has nothing to close yet.
                                If FirstRecord = True Then
                                    FirstRecord = False
                                    PreviousBillTypeCategory = hr.ParentOutgoCategory
                                Else
                                    Dim lvwi As New ListViewItem
                                    With lvwi
                                        .UseItemStyleForSubItems = False
                                        .SubItems(0).Text = PreviousBillTypeCategory
                                        For a As Integer = 0 To hr.ColAmounts.Count - 1
                                            If TypeTotals(a) > 0D Then
                                                .SubItems.Add(StringMethods.MoneyFormat(TypeTotals(a), True, 2, False))
                                            Else
                                                .SubItems.Add(" ")
                                            End If
                                        Next
                                        .Group = Me.lvwHistory.Groups.Item(PreviousGroupIndex.ToString)
                                        SummaryBillPaymentsRecord = PreviousGroupIndex
                                    End With
                                    Call Me.lvwHistory.Items.Add(lvwi)
                                    For a As Integer = 0 To hr.ColAmounts.Count - 1
                                        TypeTotals(a) = 0D
                                    Next
                                End If
                            Else
                                ' Without summarizing, each new category gets a heading row in the
                                ' main form's bill category colour with blank amount cells, and
                                ' its bills follow as detail rows.
                                Dim lvwi As New ListViewItem
                                With lvwi
                                    .UseItemStyleForSubItems = False
                                    .SubItems(0).Text = hr.ParentOutgoCategory
                                    .SubItems(0).ForeColor = F_MDIMain.mrBillCategoryForecolor
                                    For a As Integer = 0 To hr.ColAmounts.Count - 1
                                        lvwi.SubItems.Add(" ")
                                    Next
                                    .Group = Me.lvwHistory.Groups.Item(PreviousGroupIndex.ToString)
                                End With
                                Call Me.lvwHistory.Items.Add(lvwi)
                            End If
                        End If
                        PreviousBillTypeCategory = hr.ParentOutgoCategory
                    Else
                        ' A non-bill row after bill rows closes the last pending bill category,
                        ' placing its summary in the group where the previous summary went.
                        If BillPaymentsRecord = True Then
                            If Me.chkSummarizeBills.Checked = True Then
                                Dim lvwi As New ListViewItem
                                With lvwi
                                    .UseItemStyleForSubItems = False
                                    .SubItems(0).Text = PreviousBillTypeCategory
                                    For a As Integer = 0 To hr.ColAmounts.Count - 1
                                        If TypeTotals(a) > 0D Then
                                            .SubItems.Add(StringMethods.MoneyFormat(TypeTotals(a), True, 2, False))
                                        Else
                                            .SubItems.Add(" ")
                                        End If
                                    Next
                                    .Group = Me.lvwHistory.Groups.Item(SummaryBillPaymentsRecord.ToString)
                                End With
                                Call Me.lvwHistory.Items.Add(lvwi)
                            End If
                            BillPaymentsRecord = False
                        End If
                    End If

                    Select Case hr.ProjGroup

                        Case ProjectionGroup.BillPayments
                            ' Summarized bills are only added up, including zero and negative
                            ' amounts; detail rows below add only positive amounts to the totals.
                            If Me.chkSummarizeBills.Checked = ContinueProcessing Then
                                For a As Integer = 0 To hr.ColAmounts.Count - 1
                                    TypeTotals(a) += hr.ColAmounts(a)
                                    GrandTotals(a) += hr.ColAmounts(a)
                                    DefaultTexts(a) += hr.ColAmounts(a)
                                Next
                            Else
                                Dim lvwi As New ListViewItem
                                With lvwi
                                    Select Case hr.ProjGroup
                                        Case ProjectionGroup.BillPayments
                                            If Me.chkSummarizeBills.Checked = False Then
                                                ' Bill detail rows get the "... " prefix so they
                                                ' read as entries under their category heading.
                                                .SubItems(0).Text = PaidPrefix & hr.ParentName
                                            End If
                                        Case Else
                                            .SubItems(0).Text = hr.ParentName
                                    End Select
                                    For a As Integer = 0 To hr.ColAmounts.Count - 1
                                        ' Amounts of zero or less show blank and are left out of
                                        ' the group and grand totals.
                                        If hr.ColAmounts(a) <= 0D Then
                                            .SubItems.Add(" ")
                                        Else
                                            .SubItems.Add(StringMethods.MoneyFormat(hr.ColAmounts(a), False, 2, False))
                                            DefaultTexts(a) += hr.ColAmounts(a)
                                            GrandTotals(a) += hr.ColAmounts(a)
                                        End If
                                    Next
                                    .Group = Me.lvwHistory.Groups.Item(PreviousGroupIndex.ToString)
                                End With
                                Call Me.lvwHistory.Items.Add(lvwi)
                            End If
                        Case Else
                            ' Rows outside bill payments are always listed in detail under their
                            ' own name.
                            Dim lvwi As New ListViewItem
                            With lvwi
                                Select Case hr.ProjGroup
                                    Case ProjectionGroup.BillPayments
                                        If Me.chkSummarizeBills.Checked = False Then
                                            .SubItems(0).Text = PaidPrefix & hr.ParentName
                                        End If
                                    Case Else
                                        .SubItems(0).Text = hr.ParentName
                                End Select
                                For a As Integer = 0 To hr.ColAmounts.Count - 1
                                    If hr.ColAmounts(a) <= 0D Then
                                        .SubItems.Add(" ")
                                    Else
                                        .SubItems.Add(StringMethods.MoneyFormat(hr.ColAmounts(a), False, 2, False))
                                        DefaultTexts(a) += hr.ColAmounts(a)
                                        GrandTotals(a) += hr.ColAmounts(a)
                                    End If
                                Next
                                .Group = Me.lvwHistory.Groups.Item(PreviousGroupIndex.ToString)
                            End With
                            Call Me.lvwHistory.Items.Add(lvwi)
                    End Select

                Case 2 ' Totals
                    ' Totals mode writes no row per history row; it only accumulates amounts for
                    ' the group and grand totals.
                    For b As Integer = 0 To hr.ColAmounts.Count - 1
                        GrandTotals(b) += hr.ColAmounts(b)
                        DefaultTexts(b) += hr.ColAmounts(b)
                    Next
            End Select
        Next

        ' Bill rows at the end of the history still need their last category summary.
        If BillPaymentsRecord = True AndAlso Me.chkSummarizeBills.Checked = True Then
            ' The final summary goes to the group of the last row read, with one cell per selected
            ' date.
            Dim lvwi As New ListViewItem
            With lvwi
                .UseItemStyleForSubItems = False
                .SubItems(0).Text = PreviousBillTypeCategory
                For a As Integer = 0 To dtpms.Count - 1
                    If TypeTotals(a) > 0D Then
                        .SubItems.Add(StringMethods.MoneyFormat(TypeTotals(a), True, 2, False))
                    Else
                        .SubItems.Add(" ")
                    End If
                Next
                .Group = Me.lvwHistory.Groups.Item(PreviousGroupIndex.ToString)
            End With
            Call Me.lvwHistory.Items.Add(lvwi)
        End If

        ' Group totals are only written when the next group starts, so the last group's totals and
        ' the grand totals are written here, both into the last group seen. With no rows,
        ' PreviousTotalsGroupIndex is still -1 and AddTotals writes nothing; mode 0 gets no
        ' totals.
        Select Case Me.cmbContent.SelectedIndex
            Case 1
                Call AddTotals(DefaultTexts, PreviousTotalsGroupIndex, "---------------------", True)
                Call AddTotals(GrandTotals, PreviousTotalsGroupIndex, "===========", True)
            Case 2
                Call AddTotals(DefaultTexts, PreviousTotalsGroupIndex, "---------------------", False)
                Call AddTotals(GrandTotals, PreviousTotalsGroupIndex, "===========", True)
        End Select

        ' Ends the batched update begun before the list was cleared and restores the normal
        ' cursor.
        Call Me.lvwHistory.EndUpdate()
        Me.lvwHistory.Focus()
        Call FormMethods.TurnOnArrow()

    End Sub

    Private Sub ClearListview()

        ' Columns are removed as well as items, since BuildHistory adds its columns afresh for
        ' each date range.
        Me.lvwHistory.Items.Clear()
        Me.lvwHistory.Columns.Clear()

    End Sub

    Private Sub PrintIt()

        Dim SB As New C_StringBuilder

        ' The header is the form caption, a line break, then the selected date range as shown in
        ' the two combos.
        SB.AppendString(Me.Text)
        SB.AppendString(vbCrLf)
        SB.AppendString("Column range ")
        SB.AppendString(Me.cmbFirstDate.Text)
        SB.AppendString(" to ")
        SB.AppendString(Me.cmbLastDate.Text)
        Dim PrintHeader As String = SB.FullText

        Dim FormMethods As New C_FormMethods
        ' If GetPrintParameters returns False nothing is printed and focus returns to the list.
        If FormMethods.GetPrintParameters(Me, PrintHeader, True) = False Then
            Call Me.lvwHistory.Focus()
            Exit Sub
        End If

        ' The list view is converted using the saved print spacing and font size, and its
        ' Listbox(False) result feeds the print source.
        Dim ConvertListviewToListbox = New C_ConvertListviewToListbox(Me.lvwHistory, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim PrintSource As New C_Print_Source(ConvertListviewToListbox.Listbox(False))
        PrintSource.HeaderText = PrintHeader
        PrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        PrintSource.FooterText = M_Members.gtPreparedWith

        ' The print window uses the header as its document name and receives this form in Go.
        With New F_Print_Window
            .DocumentName = PrintHeader
            Call .Go(PrintSource, Me)
        End With

        Call Me.lvwHistory.Focus()

    End Sub

#End Region

#Region "Functions"
#End Region

End Class
