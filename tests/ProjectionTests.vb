Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The look-ahead projection of the main window (jobs 5-8). The main window is built but not shown
''' (its handle would start the licence check); where one of its menus first greys the window out, the
''' test hands the form the same rows and values the menu does.
''' </summary>
Public Class ProjectionTests

    ''' <summary>
    ''' A monthly income on the first of next month and a rent due on the tenth are entered. Picking
    ''' three months from the menu should give one date column per row cell. The rent shows in the
    ''' payday's column, not a column of its own.
    ''' </summary>
    <Fact>
    Public Sub ProjectionShowsIncomeBillAndNetCashflowForTheChosenMonths()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        AddBill("Home", "Rent", "500", FirstOfNextMonth.AddDays(9), "chk10th")

        ' The click both stores the month count in LocalINIValues and rebuilds the list view, and
        ' the asserts below check both.
        moMain.mnuProjection_Spreadsheet_months_3.PerformClick()

        Assert.Equal(3, LocalINIValues.ProjectionMonths)
        Dim lvw As ListView = moMain.lvwProjection_Projection
        ' Column 0 holds the row descriptions, so the date columns run from 1 to Count - 1.
        Dim iColumns As Integer = lvw.Columns.Count - 1
        Assert.InRange(iColumns, 5, 6)
        Dim nPaid As Integer = 0
        For i As Integer = 1 To iColumns
            ' Each date column's header text parses as a date, and a column dated the first is
            ' taken as a payday.
            Dim bPayday As Boolean = CDate(lvw.Columns(i).Text).Day = 1
            If bPayday Then nPaid += 1
            Assert.Equal(If(bPayday, "2,000.00", ""), Row("Job").SubItems(i).Text.Trim)
            Assert.Equal(If(bPayday, "500.00", ""), Row("     Rent").SubItems(i).Text.Trim)
            ' Net cashflow runs on from column to column. After two paydays it reads Money(3000),
            ' "3,000.00", and a later column with no payday keeps that figure.
            Assert.Equal(Money(1500 * nPaid), Row("Net cashflow").SubItems(i).Text)
            ' Unlike the net cashflow, the change in unallocated balance is per column: 2000 - 500
            ' = 1500 on a payday and 0 elsewhere.
            Assert.Equal(Money(If(bPayday, 1500, 0)), Row("Chg in unallocated balance").SubItems(i).Text)
            ' Each column starts with what the one before it ended with.
            If i > 1 Then
                ' The rows are compared as text with ".00" and padding stripped, so a difference
                ' only in the cents suffix or the spacing does not fail the match.
                Assert.Equal(Row("Net cashflow").SubItems(i - 1).Text.Replace(".00", "").Trim,
                             Row("Unallocated balance").SubItems(i).Text.Replace(".00", "").Trim)
            End If
        Next
        ' Three months counted from the first of next month cover two or three firsts, depending
        ' on where the date columns end.
        Assert.InRange(nPaid, 2, 3)
    End Sub

    <Fact>
    Public Sub SubtotalsRowTotalsAndGroupsShapeTheProjectionAndAreKeptInThePlanINI()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        AddBill("Home", "Rent", "500", FirstOfNextMonth.AddDays(9), "chk10th")
        ' The projection is filled directly, without going through a menu, before the display
        ' switches are tried on it.
        moMain.PopulateProjection()

        ' Subtotalling bills folds each bill row into one "Bill payments" row, which is why the
        ' indented Rent row is gone below.
        moMain.mnuProjection_Spreadsheet_Subtotal_Bills.PerformClick()
        moMain.mnuProjection_Spreadsheet_ShowRowTotals.PerformClick()

        Dim lvw As ListView = moMain.lvwProjection_Projection
        Assert.Null(Row("     Rent"))
        ' Row totals add two columns at the end: "Row Total" at Count - 2 and a share column at
        ' Count - 1.
        Dim iTotal As Integer = lvw.Columns.Count - 2
        Assert.Equal("Row Total", lvw.Columns(iTotal).Text)
        ' Paydays are counted from the cells showing the income, so the expected totals hold
        ' however many paydays fall in the window.
        Dim nPaid As Integer = Row("Job").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Count(Function(c) c.Text = "2,000.00")
        Assert.Equal(Money(500 * nPaid), Row("Bill payments").SubItems(iTotal).Text)
        Assert.Equal(Money(2000 * nPaid), Row("Expected to be available").SubItems(iTotal).Text)
        ' The share column is bills against income: 500·n over 2000·n is 25 whatever n is, shown
        ' with one decimal.
        Assert.Equal("25.0", Row("Bill payments").SubItems(iTotal + 1).Text)

        moMain.mnuProjection_Spreadsheet_ShowGroups.PerformClick()
        Assert.True(lvw.ShowGroups)
        ' The group header text is matched exactly, including its arrows and trailing spaces.
        Assert.Equal(">>>  Bill Payments  ", Row("Bill payments").Group.Header)

        ' The choices are in the plan's INI file (the row-total switch writes it).
        LocalINIValues = New S_Local_INI
        ' Reading into a fresh S_Local_INI shows that the choices came from the file, not from
        ' values held in memory.
        LocalINIValues.ReadINI()
        Assert.True(LocalINIValues.SubtotalBills)
        Assert.False(LocalINIValues.SubtotalIncome)
        Assert.True(LocalINIValues.ShowRowTotals)

        ' Expanding bills undoes the subtotal: the detail row is back and the subtotal row is
        ' gone.
        moMain.mnuProjection_Spreadsheet_Expand_Bills.PerformClick()
        Assert.NotNull(Row("     Rent"))
        Assert.Null(Row("Bill payments"))
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheProjectionInPagesWithHeaderAndFooter()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        moMain.PopulateProjection()

        ' What the projection's Print menu does (F_MDIMain.ProjectionMenus), past the main window's grey-out.
        Dim tHeader As String = "Primary"
        Dim bOK As Boolean
        ' Dialogs.Run starts the first action and hands each dialog that opens to the second. The
        ' typed heading comes back through tHeader, which is why the header lines below are the
        ' two typed lines and not "Primary".
        Dialogs.Run(Sub() bOK = New C_FormMethods().GetPrintParameters(moMain, tHeader, True),
            Sub(d)
                CType(d, F_PrintSaveDialog).txtReportHeading.Text = "My plan" & vbCrLf & "Look ahead"
                Dialogs.Click(d, "OK")
            End Sub)
        Assert.True(bOK)
        ' The list view is turned into plain text lines, using the column spacing and font size
        ' kept in the INI values.
        Dim oListbox As ListBox = New C_ConvertListviewToListbox(moMain.lvwProjection_Projection, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, False).Listbox(False)
        Dim oSource As New C_Print_Source(oListbox) With {.HeaderText = tHeader, .FooterText = gtPreparedWith}
        Dim tPage As String = String.Empty
        ' The print window is opened on the source, and the handler reads its page label before
        ' closing it.
        Dialogs.Run(Sub() Call New F_Print_Window With {.DocumentName = tHeader}.Go(oSource, Nothing),
            Sub(d)
                tPage = CType(d, F_Print_Window).tslPage.Text
                d.Close()
            End Sub)

        Assert.Equal({"My plan", "Look ahead"}, oSource.HeaderLines)
        ' The preview opens on page 1, out of the page count the source worked out.
        Assert.Equal("Page 1 of " & oSource.PageCount, tPage)
        ' Lines from every page are gathered, so the asserts don't depend on which page a row
        ' lands on.
        Dim oLines As List(Of String) = Enumerable.Range(1, oSource.PageCount).SelectMany(Function(i) oSource.PageLines(i)).ToList()
        Assert.Contains(oLines, Function(l) l.StartsWith("Job ") AndAlso l.Contains("2,000.00"))
        Assert.Contains(oLines, Function(l) l.StartsWith("Net cashflow "))

        ' A small page takes more pages, each numbered in its footer.
        Assert.True(oSource.Paginate(New Drawing.RectangleF(0, 0, 400, 300)) > 1)
        ' Paginating into a 400 by 300 area makes more than one page, so page 2 exists and its
        ' footer text can be checked.
        Assert.Equal("Page 2 of " & oSource.PageCount, oSource.PageNumberText(2))

        ' A font size changed in the dialog is not kept when the dialog is cancelled.
        Dim iFontSize As Integer = LocalINIValues.PrintFontSize
        Dialogs.Run(Sub() Call New C_FormMethods().GetPrintParameters(moMain, tHeader, True),
            Sub(d)
                ' The new size is always different from the current one (8 or 16), so a kept
                ' change would show up.
                CType(d, F_PrintSaveDialog).nudFontSize.Value = If(iFontSize = 16, 8, 16)
                d.DialogResult = DialogResult.Cancel
            End Sub)
        ' Reading the INI again shows that the cancelled dialog wrote nothing.
        LocalINIValues.ReadINI()
        Assert.Equal(iFontSize, LocalINIValues.PrintFontSize)
    End Sub

    <Fact>
    Public Sub ExportWritesTheProjectionAsCommaSeparatedText()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        moMain.PopulateProjection()
        ' A new GUID in the name keeps each run's file apart in the temp folder.
        Dim tFile As String = Path.Combine(Path.GetTempPath(), "ycp_" & Guid.NewGuid().ToString("N") & ".csv")
        ' The path is set beforehand, so the Save dialog offers it and the handler only has to
        ' press Save.
        LocalINIValues.PlanExportCSVPath = tFile

        Dialogs.Run(AddressOf moMain.mnuProjection_Spreadsheet_Export_Comma.PerformClick, Sub(d) Dialogs.Click(d, "Save"))

        Dim oLines() As String = File.ReadAllLines(tFile)
        File.Delete(tFile)
        Dim lvw As ListView = moMain.lvwProjection_Projection
        ' The file has one line per projection row plus a header line.
        Assert.Equal(lvw.Items.Count + 1, oLines.Length)
        ' The header's first field is a blank for the description column, followed by the date
        ' column headers.
        Assert.StartsWith(" ," & lvw.Columns(1).Text & ",", oLines(0))
        Dim tNet() As String = oLines.First(Function(l) l.StartsWith("Net cashflow,")).Split(","c)
        Assert.Equal(lvw.Columns.Count, tNet.Length)
        Dim nPaid As Integer = Row("Job").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Count(Function(c) c.Text = "2,000.00")
        Assert.Equal(Money(2000 * nPaid).Replace(gtGroupSeparator, ""), tNet.Last)
        Assert.Equal(tFile, LocalINIValues.PlanExportCSVPath)
    End Sub

    <Fact>
    Public Sub CardPaidBillGoesToTheCardPaymentsRowWhoseCellListsTheBill()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        ' The phone bill is paid by credit card and due on the fifth. It still shows in the
        ' payday's column.
        AddBill("Home", "Phone", "80", FirstOfNextMonth.AddDays(4), "chk5th", M_Enums.HowPaid.CreditCard)
        moMain.PopulateProjection()

        ' Subitem 0 is the row text, so the index found here is also the column index of the first
        ' payday.
        Dim iCol As Integer = Row("Job").SubItems.Cast(Of ListViewItem.ListViewSubItem)().ToList().FindIndex(Function(c) c.Text = "2,000.00")
        Assert.Equal("80.00", Row("     Phone").SubItems(iCol).Text)
        Assert.Equal("80.00", Row("Credit card payments").SubItems(iCol).Text)
        ' Charged, not paid in cash: the cash outgo and the net cashflow leave it out.
        Assert.Equal(".00", Row("Cash payments & set asides").SubItems(iCol).Text)
        Assert.Equal("2,000.00", Row("Net cashflow").SubItems(iCol).Text)

        ' What a double-click on the card payments row opens (F_MDIMain.EditsAndRightClicks), past the grey-out.
        Dim oForm As New F_From_Bills_And_CC With {.Text = "Credit Card Payments"}
        ' MainField reads the main window's private list by reflection, the same list a
        ' double-click would hand the form.
        oForm.Bill_And_CC_Balances = MainField(Of List(Of C_Bill_And_CC_Balances))("moCharged_Payments")
        oForm.ProjectionDates = moMain.moProjectionDates
        oForm.Show()
        ' DoEvents lets the shown form finish loading and fill its list before the rows are read.
        Application.DoEvents()
        Dim oRows As List(Of ListViewItem) = oForm.lvwDetails.Items.Cast(Of ListViewItem)().ToList()
        oForm.Close()
        ' Each charged month adds four rows, less one trailing blank: three charged months give 11
        ' rows.
        Dim nCharged As Integer = Row("     Phone").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Count(Function(c) c.Text = "80.00")
        ' One line a charge, with a dashed line and the column total after each; blank lines between.
        Assert.Equal(4 * nCharged - 1, oRows.Count)
        ' The first detail row is dated like the payday column it belongs to.
        Assert.Equal(CDate(moMain.lvwProjection_Projection.Columns(iCol).Text), CDate(oRows(0).Text))
        Assert.Equal("Phone", oRows(0).SubItems(1).Text)
        Assert.Equal(Money(80, True), oRows(0).SubItems(2).Text)
        ' The last row is a column total. With one charge per column, it equals that charge.
        Assert.Equal(Money(80, True), oRows.Last.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub ChartsShowTheProjectionRowsTheyAreGivenAndCopyToTheClipboard()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        AddBill("Home", "Rent", "500", FirstOfNextMonth.AddDays(9), "chk10th")
        ' Row totals are switched on so the pie below has totals to draw from.
        moMain.mnuProjection_Spreadsheet_ShowRowTotals.PerformClick()
        Dim oDates As C_Projection_Dates = moMain.moProjectionDates
        Dim lvw As ListView = moMain.lvwProjection_Projection
        ' With row totals on, the last two columns are the total and the share. For 8 columns:
        ' dates 1 to 5, total 6, share 7, so iLast is 5.
        Dim iLast As Integer = lvw.Columns.Count - 3
        Dim oText As New C_StringMethods

        ' The forms and what the Charts menu hands them (F_MDIMain.ChartsAndTotals, C_Chart_Chg_In_Cushion_Balance).
        Dim oIncome As New F_Chart_Income With {.Income = Row("Job")}
        oIncome.SetDates(oDates)
        Dim oBottom As New F_Chart_Bottom_Line
        oBottom.SetSubtotals(Row("Net cashflow"), oDates)
        Dim oChange As New F_Chart_Chg_In_Cushion_Balance
        oChange.SetSubtotals(Row("Chg in unallocated balance"), oDates)
        Dim oPie As New F_Chart_Outgo With {.ChartType = ChartValues.Numbers}
        ' The pie takes the main window's private running totals, read by reflection in the order
        ' its SetSubtotals expects.
        oPie.SetSubtotals(MainField(Of Decimal)("mcAvailableTotal"), MainField(Of Decimal)("mcSpendingMoneyTotal"), MainField(Of Decimal)("mcBillTotal"),
                          MainField(Of Decimal)("mcCreditCardTotal"), MainField(Of Decimal)("mcSpecialFocusTotal"), MainField(Of Decimal)("mcSavingsTotal"),
                          MainField(Of Decimal)("mcRemainingTotal"))

        For Each oChart As Tuple(Of Form, String) In {Tuple.Create(Of Form, String)(oIncome, "Job"),
                                                     Tuple.Create(Of Form, String)(oBottom, "Net cashflow"),
                                                     Tuple.Create(Of Form, String)(oChange, "Chg in unallocated balance")}
            ' Point i - 1 stands for column i, since date columns start at 1 and chart points at
            ' 0.
            Dim oSeries As Series = ShownChart(oChart.Item1).Series(0)
            For i As Integer = 1 To iLast
                Assert.Equal(lvw.Columns(i).Text, oSeries.Points(i - 1).AxisLabel)
                ' Cell text is formatted money, so it is parsed back with DecimalFromText before
                ' it is compared to the plotted double.
                Assert.Equal(CDbl(oText.DecimalFromText(Row(oChart.Item2).SubItems(i).Text)), oSeries.Points(i - 1).YValues(0))
            Next
            oChart.Item1.Close()
        Next

        ' The row-totals pie: its slices are the parts of what is expected to be available.
        Dim oSlices As Series = ShownChart(oPie).Series(0)
        ' With only a rent and an income in the plan, the pie has just two slices.
        Assert.Equal({"Bill payments", "Net cashflow"}, oSlices.Points.Select(Function(p) p.AxisLabel).ToArray)
        ' The bill slice equals the Rent row's total, in the column just after the last date.
        Assert.Equal(CDbl(oText.DecimalFromText(Row("     Rent").SubItems(iLast + 1).Text)), oSlices.Points(0).YValues(0))
        ' The slices add up to the "Expected to be available" row total.
        Assert.Equal(CDbl(oText.DecimalFromText(Row("Expected to be available").SubItems(iLast + 1).Text)), oSlices.Points.Sum(Function(p) p.YValues(0)))

        ' Clearing first means the image found afterwards can only have come from the Copy item.
        Clipboard.Clear()
        ' The copy shows a message box, which is accepted and recorded for the check below.
        Dialogs.Run(AddressOf oPie.tspMenu_Copy.PerformClick, AddressOf Dialogs.Accept)
        oPie.Close()
        Assert.Equal({"Chart copied to clipboard"}, Dialogs.Messages)
        Assert.True(Clipboard.ContainsImage())
    End Sub

    ' A plan with no spending-money row (none set aside, so the row is hidden) offers no chart of it.
    <Fact>
    Public Sub SpendingMoneyChartIsNotOfferedWithoutItsRow()
        ' A new plan with nothing entered sets no spending money aside.
        NewMainWindow()
        moMain.PopulateProjection()
        ' The drop-down is opened first, as a user would open it, before the item's state is read.
        moMain.mnuProjection_Budget_Charts.ShowDropDown()
        Assert.False(moMain.mnuProjection_Budget_Charts_SpendingMoney.Enabled)
    End Sub

    ' Net Income vs. Outgo of a plan with incomes but no outgo yet, as the Charts menu hands it the rows.
    <Fact>
    Public Sub IncomeVsOutgoChartShowsTheIncomeAgainstNoOutgo()
        NewMainWindow()
        AddIncome("Job", "2000", FirstOfNextMonth, "chk1st")
        moMain.PopulateProjection()
        Dim oChart As New F_Chart_Income_vs With {.yCaption = "Net Income vs. Outgo", .Income = Row("Job")}
        oChart.SetDates(moMain.moProjectionDates)
        Dim oSeries As SeriesCollection = ShownChart(oChart).Series
        oChart.Close()
        Dim nPaid As Integer = Row("Job").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Count(Function(c) c.Text = "2,000.00")
        ' The income series sums to 2000 for each payday cell in the Job row.
        Assert.Equal(2000.0 * nPaid, oSeries("Income").Points.Sum(Function(p) p.YValues(0)))
        Assert.Equal(0.0, oSeries("Outgo").Points.Sum(Function(p) p.YValues(0)))
    End Sub

    ''' <summary>
    ''' Each test sets this afresh through NewMainWindow, and every helper below reads it.
    ''' </summary>
    Private moMain As F_MDIMain

    ''' <summary>A new plan, and the main window (not shown) as its first start leaves it.</summary>
    Private Sub NewMainWindow()
        ' Each test starts from its own new plan folder, so entries from other tests don't leak
        ' in.
        NewPlanFolder()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' One data set, named "Primary", is registered at the common path, and the print test uses
        ' that name as its first heading.
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        ' The window is created but never shown, so its handle and the check that goes with it
        ' never start.
        moMain = New F_MDIMain
        ' Loading the data set here stands in for what the window's first start would do.
        moMain.InitializeDataSet()
    End Sub

    ''' <summary>A salaried income paid monthly on the day whose box is DayBox, entered in F_Income.</summary>
    Private Sub AddIncome(ByVal Name As String, ByVal Amount As String, ByVal FirstPayday As Date, ByVal DayBox As String)
        Dim f As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        Dialogs.Run(Sub() f.ShowDialog(),
            Sub(d)
                ' The handler sees every dialog that opens. Only the income form itself is filled
                ' in, and any other dialog is accepted.
                If d Is f Then
                    f.rdoSalary.Checked = True
                    f.txtName.Text = Name
                    f.txtNormalSalaryAmount.Text = Amount
                    ' DayBox names the day check box, such as "chk1st", and is found by name among
                    ' the nested controls.
                    Field(Of CheckBox)(f, DayBox).Checked = True
                    f.dtpStartDate.Value = FirstPayday
                    f.btnDone.PerformClick()
                Else
                    Dialogs.Accept(d)
                End If
            End Sub)
    End Sub

    ''' <summary>A bill due monthly on the day whose box is DayBox, entered in F_Bill under a new outgo category.</summary>
    Private Sub AddBill(ByVal Category As String, ByVal Name As String, ByVal Amount As String, ByVal FirstDue As Date, ByVal DayBox As String,
                        Optional ByVal HowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Online)
        ' The category is saved before the form opens, so the form's category list can include it.
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        oCategories.Add(New C_Outgo_Category With {.Name = Category})
        oCategories.Save()
        Dim f As New F_Bill With {.Mode = M_Enums.EventMode.NewEvent}
        Dialogs.Run(Sub() f.ShowDialog(),
            Sub(d)
                If d Is f Then
                    f.txtName.Text = Name
                    f.cmbCategories.SelectedIndex = 0
                    f.txtNormalAmount.Text = Amount
                    ' The enum value is used as the list index, so HowPaid's order has to match
                    ' the order of the how-paid list.
                    f.cmbHowPaid.SelectedIndex = HowPaid
                    Field(Of CheckBox)(f, DayBox).Checked = True
                    f.dtpStartDate.Value = FirstDue
                    f.btnDone.PerformClick()
                Else
                    Dialogs.Accept(d)
                End If
            End Sub)
    End Sub

    Private ReadOnly Property FirstOfNextMonth As Date
        Get
            ' Gives the first of the month after today. AddMonths rolls December over into January
            ' of the next year.
            Return New Date(Today.Year, Today.Month, 1).AddMonths(1)
        End Get
    End Property

    Private Function Field(Of T As Control)(ByVal f As Form, ByVal Name As String) As T
        ' First throws if no control of that type has the name, which shows up as a test failure.
        Return Dialogs.AllControls(f).OfType(Of T)().First(Function(c) c.Name = Name)
    End Function

    ''' <summary>The first projection row with this description, or Nothing.</summary>
    Private Function Row(ByVal Description As String) As ListViewItem
        ' The match is on exact text, so detail rows need their leading spaces, as in "     Rent".
        Return moMain.lvwProjection_Projection.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(r) r.Text = Description)
    End Function

    Private Function Money(ByVal Amount As Decimal, Optional ByVal Symbol As Boolean = False) As String
        ' Amounts are formatted with two decimals, and with a currency symbol only when Symbol is
        ' True, to match what the forms show.
        Return New C_StringMethods().MoneyFormat(Amount, Symbol, 2, False)
    End Function

    ''' <summary>A value the main window keeps to itself and hands to the forms it opens.</summary>
    Private Function MainField(Of T)(ByVal Name As String) As T
        ' GetField returns Nothing for an unknown name, so a misspelt field fails here with a null
        ' reference.
        Return CType(GetType(F_MDIMain).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(moMain), T)
    End Function

    ''' <summary>Shows a chart form (not modally) and returns its chart.</summary>
    Private Function ShownChart(ByVal f As Form) As Chart
        ' The form is shown modelessly and DoEvents lets it load, so its chart is filled before
        ' being returned.
        f.Show()
        Application.DoEvents()
        Return Dialogs.AllControls(f).OfType(Of Chart)().First()
    End Function

End Class
