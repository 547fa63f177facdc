' Holds the main form's chart launchers, the row-total and percent columns of the projection
' spreadsheet, the DTI total rows, the subtotal-menu checks, credit card amortization and the
' automatic deposit prompt. The income charts first turn off row totals and subtotal everything
' except income, show a modal chart, then restore the subtotal menu checks and the row-total
' setting from LocalINIValues. AddRowTotals builds a running cash-flow total from the top of the
' spreadsheet down and leaves it in mcAvailableTotal, which the outgo pie charts pass on. Each
' modal dialog is shown between creating a C_GreyOutForm and a C_ClearForm for this form.
Imports System.ComponentModel
Imports Ionic.Zip

Partial Public Class F_MDIMain
    Inherits Form
#Region "Class variables"
#End Region

#Region "Help menu events"
    ''' <summary>
    ''' When credit card subtotaling is on, the group is subtotaled again with both flags set before
    ''' the credit card slider panel opens; the sinking fund and savings handlers below follow the
    ''' same pattern for their own groups.
    ''' </summary>
    Private Sub cmnuHelp_CreditCards_OpenSlider_Click(sender As Object, e As EventArgs) Handles cmnuHelp_CreditCards_OpenSlider.Click
        If mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked Then
            SetSubtotal(Subtotal.CreditCards, True, True)
        End If
        SwitchToSlider(ShownMainPanel.CreditCards)
    End Sub

    Private Sub cmnuHelp_SinkingFunds_OpenSlider_Click(sender As Object, e As EventArgs) Handles cmnuHelp_SinkingFunds_OpenSlider.Click
        If mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
            SetSubtotal(Subtotal.SpecialFocus, True, True)
        End If
        SwitchToSlider(ShownMainPanel.SpecialFocus)
    End Sub

    Private Sub cmnuHelp_Savings_OpenSlider_Click(sender As Object, e As EventArgs) Handles cmnuHelp_Savings_OpenSlider.Click
        If mnuProjection_Spreadsheet_Subtotal_Saving.Checked Then
            SetSubtotal(Subtotal.Savings, True, True)
        End If
        SwitchToSlider(ShownMainPanel.Saving)
    End Sub

    Private Sub btnHelp_MoreInfo_Click(sender As Object, e As EventArgs) Handles btnHelp_MoreInfo.Click
        ' Shows the more-info context menu, passing the button as sender and False as the third
        ' argument.
        ShowHelpMenu(sender, cmnuHelp_MoreInfo, False)
    End Sub
#End Region

#Region "Chart events"
    ''' <summary>
    ''' Collects income rows from the projection list view into an F_Chart_Income and shows it
    ''' modally. IncomeKey is not read here; OneIncome charts the row currently selected in the list
    ''' view.
    ''' </summary>
    Private Sub ShowIncomeChart(ChartType As IncomeChart, Optional IncomeKey As String = "")
        Dim bShowRowTotals As Boolean
        ' The current row-total setting is kept so it can be restored after the dialog closes,
        ' because the chart is built with row totals turned off.
        bShowRowTotals = LocalINIValues.ShowRowTotals
        LocalINIValues.ShowRowTotals = False
        SaveSubtotalSettings()
        ' Clears every subtotal and then subtotals only income, so the income group has the shape
        ' the chart reads while the dialog is open.
        SetSubtotal(Subtotal.CheckAll, False, False)
        SetSubtotal(Subtotal.Income, True, False)

        Dim oGreyOut As New C_GreyOutForm(Me)
        Dim loChart As New F_Chart_Income
        loChart.SetDates(moProjectionDates)
        Dim sb As New C_StringBuilder
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Select Case ChartType

            Case IncomeChart.AllIncomes
                With sb
                    .AppendString(gtCurrentDataSetName)
                    .AppendString(vbNewLine)
                    .AppendString("Net Income")
                    .AppendString(vbNewLine)
                    .AppendString(loDateRange.DateRangeText)
                    loChart.Title = .FullText
                End With
                ' Rows are taken in list order and only from the ExpectedIncome group; rows with a
                ' blank first column are not passed to the chart.
                For Each loRow As ListViewItem In lvwProjection_Projection.Items
                    If Convert.ToInt32(loRow.Group.Name) = ProjectionGroup.ExpectedIncome Then
                        ' Reaching the total-available row ends the scan, so no income row listed
                        ' after it is charted.
                        If loRow.Tag.ToString = strTOTAL_AVAIL_KEY Then
                            Exit For
                        End If
                        If loRow.SubItems(0).Text.Trim.Length > 0 Then
                            loRow.SubItems(0).Text = (loRow.SubItems(0).Text)
                            loChart.Income = loRow
                        End If
                    End If
                Next

            Case IncomeChart.OneIncome
                ' Requires a selected row; SelectedItems(0) is the first selected item.
                Dim loSelectedRow As ListViewItem = lvwProjection_Projection.SelectedItems(0)
                ' When row totals were on, the row still carries the two columns that AddRowTotals
                ' appends (Row Total and Percent). The loop removes the last subitem and then the
                ' new last one. For example, with 15 subitems it removes index 14 and then 13,
                ' leaving 13.
                If bShowRowTotals Then
                    For MM As Integer = loSelectedRow.SubItems.Count - 1 To loSelectedRow.SubItems.Count - 2 Step -1
                        loSelectedRow.SubItems.RemoveAt(MM)
                    Next
                End If
                ShowCurrentPanel(ShownMainPanel.Allowance, String.Empty, String.Empty)
                With sb
                    .AppendString(gtCurrentDataSetName)
                    .AppendString(vbNewLine)
                    .AppendString("One Net Income")
                    .AppendString(vbNewLine)
                    .AppendString(loDateRange.DateRangeText)
                    loChart.Title = .FullText
                End With
                loChart.Income = loSelectedRow
        End Select
        loChart.ShowDialog(Me)
        ' mbIgnoreClick is raised while the subtotal menu checks are set from LocalINIValues and
        ' lowered afterward, so code that reads the flag can tell these changes apart from user
        ' clicks.
        mbIgnoreClick = True

        With LocalINIValues
            mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
            mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings
            ' Restores the row-total setting captured on entry.
            .ShowRowTotals = bShowRowTotals
        End With
        mbIgnoreClick = False
        ShowCurrentPanel(ShownMainPanel.Allowance, String.Empty, String.Empty)
        Dim oClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Builds an income-versus-outgo or income-versus-expenses chart. The income side comes from
    ''' the ExpectedIncome rows and the other side from subtotal and spending-money rows in the
    ''' other groups.
    ''' </summary>
    Private Sub ShowIncomeVsChart(ChartType As IncomeChart)
        Dim bShowRowTotals As Boolean
        bShowRowTotals = LocalINIValues.ShowRowTotals
        LocalINIValues.ShowRowTotals = False
        SaveSubtotalSettings()
        SetSubtotal(Subtotal.CheckAll, False, False)
        SetSubtotal(Subtotal.Income, True, False)

        Dim oGreyOut As New C_GreyOutForm(Me)
        Dim loChart As New F_Chart_Income_vs
        loChart.SetDates(moProjectionDates)
        ' The chart type only changes the caption and which subtotal rows feed the Outgo side. For
        ' vsOutgo the caption becomes "Net Income vs. Outgo".
        Dim strType As String = "Net Income vs. "
        Select Case ChartType

            Case IncomeChart.vsOutgo
                strType &= "Outgo"

            Case IncomeChart.vsExpenses
                strType &= "Expenses"
        End Select
        loChart.yCaption = strType
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Dim sb As New C_StringBuilder
        With sb
            .AppendString(gtCurrentDataSetName)
            .AppendString(vbNewLine)
            .AppendString(strType)
            .AppendString(vbNewLine)
            .AppendString(loDateRange.DateRangeText)
            loChart.Title = .FullText
        End With
        Dim iNumerator As Integer = 0
        Dim eGroup As ProjectionGroup
        ' eGroup is parsed from the group name on every row, so the Select below always tests the
        ' current row's group.
        For Each loRow As ListViewItem In lvwProjection_Projection.Items
            eGroup = CType(Convert.ToInt32(loRow.Group.Name), ProjectionGroup)
            If eGroup = ProjectionGroup.ExpectedIncome Then
                ' The total-available row is skipped, not used as a stop point, because outgo rows
                ' in later groups still have to be collected.
                If loRow.Tag.ToString = strTOTAL_AVAIL_KEY Then
                    Continue For
                End If
                If loRow.SubItems(0).Text.Trim.Length > 0 Then
                    ' Each charted income label gets a running number, so incomes with the same
                    ' name stay distinct. For example, two rows named "Pay" become "1 Pay" and "2
                    ' Pay".
                    iNumerator += 1
                    loRow.SubItems(0).Text = iNumerator & " " & loRow.SubItems(0).Text
                    loChart.Income = loRow
                End If
            Else
                Select Case loRow.Tag.ToString
                    ' The spending-money row feeds the Outgo side for both chart types.
                    Case strSPENDING_MONEY_KEY
                        loChart.Outgo = loRow
                    Case strSUBTOTAL_KEY
                        ' vsOutgo uses every subtotal row. vsExpenses uses only the credit card
                        ' and sinking fund subtotals, so bill and saving subtotals are left out.
                        Select Case ChartType
                            Case IncomeChart.vsOutgo
                                loChart.Outgo = loRow
                            Case IncomeChart.vsExpenses
                                If eGroup = ProjectionGroup.CreditCardPayments OrElse eGroup = ProjectionGroup.SinkingFundSetAsides Then
                                    loChart.Outgo = loRow
                                End If
                        End Select
                End Select
            End If
        Next
        loChart.ShowDialog(Me)
        mbIgnoreClick = True

        With LocalINIValues
            mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
            mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings
            .ShowRowTotals = bShowRowTotals
        End With
        mbIgnoreClick = False
        ShowCurrentPanel(ShownMainPanel.Allowance, String.Empty, String.Empty)
        Dim oClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Asks for a chart title, then charts net worth. The title defaults to the one saved in
    ''' LocalINIValues, or to the data set name when none is saved.
    ''' </summary>
    Private Sub ShowNetWorthChart()
        Dim strChartTitle As String
        If LocalINIValues.chtNWChartTitle.Length > 0 Then
            strChartTitle = LocalINIValues.chtNWChartTitle
        Else
            strChartTitle = gtCurrentDataSetName
        End If

        Dim change_title As New F_TextInputBox

        With change_title
            .FormText = "Chart Net Worth"
            .Message = "Enter the title for the chart"
            .DefaultValue = strChartTitle
            .ValueRequired = True

            Dim yn As DialogResult = .ShowDialog
            ' On cancel nothing is saved and no chart is shown. Any other result saves the new
            ' title to the INI file before the chart opens.
            If yn <> DialogResult.Cancel Then
                strChartTitle = .NewValue
                LocalINIValues.chtNWChartTitle = strChartTitle
                LocalINIValues.WriteINI()

                Dim cMethod As New C_StringMethods
                ' The chart's present value is parsed from the net worth text shown on the balance
                ' sheet panel.
                Dim p As New F_Chart_Net_Worth With {.NowValue = cMethod.DecimalFromText(lblBalSht_NetWorth.Text)}
                p.SetSubtotals()
                Dim sb As New C_StringBuilder
                sb.AppendString(strChartTitle)
                sb.AppendString(vbNewLine)
                sb.AppendString("Net Worth")
                p.Title = sb.FullText
                Dim grey1 As New C_GreyOutForm(Me)
                p.ShowDialog(Me)
                Dim oClearForm As New C_ClearForm(Me)
                oClearForm = Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' Charts one projection row (the caller's net cash flow row) over the current projection
    ''' dates.
    ''' </summary>
    Private Sub ShowNetCashFlowChart(ByVal ProjectionRow As ListViewItem)
        Dim cbIt As New F_Chart_Bottom_Line
        cbIt.SetSubtotals(ProjectionRow, moProjectionDates)
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Dim sb As New C_StringBuilder
        With sb
            .AppendString(gtCurrentDataSetName)
            .AppendString(vbNewLine)
            .AppendString("Net Cashflow")
            .AppendString(vbNewLine)
            .AppendString(loDateRange.DateRangeText)
            cbIt.Title = .FullText
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        cbIt.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)
        oClearForm = Nothing
    End Sub

    ''' <summary>
    ''' Pie chart of the outgo subtotals held in the form's fields. The last subtotal is passed as
    ''' 0, so the remaining total is left out of this chart.
    ''' </summary>
    Private Sub OutgoPieChart(ByVal Type As ChartValues)
        Dim by As New F_Chart_Outgo
        by.ChartType = Type
        ' mcAvailableTotal is set at the end of AddRowTotals, so its value depends on that method
        ' having run.
        by.SetSubtotals(mcAvailableTotal, mcSpendingMoneyTotal, mcBillTotal, mcCreditCardTotal, mcSpecialFocusTotal, mcSavingsTotal, 0)
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Dim sb As New C_StringBuilder
        With sb
            .AppendString(gtCurrentDataSetName)
            .AppendString(vbNewLine)
            .AppendString("Row Totals Outgo ")
            ' Type picks the title suffix: Numbers gives "Amounts" and Percent gives "Percents".
            Select Case Type
                Case ChartValues.Numbers
                    .AppendString("Amounts")
                Case ChartValues.Percent
                    .AppendString("Percents")
            End Select
            .AppendString(vbNewLine)
            .AppendString(loDateRange.DateRangeText)
            by.Title = .FullText
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        by.ShowDialog(Me)

        Dim oClearForm As New C_ClearForm(Me)
        oClearForm = Nothing
    End Sub

    ''' <summary>
    ''' Same chart form as OutgoPieChart, but mcRemainingTotal is passed as the last subtotal and
    ''' the title adds a "With Net Cashflow" line.
    ''' </summary>
    Private Sub RowTotalsPieChart(ByVal Type As ChartValues)
        Dim by As New F_Chart_Outgo()
        by.ChartType = Type
        by.SetSubtotals(mcAvailableTotal, mcSpendingMoneyTotal, mcBillTotal, mcCreditCardTotal, mcSpecialFocusTotal, mcSavingsTotal, mcRemainingTotal)
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Dim sb As New C_StringBuilder
        With sb
            .AppendString(gtCurrentDataSetName)
            .AppendString(vbNewLine)
            .AppendString("Row Totals Outgo ")
            Select Case Type
                Case ChartValues.Numbers
                    .AppendString("Amounts")
                Case ChartValues.Percent
                    .AppendString("Percents")
            End Select
            .AppendString(vbNewLine)
            .AppendString("With Net Cashflow")
            .AppendString(vbNewLine)
            .AppendString(loDateRange.DateRangeText)
            by.Title = .FullText
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        by.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)
        oClearForm = Nothing
    End Sub

    ''' <summary>
    ''' Finds the spending-money set-aside row by its label text and charts it over the projection
    ''' dates.
    ''' </summary>
    Private Sub ShowSpendingMoneyChart()
        Dim lvm As New C_ListviewMethods
        Dim allowance_text As String
        ' The label depends on the grouping mode. With groups shown, the row reads only the
        ' set-aside text; without groups, the spending money name is put in front of it.
        If mbShowGroups Then
            allowance_text = strSET_ASIDES
        Else
            allowance_text = gtSpendingMoneyName & " " & strSET_ASIDES
        End If
        Dim index As Integer = lvm.IndexOf(lvwProjection_Projection, 0, allowance_text, True, True)

        Dim sm As New F_Chart_Spending_Money
        sm.SetSubtotals(lvwProjection_Projection.Items(index), moProjectionDates)
        Dim loDateRange As New C_ProjectionColumnsDateRange
        Dim sb As New C_StringBuilder
        With sb
            .AppendString(gtCurrentDataSetName)
            .AppendString(vbNewLine)
            .AppendString(gtSpendingMoneyName)
            .AppendString(" Set Asides")
            .AppendString(vbNewLine)
            .AppendString(loDateRange.DateRangeText)
            sm.Title = .FullText
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        sm.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)
        oClearForm = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Appends a dashed separator row and then a formatted total row to the monthly bills list or
    ''' the gross monthly income list, depending on Side. A Side value other than Bill or Income
    ''' adds nothing.
    ''' </summary>
    Private Sub AddDTITotal(Amount As Decimal, Side As DTISide)
        Dim new_item As New ListViewItem
        With new_item
            .SubItems(0).Text = String.Empty
            Const csDASH_LINE As String = "---------------------"
            .SubItems.Add(csDASH_LINE)
        End With
        Select Case Side
            Case DTISide.Bill : Me.lvwDTI_MonthlyBills.Items.Add(new_item)
            Case DTISide.Income : lvwDTI_GrossMonthlyIncome.Items.Add(new_item)
        End Select


        ' A new item is created because the separator item is already in a list view's Items.
        new_item = New ListViewItem
        Dim clsStrings As New C_StringMethods
        With new_item
            .SubItems(0).Text = mtTotalLine
            .SubItems.Add(clsStrings.MoneyFormat(Amount, False, 2, False))
        End With
        Select Case Side
            Case DTISide.Bill : Me.lvwDTI_MonthlyBills.Items.Add(new_item)
            Case DTISide.Income : lvwDTI_GrossMonthlyIncome.Items.Add(new_item)
        End Select

    End Sub

    ''' <summary>
    ''' When row totals are enabled, appends Row Total and Percent columns to the projection and
    ''' fills them row by row. The rows are read top to bottom, and the cash-flow total grows as the
    ''' money-on-hand and income rows are passed.
    ''' </summary>
    Private Sub AddRowTotals()
        Dim iLastColumn As Integer
        Dim iSubtotal, iPercent As Integer
        If LocalINIValues.ShowRowTotals Then
            ' iLastColumn is taken before the two columns are added, so it is the index of the
            ' last projection column. For example, with 13 columns it is 12, and after the
            ' additions iSubtotal is 13 and iPercent is 14.
            iLastColumn = lvwProjection_Projection.Columns.Count - 1

            AddProjectionColumn("Row Total", 80, HorizontalAlignment.Right)
            AddProjectionColumn("Percent", 80, HorizontalAlignment.Right)
            iSubtotal = lvwProjection_Projection.Columns.Count - 2
            iPercent = iSubtotal + 1

            Dim clsLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            Dim rTotalCashFlow As Decimal
            Dim eGroup As ProjectionGroup = ProjectionGroup.MoneyOnHand
            Dim clsStrings As New C_StringMethods
            Dim clsMath As New C_Math
            For Each loRow As ListViewItem In lvwProjection_Projection.Items
                ' Every row gets both cells with the row-total color before any row is skipped, so
                ' the two new columns have a cell on every row.
                loRow.SubItems.Add(" ")
                loRow.SubItems(iSubtotal).BackColor = mrRowTotalColor
                loRow.SubItems.Add(" ")
                loRow.SubItems(iPercent).BackColor = mrRowTotalColor
                Dim cRowTotal As Decimal = 0
                Dim tag As String = loRow.Tag.ToString
                ' If the group name does not convert, eGroup keeps the previous row's group
                ' (MoneyOnHand for the first row).
                Try
                    eGroup = CType(Convert.ToInt32(loRow.Group.Name), ProjectionGroup)
                Catch ex As Exception

                End Try
                If tag.StartsWith(strBILL_CAT) Then Continue For
                ' Separator rows copy their dashed or double line into the Row Total column
                ' instead of a number.
                If loRow.SubItems(1).Text = "---------------------" Then
                    loRow.SubItems(iSubtotal).Text = "---------------------"
                    Continue For
                End If
                If loRow.SubItems(1).Text = "===========" Then
                    loRow.SubItems(iSubtotal).Text = "==========="
                    Continue For
                End If
                Select Case tag
                    Case strCCs, strSFs, strSAVINGS_ID
                        Continue For
                    Case strTOTAL_AVAIL_KEY
                        ' The total-available row shows the cash flow gathered so far, from the
                        ' rows listed above it, as 100 percent.
                        loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(rTotalCashFlow, False, 2, False)
                        loRow.SubItems(iPercent).Text = "100.0"
                    Case Else
                        ' Rows with a blank label get no total, except in grouped mode for rows of
                        ' the Allowance group.
                        If loRow.SubItems(0).Text.Trim.Length = 0 Then
                            If mbShowGroups = False Then
                                Continue For
                            Else
                                If eGroup <> ProjectionGroup.Allowance Then
                                    Continue For
                                End If
                            End If
                        End If
                        Select Case eGroup

                            Case ProjectionGroup.MoneyOnHand
                                Select Case loRow.SubItems(0).Text
                                    Case strCUSHION
                                        ' The cushion row adds only its first value column, not
                                        ' the whole row.
                                        rTotalCashFlow += clsStrings.DecimalFromText(loRow.SubItems(1).Text)
                                        loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(rTotalCashFlow, False, 2, False)

                                    Case strLEDGERS
                                        Dim all_ledgers As Decimal = 0
                                        ' Ledger rows sum columns 1 through iSubtotal - 1, which
                                        ' is the same span as 1 through iLastColumn.
                                        For iCol As Integer = 1 To iSubtotal - 1
                                            all_ledgers += clsStrings.DecimalFromText(loRow.SubItems(iCol).Text)
                                        Next
                                        loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(all_ledgers, False, 2, False)
                                        rTotalCashFlow += all_ledgers
                                End Select

                            Case ProjectionGroup.ExpectedIncome
                                Dim row_total As Decimal = 0
                                For iItem As Integer = 1 To iLastColumn
                                    row_total += clsStrings.DecimalFromText(loRow.SubItems(iItem).Text)
                                Next
                                loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(row_total, False, 2, False)
                                rTotalCashFlow += row_total

                            ' Outgo rows get a percent measured against the cash flow gathered so
                            ' far. That is why money-on-hand and income rows have to appear above
                            ' them in the list.
                            Case ProjectionGroup.Allowance, ProjectionGroup.CreditCardPayments, ProjectionGroup.SinkingFundSetAsides, ProjectionGroup.SavingSetAsides
                                For iItem As Integer = 1 To iLastColumn
                                    cRowTotal += clsStrings.DecimalFromText(loRow.SubItems(iItem).Text)
                                Next
                                loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(cRowTotal, False, 2, False)
                                loRow.SubItems(iPercent).Text = clsMath.PercentValue(cRowTotal, rTotalCashFlow, 1)

                            Case ProjectionGroup.BillPayments
                                If tag = strSUBTOTAL_KEY Then
                                    ' The bill subtotal row takes its value from mcBillTotal
                                    ' instead of summing its cells.
                                    cRowTotal = mcBillTotal
                                Else
                                    For iItem As Integer = 1 To iLastColumn
                                        cRowTotal += clsStrings.DecimalFromText(loRow.SubItems(iItem).Text)
                                    Next
                                End If
                                loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(cRowTotal, False, 2, False)
                                loRow.SubItems(iPercent).Text = clsMath.PercentValue(cRowTotal, rTotalCashFlow, 1)

                            Case ProjectionGroup.TotalOutgo
                                Select Case loRow.SubItems(0).Text
                                    Case strOUTGO
                                        For iItem As Integer = 1 To iLastColumn
                                            cRowTotal += clsStrings.DecimalFromText(loRow.SubItems(iItem).Text)
                                        Next
                                        loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(cRowTotal, False, 2, False)
                                        loRow.SubItems(iPercent).Text = clsMath.PercentValue(cRowTotal, rTotalCashFlow, 1)
                                    Case strNET_CASH_FLOW
                                        ' Net cash flow is not summed. It takes the value in the
                                        ' last projection column, because each period carries the
                                        ' running result forward.
                                        cRowTotal = clsStrings.DecimalFromText(loRow.SubItems(iSubtotal - 1).Text)
                                        loRow.SubItems(iSubtotal).Text = clsStrings.MoneyFormat(cRowTotal, False, 2, False)
                                        loRow.SubItems(iPercent).Text = clsMath.PercentValue(cRowTotal, rTotalCashFlow, 1)
                                End Select
                        End Select
                End Select
            Next
            ' Saves the gathered cash flow for the pie charts and changes the menu caption to its
            ' hide text.
            mcAvailableTotal = rTotalCashFlow
            mnuProjection_Spreadsheet_ShowRowTotals.Text = mtHideRowTotals
        End If
    End Sub

    ''' <summary>
    ''' True only when all five subtotal menu items are checked.
    ''' </summary>
    Private Function AllGroupsSubtotaled() As Boolean
        If mnuProjection_Spreadsheet_Subtotal_Bills.Checked AndAlso
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked AndAlso
            mnuProjection_Spreadsheet_Subtotal_Income.Checked AndAlso
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked AndAlso
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then

            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Formats the current balance of the ledger found by the spending-money parent key.
    ''' </summary>
    Friend Function AllowanceBalance() As String
        Dim aLedger As C_Ledger
        aLedger = New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strSPENDING_MONEY_KEY)
        Dim clsStrings As New C_StringMethods
        Return clsStrings.MoneyFormat(aLedger.CurrentBalance, False, 2, False)
    End Function

    ''' <summary>
    ''' Opens the amortization dialog for the credit card with this key. A card that is already
    ''' amortized needs confirmation first, because its scheduled payments will be cleared.
    ''' </summary>
    Private Sub AmortizeCreditCard(ByVal Key As String)
        Dim clsCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim had_payments As Boolean = clsCreditCards.ItemByKey(Key).Amortized
        Dim oGreyOut As New C_GreyOutForm(Me)

        Dim oClearForm As New C_ClearForm

        If had_payments Then

            ' Cancel is the default button, so pressing Enter does not remove payments.
            Dim msgbox_reply = MessageBox.Show("All scheduled amortization payments will be removed. Continue?", "Amortize Credit Card", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If msgbox_reply = Windows.Forms.DialogResult.Cancel Then
                ' The early return clears the form itself, because the ClearIt call at the end of
                ' the method is skipped on this path.
                oClearForm.ClearIt(Me)
                Return
            End If
        End If

        Dim amortize = New F_Credit_Card_Amortize
        With amortize
            .BillStartDate = Me.moProjectionDates.PaymentsStartDate.BaseDate
            .CallingForm = Me
            ' Tells the dialog to clear the existing payments only when the card was already
            ' amortized.
            .ClearPayments = had_payments
            .CreditCardKey = Key
            .ShowDialog(Me)
        End With

        oClearForm.ClearIt(Me)
    End Sub

    ''' <summary>
    ''' True when at least one of the five subtotal menu items is checked.
    ''' </summary>
    Private Function AnyGroupSubtotaled() As Boolean
        If mnuProjection_Spreadsheet_Subtotal_Bills.Checked OrElse mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked OrElse mnuProjection_Spreadsheet_Subtotal_Income.Checked OrElse mnuProjection_Spreadsheet_Subtotal_Saving.Checked OrElse mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Offers each past-due income as a deposit through one F_Deposit dialog. It returns at once
    ''' when there are no past-due incomes, and does nothing unless at least one payment file
    ''' exists.
    ''' </summary>
    Private Sub AutoDeposit(Optional DoingRestore As Boolean = False)
        If moPastDueIncomes.Items.Count = 0 Then
            Return
        End If
        Dim clsPaymentFile As New C_Payment_Files
        Dim LastDateInFiles As String = String.Empty
        Dim iCount As Integer = clsPaymentFile.Count
        If iCount > 0 Then
            ' The last entry of FileSortDates gives the as-of date when no last-opened date has
            ' been saved.
            LastDateInFiles = clsPaymentFile.FileSortDates(iCount - 1)

            Dim sort_asof_date As New C_Date
            ' If the stored last-opened date already matches a freshly created C_Date, the method
            ' stops before any prompt. The end of the method stores that same kind of date.
            If sort_asof_date.SortDateString = LocalINIValues.LastDateDataSetOpened Then
                Exit Sub
            End If

            Dim clsDateMethods As New C_DateMethods
            Const CONST_ZERO As Integer = 0
            Dim LastDateOpened As New C_Date

            If LocalINIValues.LastDateDataSetOpened.Length > CONST_ZERO Then
                sort_asof_date.SortDateString = LocalINIValues.LastDateDataSetOpened
            Else
                sort_asof_date.SortDateString = LastDateInFiles
            End If

            ' Sort strings are compared as text. The as-of date moves ahead one day when it is
            ' earlier than LastDateOpened.
            If sort_asof_date.SortDateString < LastDateOpened.SortDateString Then
                sort_asof_date.AddDays(1)
            End If

            Dim alSortedDates As New List(Of String)
            Dim alKeys As New List(Of String)

            Dim clsStrings As New C_StringMethods
            For Each deposit As C_Projection_Income In (moPastDueIncomes.Items)
                ' Duplicates are matched on income key, receipt date and amount. For example, two
                ' entries for the same income on the same date for 100.00 give the same string,
                ' and the key of the second is queued for removal.
                Dim sTemp As String = deposit.IncomeKey & deposit.ReceiptSortDate & clsStrings.MoneyFormat(deposit.ReceiptAmount, True, 2, False)
                If alSortedDates.Contains(sTemp) Then
                    alKeys.Add(deposit.Key)
                Else
                    alSortedDates.Add(sTemp)
                End If
            Next

            For Each key As String In alKeys
                moPastDueIncomes.RemoveByKey(key)
            Next
            Dim trying_date As New C_DateProperties
            Dim new_deposit As New F_Deposit
            new_deposit.AutoDeposit = True
            ' The turn-off checkbox is only shown when called during a restore.
            If DoingRestore Then
                new_deposit.chkTurnOffAutoDeposit.Visible = True
            End If

            Dim akeys_history As New List(Of String)
            Dim deposit_seen As New C_Projection_Income
            For CC As Integer = 0 To moPastDueIncomes.Items.Count - 1

                deposit_seen = moPastDueIncomes.Item(CC)
                ' Keys already seen are skipped, so each key is offered at most once.
                If akeys_history.Contains(deposit_seen.Key) Then
                    Continue For
                End If
                akeys_history.Add(deposit_seen.Key)

                ' Receipts outside the range set by the as-of date and LastDateOpened are not
                ' offered.
                If trying_date(deposit_seen.ReceiptDate, sort_asof_date.BaseDate, LastDateOpened.BaseDate) = False Then
                    Continue For
                End If

                ' With auto-deposit turned off, the loop still runs but offers nothing, and the
                ' state below is still reset and saved.
                If LocalINIValues.ShowAutoDeposit = False Then
                    Continue For
                End If

                If new_deposit.chkTurnOffAutoDeposit.Checked Then
                    Continue For
                End If

                ' The same dialog is filled again for each receipt. The memo is cleared so text
                ' typed for one deposit is not carried into the next.
                With new_deposit
                    .txtDescription.Text = deposit_seen.Description
                    .txtMemo.Text = String.Empty
                    .IncomeKey = deposit_seen.IncomeKey
                    .dtpEntryDate.Value = deposit_seen.ReceiptDate
                    .txtAmount.Text = clsStrings.MoneyFormat(deposit_seen.ReceiptAmount, True, 2, False)
                    ' Any result other than OK, or checking the turn-off box, ends the whole run
                    ' and skips every remaining receipt.
                    If .ShowDialog(Me) <> DialogResult.OK Then
                        Exit For
                    End If
                    If .chkTurnOffAutoDeposit.Checked Then
                        Exit For
                    End If
                End With
            Next
            clsStrings = Nothing
            ' The past-due list is emptied and the last-opened date is saved, so a later call on
            ' the same date returns early.
            moPastDueIncomes = New C_Projection_Incomes
            LocalINIValues.LastDateDataSetOpened = LastDateOpened.SortDateString
            LocalINIValues.WriteINI()
        End If
    End Sub


End Class
