' Builds the credit-card rows and the special-focus (sinking fund) rows of the projection
' spreadsheet. Each routine turns an item into a bill and asks C_Get_Projection_Payments for its
' dated payments over moProjectionDates. It then drops any payment already matched by a recorded
' payment in moPayments, sums the rest into period columns and passes the formatted strings to
' AddProjectionItem. Both routines share form-level state: mtEntries is reused as the display row,
' and mcSubtotals and mcItemsListed are reset at the start of each routine. They also add to group
' totals (mcCreditCardColumnTotals/mcCreditCardTotal or mcSpecialFocusTotals/mcSpecialFocusTotal).
' A menu check mark decides whether one row per item or a single subtotal row is shown, but the
' totals grow either way.
Imports System.Drawing.Color
Partial Public Class F_MDIMain
    Inherits Form
#Region "Procedures"

#Region "Buttons and Menus and KeyDown"
#Region "Projection"


#End Region 'Projection
#End Region 'Buttons and Menus and KeyDown

#Region "Projection"
#Region "Credit Cards"
    ''' <summary>
    ''' For each active card: builds its payments, shifts them by the card's lead time, removes
    ''' those already recorded, sums them per column, spreads the card's ledger balance over those
    ''' columns into mcLedgers and moBill_And_CC_Balances, and adds a row unless the card is hidden.
    ''' </summary>
    Private Sub AddProjectionCreditCards()
        Dim loLedger As C_Ledger = Nothing
        Dim lcBalance As Decimal = 0.0
        Dim mcEntries() As Decimal = New Decimal(miNumericColumns) {}
        ' Row names are indented by these five spaces under a category header; with payment
        ' categories off the prefix is empty.
        Dim ltAgent As String = "     "
        Dim ltName As String = String.Empty
        Dim llAmortized As Boolean = False
        If Not M_Members.LocalINIValues.ShowPaymentCategories Then
            ltAgent = String.Empty
        End If
        Dim FirstTime As Boolean = True
        Dim loBill As C_Bill = Nothing
        Dim FirstTime2 As Boolean = True
        Dim PayRemove As Decimal = 0.0
        Dim ltPayRemove As String = String.Empty
        Dim llTest As Boolean = False
        Dim loPayment As C_Projection_Payment
        Dim lcDate As New C_Date
        Dim lcNumericPaymentTotal As Decimal = 0.0
        ' mcSubtotals and mcItemsListed are also used by AddProjectionSpecialFocus, so they must
        ' be cleared here before this group is summed.
        ReDim mcSubtotals(miNumericColumns)
        mcItemsListed = 0.0
        Dim loBill_And_CC_Bal As C_Bill_And_CC_Balances = Nothing
        Dim lcDate_2 As New C_Date
        Dim ltHolidays As New List(Of String)
        Dim StrMng As New C_StringMethods
        Dim loCC As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim loProjectionPayments As C_Projection_Payments

        For Each loCC_In_List As C_Credit_Card In loCC.Items
            If loCC_In_List.Active Then
                loBill = New C_Bill
                ' The card is turned into a bill so the same payment generator used elsewhere can
                ' schedule its payments.
                loBill = BuildDummyCreditCardBill(loCC_In_List)
                Dim loProjectionPayments_Holder As New C_Get_Projection_Payments(loBill, moProjectionDates, False)
                loProjectionPayments = loProjectionPayments_Holder.ProjectionPayments
                ' The holiday list covers the same bill and dates and is only used by the
                ' lead-time shift below.
                Dim loHols As New C_Get_Holidays(loBill, moProjectionDates)
                ltHolidays = loHols.ProjectionHolidays
                ' Each scheduled date is moved back by PaymentLeadTime days. The holiday list and
                ' WorkdayBefore are passed so C_Date can handle non-working days.
                If loCC_In_List.PaymentLeadTime > 0 Then

                    For Each ThisCC As C_Projection_Payment In loProjectionPayments.Items
                        lcDate_2.BaseDate = ThisCC.PaymentDate
                        lcDate_2.AddDays(-loCC_In_List.PaymentLeadTime, ltHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
                        ThisCC.PaymentDate = lcDate_2.BaseDate
                    Next

                End If 'loCC_In_List.PaymentLeadTime  > 0 Then

                Dim loPayments = moPayments.ItemsByObjectKey(loCC_In_List.Key)
                ' The loop walks backwards so that removing an item does not shift the indexes of
                ' items not yet visited.
                For lz = loProjectionPayments.Count - 1 To 0 Step -1
                    loPayment = loProjectionPayments.Items(lz)
                    PayRemove = loPayment.PaymentAmount
                    ltPayRemove = loPayment.PaymentSortDate
                    ' A projected payment is dropped when one recorded payment has both the same
                    ' amount and the same sort date.
                    If loPayments.Exists(Function(p) p.ProjectedAmount = PayRemove AndAlso p.DueDateSortDate = ltPayRemove) Then
                        loProjectionPayments.Remove(loPayment)
                    End If
                Next
                ' mtEntries is shared by every row, so it is refilled with mtZeroValue before each
                ' card; otherwise the previous card's figures would show.
                For x = 0 To miNumericColumns
                    mtEntries(x) = mtZeroValue
                Next x
                mcEntries = New Decimal(miNumericColumns) {}
                If loProjectionPayments.Count > 0 Then
                    'first loop segragates the payments by pay period
                    For Each loProjectionPayment As C_Projection_Payment In loProjectionPayments.Items
                        ' Column i-1 takes payments whose sort date is on or after
                        ' SortDateString(i) and before SortDateString(i+1). For example, a payment
                        ' dated on boundary 3 lands in column 2. Payments outside every range, or
                        ' with a non-positive amount, are left out. The comparison is between
                        ' strings, so the sort dates must share a format that orders correctly.
                        For i = 1 To (moProjectionDates.UBound - 2)
                            lcDate.BaseDate = loProjectionPayment.PaymentDate
                            If loProjectionPayment.PaymentAmount > 0 AndAlso lcDate.SortDateString >= moProjectionDates.SortDateString(i) AndAlso lcDate.SortDateString < moProjectionDates.SortDateString(i + 1) Then
                                mcEntries(i - 1) += loProjectionPayment.PaymentAmount
                                Exit For
                            End If
                        Next
                    Next
                    'the following loop shows the totals
                    For x = 0 To miNumericColumns
                        If mcEntries(x) <> 0 Then
                            mtEntries(x) = StrMng.MoneyFormat(mcEntries(x), False, 2, False)
                            mcCreditCardColumnTotals(x) += mcEntries(x)
                            mcSubtotals(x) += mcEntries(x)
                        End If
                    Next x
                End If 'loProjectionPayments.Count > 0 then

                ' The amount that can cover payments is the card ledger's current balance, plus
                ' the linked ledger's balance when the card has one.
                lcNumericPaymentTotal = 0.0

                loLedger = New C_Ledger
                loLedger = moLedgers.ItemByParentKey(loCC_In_List.Key)
                lcNumericPaymentTotal += loLedger.CurrentBalance
                If loCC_In_List.IsLinkedToALedger Then
                    loLedger = New C_Ledger
                    loLedger = moLedgers.ItemByParentKey(loCC_In_List.LinkLedgerKey)
                    lcNumericPaymentTotal += loLedger.CurrentBalance
                End If

                lcBalance = 0.0
                ' With a positive balance, it is used up left to right across columns that have a
                ' payment. Each column gets its full payment while money remains, and the column
                ' where it runs out gets only the remainder. For example, a balance of 250 against
                ' payments of 100, 100, 100 records 100, 100 and 50, then stops. With a zero or
                ' negative balance, nothing is recorded.
                If lcNumericPaymentTotal > 0 Then
                    lcBalance = lcNumericPaymentTotal
                    For i = 0 To miNumericColumns
                        If mcEntries(i) > 0 Then
                            loBill_And_CC_Bal = New C_Bill_And_CC_Balances
                            loBill_And_CC_Bal.Type = M_Enums.ProjectionItemType.CreditCard
                            loBill_And_CC_Bal.Name = loCC_In_List.CardName
                            loBill_And_CC_Bal.ColNbr = i
                            lcBalance -= mcEntries(i)
                            If lcBalance <= 0 Then
                                mcLedgers(i) += lcBalance + mcEntries(i)
                                loBill_And_CC_Bal.Amount = lcBalance + mcEntries(i)
                                moBill_And_CC_Balances.Add(loBill_And_CC_Bal)
                                Exit For
                            Else
                                mcLedgers(i) += mcEntries(i)
                                loBill_And_CC_Bal.Amount = mcEntries(i)
                                moBill_And_CC_Balances.Add(loBill_And_CC_Bal)
                            End If
                        End If 'mcEntries(i) > 0 then
                    Next
                End If 'lcNumericPaymentTotal > 0 Then
                ' llTest True means the card row is hidden. That happens only when the hide
                ' setting is on, the card does not ask to be shown anyway, and no column has a
                ' positive payment.
                llTest = True
                If M_Members.LocalINIValues.HideCCWhenNoPaymentDue AndAlso Not loCC_In_List.ShowWhenNoPaymentsScheduled Then
                    For i As Integer = 0 To mcEntries.Count - 1
                        If mcEntries(i) > 0 Then
                            llTest = False
                            Exit For
                        End If
                    Next
                Else
                    llTest = False
                End If 'M_Members.LocalINIValues.HideCCWhenNoPaymentDue and not loCC_In_List.ShowWhenNoPaymentsScheduled then
                If Not llTest Then
                    ' mcItemsListed counts every card that passes the filter, even in subtotal
                    ' mode, so the subtotal row below is written only when at least one card
                    ' qualified.
                    mcItemsListed += 1
                    If Not mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked Then
                        ' The blank separator line and the category header are written only once,
                        ' before the first card row of the group; the header is skipped when
                        ' mbShowGroups is set.
                        If FirstTime Then
                            FirstTime = False
                            AddLine_Blank(CStr(M_Enums.ProjectionGroup.CreditCardPayments), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)
                        End If
                        If FirstTime2 Then
                            If Not mbShowGroups Then AddPaymentCategory(strCREDIT_CARDS, M_Enums.ProjectionGroup.CreditCardPayments, strCCs)
                            FirstTime2 = False
                        End If
                        ltName = ltAgent + loBill.Name
                        If loCC_In_List.Amortized = True Then
                            llAmortized = True
                        Else
                            llAmortized = False
                        End If
                        ' The card's key is passed with the row; the amortized flag comes straight
                        ' from the card.
                        AddProjectionItem(ltName, CStr(M_Enums.ProjectionGroup.CreditCardPayments), mtEntries, llAmortized, loCC_In_List.Key,
                                          True, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, False, False, False, False, False, False)
                    End If 'mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked then
                End If 'Not llTest then
            End If 'loCC_In_List.Active then
        Next loCC_In_List

        ' In subtotal mode a single blank line and a strCC_TOTAL row, keyed by strSUBTOTAL_KEY,
        ' replace the card rows. Zero columns are reset to mtZeroValue because mtEntries still
        ' holds the last card's values. Either way, mcCreditCardTotal gets the sum of every
        ' subtotal column.
        If mcItemsListed > 0 Then
            If mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked Then
                AddLine_Blank(CStr(M_Enums.ProjectionGroup.CreditCardPayments), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)
                For i = 0 To miNumericColumns
                    If mcSubtotals(i) <> 0 Then
                        mtEntries(i) = StrMng.MoneyFormat(mcSubtotals(i), False, 2, False)
                        mcCreditCardTotal += mcSubtotals(i)
                    Else
                        mtEntries(i) = mtZeroValue
                    End If
                Next i
                ltName = strCC_TOTAL
                AddProjectionItem(ltName, CStr(M_Enums.ProjectionGroup.CreditCardPayments), mtEntries, True, strSUBTOTAL_KEY,
                                  False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            Else
                For i = 0 To miNumericColumns
                    mcCreditCardTotal += mcSubtotals(i)
                Next i
            End If 'mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked then
        End If 'mcItemsListed > 0 then
    End Sub
#End Region 'Credit Cards
#Region "Special Focus"
    ''' <summary>
    ''' For each sinking fund not yet past its reach-by date, works out the amount to set aside on
    ''' each funding day and builds a monthly bill from it. It generates and filters the bill's
    ''' payments the same way as the credit cards, then merges pairs of columns according to the
    ''' funding day and the day of the month the projection starts.
    ''' </summary>
    Private Sub AddProjectionSpecialFocus()

        Dim loFundedOnPattern As C_Build_Monthly_Pattern = Nothing
        Dim loBill As C_Bill = Nothing
        Dim loPayments As List(Of C_Payment)
        Dim loProjectionPayment As C_Projection_Payment
        Dim loSinkingFunds As New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)
        Dim loProjectionPayments As C_Projection_Payments
        Dim PayRemove As Decimal = 0.0

        Dim FirstTime As Boolean = True
        Dim mcRowTotal() As Decimal = New Decimal(miNumericColumns) {}
        Dim ltAgent As String = "     "
        If Not M_Members.LocalINIValues.ShowPaymentCategories Then ltAgent = String.Empty
        Dim FirstTime2 As Boolean = True

        Dim PayRemoveString As String = String.Empty

        ReDim mcSubtotals(miNumericColumns)
        mcItemsListed = 0.0
        Dim ltName As String = String.Empty
        Dim StrMng As New C_StringMethods
        Dim llReached As Boolean
        For Each loSinkingFund As C_Sinking_Fund In loSinkingFunds.Items
            ' A fund whose reach-by date is before the projection's payment start is treated as
            ' reached and gets no row.
            llReached = IIf(loSinkingFund.ReachByDateSortDate < moProjectionDates.PaymentsStartDate.SortDateString, True, False)
            Dim DateMeth As New C_DateMethods
            Dim loSpan As New C_DateSpan

            ' The span starts at the later of the fund's start and the projection start, so the
            ' remaining amount is spread only over funding days still ahead.
            Dim llBypassSpan As Boolean = loSinkingFund.StartDateSortDate < moProjectionDates.PaymentsStartDate.SortDateString
            Dim ldStartDate As Date
            If llBypassSpan Then
                ldStartDate = moProjectionDates.PaymentsStartDate.BaseDate
            Else
                ldStartDate = loSinkingFund.StartDate
            End If
            loSpan = DateMeth.CalculateSpan(ldStartDate,
                                                    loSinkingFund.ReachByDate)
            Dim TheAmount As Decimal = 0.0
            ' The amount per funding day is (goal minus ledger balance) divided by the number of
            ' matching days in the span. For example, a goal of 1200 with 600 saved over six 1sts
            ' gives 100. It is rounded to cents with banker's rounding.
            Try
                Select Case loSinkingFund.FundedOn
                    Case M_Enums.FundedOn.First
                        TheAmount = (loSinkingFund.GoalAmount - loSinkingFund.LedgerBalance) / loSpan.Number1sts
                    Case M_Enums.FundedOn.Fifteenth
                        TheAmount = (loSinkingFund.GoalAmount - loSinkingFund.LedgerBalance) / loSpan.Number15ths
                    Case M_Enums.FundedOn.Both
                        TheAmount = (loSinkingFund.GoalAmount - loSinkingFund.LedgerBalance) / loSpan.Number1stsAnd15ths
                End Select
                TheAmount = Math.Round(TheAmount, 2, MidpointRounding.ToEven)

            Catch ex As Exception

            End Try
            ' A row is built only for funds that are not reached, are marked Shown and have a
            ' positive amount.
            If Not llReached AndAlso loSinkingFund.Shown AndAlso TheAmount > 0 Then
                loBill = New C_Bill
                loBill.Name = loSinkingFund.Name
                loBill.NormalAmount = TheAmount
                loBill.TypeOfPattern = M_Enums.PatternType.Monthly
                loFundedOnPattern = New C_Build_Monthly_Pattern(loSinkingFund.FundedOn)
                loBill.MonthlyPattern = loFundedOnPattern.MonthlyPattern
                ' The bill's lifespan runs from the fund's start to one day after its ReachByDate,
                ' with weekend dates kept on that day.
                loBill.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.StopDate, loSinkingFund.StartDate, 0, loSinkingFund.ReachByDate.AddDays(1))
                loBill.OnWeekend = M_Enums.OnWeekendAction.ThatDay
                loBill.Active = True
                Dim loProjectionPayments_Holder As New C_Get_Projection_Payments(loBill, moProjectionDates, False)
                loProjectionPayments = loProjectionPayments_Holder.ProjectionPayments
                loPayments = moPayments.ItemsByObjectKey(loSinkingFund.Key)
                ' Same backward removal as for credit cards: a projected payment goes when a
                ' recorded payment has the same amount and the same sort date.
                For lz = loProjectionPayments.Count - 1 To 0 Step -1
                    loProjectionPayment = loProjectionPayments.Items(lz)
                    PayRemove = loProjectionPayment.PaymentAmount
                    PayRemoveString = loProjectionPayment.PaymentSortDate
                    If loPayments.Exists(Function(p) p.ProjectedAmount = PayRemove AndAlso p.DueDateSortDate = PayRemoveString) Then
                        loProjectionPayments.Remove(loProjectionPayment)
                    End If
                Next
                For x = 0 To miNumericColumns
                    mtEntries(x) = mtZeroValue
                Next x
                ' ReDim gives a zeroed row for each fund, so no amounts carry over from the
                ' previous fund.
                ReDim mcRowTotal(miNumericColumns)
                If loProjectionPayments.Count > 0 Then
                    For Each loProjectionPayment In loProjectionPayments.Items
                        For i = 1 To (moProjectionDates.UBound - 2)
                            ' Same column ranges as for credit cards, but the payment's own sort
                            ' date string is compared directly.
                            If loProjectionPayment.PaymentAmount > 0 AndAlso loProjectionPayment.PaymentSortDate >= moProjectionDates.SortDateString(i) AndAlso loProjectionPayment.PaymentSortDate < moProjectionDates.SortDateString(i + 1) Then
                                mcRowTotal(i - 1) += loProjectionPayment.PaymentAmount
                                Exit For
                            End If
                        Next
                    Next
                    For x = 0 To miNumericColumns
                        If mcRowTotal(x) <> 0 Then
                            mtEntries(x) = StrMng.MoneyFormat(mcRowTotal(x), False, 2, False)
                        End If
                    Next x
                End If

                ' Pairs of adjacent columns are merged into the first of each pair, and the second
                ' is zeroed. For 1st funding starting on day 1–14, pairs begin at column 0, so a
                ' row of 60, 40, 70, 30 becomes 100, 0, 100, 0. Starting on day 15–28, column 0 is
                ' cleared and pairs begin at column 1. A start day of 29–31 matches no case and
                ' leaves the row as it is.
                Select Case loSinkingFund.FundedOn
                    Case M_Enums.FundedOn.First
                        Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                            Case 1 To 14
                                For i = 0 To mcRowTotal.GetUpperBound(0) - 1 Step 2
                                    mcRowTotal(i) += mcRowTotal(i + 1)
                                    mcRowTotal(i + 1) = 0
                                Next
                            Case 15 To 28
                                mcRowTotal(0) = 0
                                For i = 1 To mcRowTotal.GetUpperBound(0) - 1 Step 2
                                    mcRowTotal(i) += mcRowTotal(i + 1)
                                    mcRowTotal(i + 1) = 0
                                Next
                        End Select
                    ' The 15th funding mirrors the 1st: day 1–14 clears column 0 and pairs from
                    ' column 1, while day 15–28 pairs from column 0.
                    Case M_Enums.FundedOn.Fifteenth
                        Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                            Case 1 To 14
                                mcRowTotal(0) = 0
                                For i = 1 To mcRowTotal.GetUpperBound(0) - 1 Step 2
                                    mcRowTotal(i) += mcRowTotal(i + 1)
                                    mcRowTotal(i + 1) = 0
                                Next
                            Case 15 To 28
                                For i = 0 To mcRowTotal.GetUpperBound(0) - 1 Step 2
                                    mcRowTotal(i) += mcRowTotal(i + 1)
                                    mcRowTotal(i + 1) = 0
                                Next
                        End Select
                End Select


                ' The display row is rebuilt from the merged totals, so any strings set before the
                ' merge are replaced. Non-zero columns are added to the special-focus column
                ' totals and to the group subtotal.
                ReDim mtEntries(miNumericColumns)
                For i = 0 To miNumericColumns
                    If mcRowTotal(i) <> 0 Then
                        mtEntries(i) = StrMng.MoneyFormat(mcRowTotal(i), False, 2, False)
                        mcSpecialFocusTotals(i) += mcRowTotal(i)
                        mcSubtotals(i) += mcRowTotal(i)
                    Else
                        mtEntries(i) = mtZeroValue
                    End If
                Next

                ' Unlike credit cards, no hide setting applies here; every fund that reaches this
                ' point is counted.
                mcItemsListed += 1
                If Not mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
                    If FirstTime Then
                        FirstTime = False
                        AddLine_Blank(CStr(M_Enums.ProjectionGroup.SinkingFundSetAsides), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)
                    End If
                    If FirstTime2 Then
                        If Not mbShowGroups Then AddPaymentCategory(strSPECIAL_FOCUS, M_Enums.ProjectionGroup.SinkingFundSetAsides, strSFs)
                        FirstTime2 = False
                    End If
                    ltName = ltAgent + loBill.Name
                    ' The fund row is passed with False for the flag that credit cards take from
                    ' Amortized.
                    AddProjectionItem(ltName, CStr(M_Enums.ProjectionGroup.SinkingFundSetAsides), mtEntries, False, loSinkingFund.Key,
                                      False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, False, False, False, False, False, False)
                End If 'mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked then
            End If
        Next
        ' This mirrors the credit-card subtotal: one strSF_TOTAL row in subtotal mode, and in both
        ' modes every subtotal column is added to mcSpecialFocusTotal.
        If mcItemsListed > 0 Then
            If mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
                AddLine_Blank(CStr(M_Enums.ProjectionGroup.SinkingFundSetAsides), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)
                For i = 0 To miNumericColumns
                    If mcSubtotals(i) <> 0 Then
                        mtEntries(i) = StrMng.MoneyFormat(mcSubtotals(i), False, 2, False)
                        mcSpecialFocusTotal += mcSubtotals(i)
                    Else
                        mtEntries(i) = mtZeroValue
                    End If
                Next i
                ltName = strSF_TOTAL
                AddProjectionItem(ltName, CStr(M_Enums.ProjectionGroup.SinkingFundSetAsides), mtEntries, True, strSUBTOTAL_KEY,
                                  False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            Else
                For i = 0 To miNumericColumns
                    mcSpecialFocusTotal += mcSubtotals(i)
                Next i
            End If 'mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked then
        End If 'mcItemsListed > 0 then
    End Sub
#End Region 'Special Focus
    
#End Region 'Projection
#End Region 'Procedures

#Region "Menu Items"
#Region "Projection"

#End Region 'Projection
#End Region 'Menu Items

#Region "Variables"
#End Region 'Variables

End Class 'F_MDIMain
