' Builds the income, spending money set-aside and bill payment sections of the projection
' spreadsheet on the main form. Each method projects dated amounts and places them in columns by
' comparing sort-date strings against the boundaries in moProjectionDates. It formats nonzero
' columns into the shared mtEntries array and hands each row to AddProjectionItem. The methods
' also keep running per-column totals in form fields, such as income totals for the AVAILABLE row,
' spending money totals, cash and credit card payment totals, and ledger amounts. mcSubtotals is
' shared too: the income method clears it, and the bills method replaces it with a new zeroed
' array, so each section's subtotal holds only its own amounts.
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Private Variables "

    ' || B.01.00 || 13 OCT 2012 || 

    'B.01.00 || 13 OCT 2012 ||

    'B.00.00 || 16 FEB 05 ||

    'B.00.00 || 16 FEB 05 ||

    'B.00.00 || 03 AUG 08 ||

#End Region

#Region " Private functions "

#Region " Add projection income "

    ''' <summary>
    ''' Adds one row per shown income, then an optional income subtotal row, an underline and an
    ''' AVAILABLE row. It leaves mcIncomeColumnTotals holding the per-column sum of all incomes.
    ''' Per-income column sums are built in llUnschedIncomeTotals, which is sized miNumericColumns +
    ''' 1 to match the column loops below.
    ''' </summary>
    Private Sub AddProjectionIncome()
        Dim lcArrayMethods As New C_Arrays
        Dim loIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)
        Dim llUnschedIncomeTotals As Decimal() = New Decimal(Me.miNumericColumns) {}

        ' Both running arrays are cleared first, so a rebuild starts from zero instead of adding
        ' onto the previous projection's amounts.
        lcArrayMethods.ClearArray(Me.mcIncomeColumnTotals)
        lcArrayMethods.ClearArray(Me.mcSubtotals)

        ' moPastDueIncomes and moTempListview are replaced with new empty instances on each run;
        ' nothing in this method fills them.
        Me.moPastDueIncomes = New C_Projection_Incomes
        Dim loProjectionIncomes As C_Get_Projection_Incomes = Nothing
        Me.moTempListview = New ListView
        Dim lcStringMethods As New C_StringMethods
        For Each loIncome As C_Income In loIncomes.Items

            If loIncome.Shown Then

                ' Each shown income passes through three stages: its occurrences over the
                ' projection dates are projected, amount adjustments are applied, and the result
                ' is filtered against IncomeEndDate. Only the output of the last stage is
                ' totalled.
                loProjectionIncomes = New C_Get_Projection_Incomes(loIncome, Me.moProjectionDates, False)

                'B.01.00 || 16 NOV 2012 || 
                Dim loAdjustedIncomes As New C_Apply_Income_Adjustments(loIncome, loProjectionIncomes.ProjectionIncomes, moProjectionDates)

                'B.00.00 || 02 JUN 13 ||
                Dim loUnscheduleIncomeWithOutBalances As New C_Remove_Income_On_Or_Before_Today( _
                    loAdjustedIncomes.ProjectionIncomes, Me.moProjectionDates.IncomeEndDate)



                ' Both arrays are cleared for each income, so a column with no receipts never
                ' shows the previous income's amount; what ClearArray leaves in mtEntries is what
                ' an empty column displays.
                lcArrayMethods.ClearArray(Me.mtEntries)
                lcArrayMethods.ClearArray(llUnschedIncomeTotals)

                If loUnscheduleIncomeWithOutBalances.ProjectionIncomes.Count > 0 Then

                    'B.01.00 || 22 OCT 12 || 
                    For liIndex As Integer = 0 To loUnscheduleIncomeWithOutBalances.ProjectionIncomes.Items.Count - 1

                        Dim loProjectionIncome As C_Projection_Income = _
                            loUnscheduleIncomeWithOutBalances.ProjectionIncomes.Items(liIndex)

                        'B.01.00 || 08 NOV 2012 ||
                        With loProjectionIncome
                            ' Receipts with a zero or negative amount are skipped and reach no
                            ' column.
                            If .ReceiptAmount > 0 Then

                                'B.00.00 || 02 JUN 13 || 
                                For lIndex As Integer = 0 To (moProjectionDates.UBound - 3)

                                    ' Column lIndex takes receipts strictly after boundary lIndex
                                    ' and on or before boundary lIndex + 1, compared as strings.
                                    ' For example, a receipt dated exactly on boundary 1 goes to
                                    ' column 0, not column 1. The loop ends at UBound - 3 so that
                                    ' lIndex + 1 stays inside the date list, and a receipt outside
                                    ' every window is not counted.
                                    If (.ReceiptSortDate > moProjectionDates.SortDateString(lIndex)) AndAlso _
                                       (.ReceiptSortDate <= moProjectionDates.SortDateString(lIndex + 1)) _
                                        Then

                                        'B.01.00 || 08 NOV 2012 || 
                                        llUnschedIncomeTotals(lIndex) += .ReceiptAmount

                                        ' Leaving the loop here keeps each receipt in at most one
                                        ' column.
                                        Exit For
                                    End If
                                Next

                            End If

                        End With

                    Next

                    ' Only nonzero columns are formatted and added to the running totals; zero
                    ' columns keep the value ClearArray left in mtEntries.
                    For lnCol As Integer = 0 To miNumericColumns

                        If llUnschedIncomeTotals(lnCol) <> 0 Then
                            ' MoneyFormat is called with the same arguments everywhere in this
                            ' file: the amount, False, 2 and False.
                            mtEntries(lnCol) = lcStringMethods.MoneyFormat(llUnschedIncomeTotals(lnCol), False, 2, False)

                            'B.00.00 || 02 JUN 13 || Income Column Totals
                            mcIncomeColumnTotals(lnCol) += llUnschedIncomeTotals(lnCol)

                            'B.01.00 || 08 NOV 2012 || Income Subtotals
                            mcSubtotals(lnCol) += llUnschedIncomeTotals(lnCol)
                        End If

                    Next
                End If

                'B.01.00 || 08 NOV 2012 || Moved outcide
                If mnuProjection_Spreadsheet_Subtotal_Income.Checked Then

                    'B.01.00 || 08 NOV 2012 || Changed from FALSE to TRUE for SUBTOTAL
                    AddProjectionItem(loIncome.Name, CStr(M_Enums.ProjectionGroup.ExpectedIncome), mtEntries, False, loIncome.Key, _
                        False, False, False, False, False, False, True, False, False)

                Else
                    ' The two calls differ only in which trailing flag is True, depending on
                    ' whether the income subtotal option is checked; each income row is added
                    ' either way.
                    AddProjectionItem(loIncome.Name, CStr(M_Enums.ProjectionGroup.ExpectedIncome), mtEntries, False, loIncome.Key, _
                        False, False, False, False, False, True, False, False, False)

                End If

            End If

        Next

        'B.01.00 || 08 NOV 2012 ||
        If (mnuProjection_Spreadsheet_Subtotal_Income.Checked) Then

            ' Subtotal row: columns summed in mcSubtotals are formatted, and zero columns show
            ' mtZeroValue instead of a formatted zero.
            For lnCol As Integer = 0 To miNumericColumns
                If mcSubtotals(lnCol) <> 0 Then
                    mtEntries(lnCol) = lcStringMethods.MoneyFormat(mcSubtotals(lnCol), False, 2, False)
                Else
                    mtEntries(lnCol) = mtZeroValue
                End If
            Next


            ' The fourth argument is True here, unlike on the per-income rows, and the row is
            ' keyed with strSUBTOTAL_KEY.
            AddProjectionItem(strINCOME_TOTAL, CStr(M_Enums.ProjectionGroup.ExpectedIncome), mtEntries, True, strSUBTOTAL_KEY, False, False, _
                False, False, True, False, False, False, False)
        End If

        '------------------------------------------------------
        '  B.00.00 || 02 JUN 13 || New 
        '------------------------------------------------------

        '-- Display subtotal
        AddLine_Underline(CStr(M_Enums.ProjectionGroup.ExpectedIncome), "---------------------", False, False)

        '-- Display "AVAILABLE" lines
        For lnCol As Integer = 0 To Me.mtEntries.GetUpperBound(0)
            ' Unlike the subtotal row, the AVAILABLE row formats every column, zeros included. It
            ' walks mtEntries' own upper bound, so mcIncomeColumnTotals needs at least that many
            ' elements.
            Me.mtEntries(lnCol) = lcStringMethods.MoneyFormat(Me.mcIncomeColumnTotals(lnCol), False, 2, False)
        Next

        ' The AVAILABLE row is always added under strTOTAL_AVAIL_KEY, even when no income was
        ' shown; in that case it carries the cleared totals.
        AddProjectionItem(Me.strAVAILABLE, CStr(M_Enums.ProjectionGroup.ExpectedIncome), Me.mtEntries, False, _
            strTOTAL_AVAIL_KEY, True, False, False, False, False, False, False, False, False)

    End Sub

#End Region

#Region " Add Projection spending money "

    ''' <summary>
    ''' Adds the spending money set-aside row, or records that there is none. miSMRowIndex is set to
    ''' -1 on each path that adds no row; otherwise it holds the list view's item count plus one.
    ''' </summary>
    Private Sub AddProjectionSpendingMoney()

        Dim loGet As New C_Get_Projection_Spending_Money(M_Members.LocalINIValues.ProjectionMonths)

        ' When the spending money group is not shown, nothing is added and the row index is marked
        ' as absent.
        If Not loGet.Shown Then

            'B.01.00 || 13 OCT 12 || 
            Me.miSMRowIndex = -1

            Exit Sub
        End If

        'B.04.00 || 26 NOV 2013 ||
        Dim llSMTotals As Decimal() = loGet.ColumnTotals

        '-----------------------------------------------------------
        '  B.00.00 || 02 JUN 13 || New
        '-----------------------------------------------------------

        '-- Check if SPENDING MONEY should be hidden
        Dim lcHideSpendingMoneyWhenNoSetAsideScheduled_YN As Boolean = True

        ' With the hide option on, the row stays hidden unless some column is positive: totals of
        ' 0, -20, 0 still hide it, while 0, 5, 0 show it. With the option off, the row is never
        ' hidden at this step.
        If M_Members.LocalINIValues.HideSMWhenNoSetAsideScheduled Then

            For lnCol As Integer = 0 To llSMTotals.Count - 1
                If (llSMTotals(lnCol) > 0) Then
                    lcHideSpendingMoneyWhenNoSetAsideScheduled_YN = False
                    Exit For
                End If
            Next
        Else

            lcHideSpendingMoneyWhenNoSetAsideScheduled_YN = False

        End If

        If lcHideSpendingMoneyWhenNoSetAsideScheduled_YN Then
            Me.miSMRowIndex = -1
            Exit Sub
        End If

        ' A blank separator line is added before the set-aside row.
        AddLine_Blank(CStr(M_Enums.ProjectionGroup.Allowance), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)

        ' ReDim gives mtEntries a new array of miNumericColumns + 1 elements, and the shared field
        ' keeps this array after the method returns. llSMTotals must have at least that many
        ' elements for the loop below.
        ReDim mtEntries(miNumericColumns)

        Dim lcStringMethods As New C_StringMethods

        For lnCol As Integer = 0 To miNumericColumns

            If llSMTotals(lnCol) <> 0 Then
                mtEntries(lnCol) = lcStringMethods.MoneyFormat(llSMTotals(lnCol), False, 2, False)
                ' Both totals are added onto their existing values and are not reset in this
                ' method, so any amounts they held before this call remain in them.
                mcSpendingMoneyTotals(lnCol) += llSMTotals(lnCol)
                Me.mcSpendingMoneyTotal += llSMTotals(lnCol)
            Else
                mtEntries(lnCol) = mtZeroValue
            End If
        Next

        ' When groups are shown, the label is just strSET_ASIDES; otherwise it is prefixed with
        ' the spending money name and a space.
        AddProjectionItem(If(Me.mbShowGroups, _
            Me.strSET_ASIDES, M_Members.gtSpendingMoneyName & " " & Me.strSET_ASIDES), _
            CStr(M_Enums.ProjectionGroup.Allowance), _
            mtEntries, True, M_Members.strSPENDING_MONEY_KEY, False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, _
            False, False, True, False, False, False, False)

        '-- Set miSMRowIndex
        'B.01.00 || 13 OCT 2010 || Adding one row to be consistent with listview position
        Me.miSMRowIndex = Me.lvwProjection_Projection.Items.Count + 1

    End Sub

#End Region

#Region " Add projected bills "

    ''' <summary>
    ''' Walks every outgo category and each active bill in it, projecting the bill's payments into
    ''' columns. Credit card bills feed mcCreditCardPaymentTotals and moCharged_Payments; other
    ''' bills feed mcPaymentColumnTotals and mcSubtotals; both kinds add to mcBillTotal. Cash bills
    ''' then draw down their ledger balances into mcLedgers and moBill_And_CC_Balances. Bills whose
    ''' projection throws are removed from the stored bill list at the end.
    ''' </summary>
    Private Sub AddProjectionBills()

        Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)

        Dim llPayments() As Decimal = New Decimal(miNumericColumns) {}
        Dim loProjectionPayments As C_Projection_Payments
        Dim loOutgoCategories As New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)
        Dim loLedger As C_Ledger = Nothing
        Dim lcLedgerBalance As Decimal = 0
        Dim lcTempLedgerBalance As Decimal = 0

        ' Bill names are indented only when category headings are shown.
        Dim ltBillNameIndent As String = mtBillNameIndent
        If Not M_Members.LocalINIValues.ShowPaymentCategories Then
            ltBillNameIndent = String.Empty
        End If

        Dim ltItemPrefix As String
        Dim llBillsOK As New List(Of C_Bill)
        Dim llFirst As Boolean = True
        Dim llFirstBill As Boolean = True
        Dim llCreditCardPayment_YN As Boolean = False
        Dim lcPaymentSortDate As String = String.Empty
        Dim lcPaymentAmount As Decimal = 0
        Dim llFoundBillFlag As Boolean = False
        Dim llHideItem_YN As Boolean

        Dim loProjectionRegular As C_Projection_Payment
        Dim loPayments As List(Of C_Payment)

        Dim loGetPayments As C_Get_Projection_Payments
        Dim loProjectionCCPayment As C_Projection_Payment

        Dim loProjectionDate As New C_Date

        Dim lcStringMethods As New C_StringMethods

        ' mcSubtotals is replaced with a new zeroed array, so the bill subtotal never includes
        ' income amounts left by AddProjectionIncome.
        Me.mcSubtotals = New Decimal(Me.miNumericColumns) {}

        ' mcItemsListed counts every bill that passes the hide check, credit card bills included;
        ' the subtotal row at the end is added only when this count is above zero.
        Me.mcItemsListed = 0

        '20170828
        Dim llBadItemsToBeRemovedLIst As List(Of String) = New List(Of String)


        '-- Loop through each payment and add to projection
        'Loop through groups
        '-----------------------------------
        For Each loOutgoCategory As C_Outgo_Category In loOutgoCategories.Items

            ' llFirst is reset for each category, so each category gets its own heading.
            ' llFirstBill is never reset, so the blank section line and the generic heading appear
            ' only before the first displayed bill overall.
            llBillsOK = loBills.ItemsByOutgoCategory(loOutgoCategory.Key)

            ' -- Loop through items for the category
            llFirst = True
            For lbCount = 0 To llBillsOK.Count - 1

                ' moBill is a form field, so after the loops it still refers to the last bill
                ' visited.
                Me.moBill = llBillsOK(lbCount)
                If Me.moBill.Active Then

                    llFoundBillFlag = False

                    '20170828
                    Try

                        ' If projecting throws, an error is shown, the bill's key is queued, and
                        ' llFoundBillFlag skips all remaining work for that bill. The actual
                        ' removal waits until every category has been walked.
                        loGetPayments = New C_Get_Projection_Payments(moBill, moProjectionDates, False)

                    Catch ex As Exception

                        Dim loError As New C_DisplayError(
                         "Unable to use bill " & moBill.Name & ". Bill has been deleted.",
                         "Corrupt data", False)
                        llBadItemsToBeRemovedLIst.Add(moBill.Key)
                        llFoundBillFlag = True

                    End Try

                    '20170828
                    If Not llFoundBillFlag Then

                        loProjectionPayments = loGetPayments.ProjectionPayments

                        ' Adjustments are applied only when the bill has projected payments and at
                        ' least one recorded amount change.
                        If loProjectionPayments.Count > 0 AndAlso Me.moBill.AmountChangeCount > 0 Then
                            loProjectionPayments = New C_Apply_Bill_Adjustments(moBill, loProjectionPayments, moProjectionDates).ProjectionPayments
                        End If

                        'Add unscheduled payments
                        '------------------------------------
                        If Me.moBill.TypeOfPattern <> M_Enums.PatternType.Unpredictable AndAlso _
                                Me.moBill.TypeOfPattern <> M_Enums.PatternType.None Then

                            ' For bills with a regular pattern, unscheduled payments are projected
                            ' through a temporary bill that has the Unpredictable pattern and a
                            ' blank pattern. Its projection payments are appended to this bill's
                            ' list, so they are columned, netted against recorded payments and
                            ' totalled with the rest. Bills that are already Unpredictable or None
                            ' skip this step.
                            If Me.moBill.UnscheduledPayments.Count > 0 Then
                                Dim loUnscheduledBill As New C_Bill

                                '-- New bill
                                loUnscheduledBill.TypeOfPattern = M_Enums.PatternType.Unpredictable
                                loUnscheduledBill.Pattern = New C_BlankPattern

                                '-- Add all unscheduled payments
                                For Each loPayment As C_Unscheduled_Payment In Me.moBill.UnscheduledPayments
                                    loUnscheduledBill.AddUnscheduledPayment(loPayment)
                                Next

                                loGetPayments = New C_Get_Projection_Payments(loUnscheduledBill, Me.moProjectionDates, False)

                                'Add the projection payments for the unscheduled payments
                                If loGetPayments.ProjectionPayments.Items.Count > 0 Then
                                    For Each loProjPayment As C_Projection_Payment In loGetPayments.ProjectionPayments.Items
                                        loProjectionPayments.Items.Add(loProjPayment)
                                    Next
                                End If

                                'Clean up
                                loUnscheduledBill = Nothing
                            End If
                        End If

                        'Remove payments before active date
                        '-----------------------------------
                        'Since deleting payments prior to active dates allows
                        'for duplicate payment udates we want to keep out
                        'those dates
                        loPayments = moPayments.ItemsByObjectKey(moBill.Key)

                        ' -- Remove any bills whose actual payments have been made
                        For lnCol = loProjectionPayments.Count - 1 To 0 Step -1
                            ' The list is walked from the end so that removing an item does not
                            ' shift the items still to be checked.
                            loProjectionCCPayment = loProjectionPayments.Items(lnCol)
                            lcPaymentAmount = loProjectionCCPayment.PaymentAmount
                            lcPaymentSortDate = loProjectionCCPayment.PaymentSortDate

                            ' A projected payment is dropped only when one of the bill's recorded
                            ' payments has both its amount and its sort date.
                            If loPayments.Exists(Function(p) p.ProjectedAmount = lcPaymentAmount AndAlso p.DueDateSortDate = lcPaymentSortDate) Then
                                If loPayments.Exists(Function(p) p.DueDateSortDate = lcPaymentSortDate) Then
                                    loProjectionPayments.Remove(loProjectionCCPayment)
                                End If
                            End If
                        Next

                        ' -- Zero out columns
                        For lnCol = 0 To miNumericColumns
                            ' Entries are reset to mtZeroValue for each bill, so columns without
                            ' payments show the zero marker; mtEntries must have at least
                            ' miNumericColumns + 1 elements.
                            mtEntries(lnCol) = mtZeroValue
                        Next

                        ' -- Check if this bill is paid by a credit card payment

                        '20170828
                        Dim lcBilIsToBePaid As M_Enums.HowPaid = moBill.HowIsPaid

                        Select Case lcBilIsToBePaid

                            ' Both credit card kinds route amounts to the credit card totals and
                            ' skip the ledger funding below; every other payment method is handled
                            ' as cash.
                            Case M_Enums.HowPaid.CreditCard, M_Enums.HowPaid.AutomaticCreditCard

                                llCreditCardPayment_YN = True
                            Case Else
                                llCreditCardPayment_YN = False
                        End Select

                        ' llPayments is reallocated, zeroed, for each bill.
                        ReDim llPayments(miNumericColumns)

                        ' -- Loop through each projection payement
                        If loProjectionPayments.Count > 0 Then

                            ' -- Sort each payment into a column
                            For Each loProjectionRegular In loProjectionPayments.Items
                                ' Setting BaseDate makes SortDateString yield the payment date's
                                ' sort string for the comparisons below.
                                loProjectionDate.BaseDate = loProjectionRegular.PaymentDate
                                ' Column lcIndex - 1 takes payments on or after boundary lcIndex
                                ' and before boundary lcIndex + 1. For example, a payment between
                                ' boundaries 1 and 2 lands in column 0, and one exactly on
                                ' boundary 2 lands in column 1. These windows include their start,
                                ' while the income windows above include their end. Payments with
                                ' zero or negative amounts, or outside every window, are not
                                ' counted.
                                For lcIndex = 1 To moProjectionDates.UBound - 2
                                    If loProjectionRegular.PaymentAmount > 0 Then
                                        If loProjectionDate.SortDateString >= moProjectionDates.SortDateString(lcIndex) Then
                                            If loProjectionDate.SortDateString < moProjectionDates.SortDateString(lcIndex + 1) Then

                                                llPayments(lcIndex - 1) += loProjectionRegular.PaymentAmount

                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next
                            Next

                            For lnCol = 0 To miNumericColumns
                                If llPayments(lnCol) <> 0 Then
                                    mtEntries(lnCol) = lcStringMethods.MoneyFormat(llPayments(lnCol), False, 2, False)

                                    ' Credit card amounts go to mcCreditCardPaymentTotals and to
                                    ' moCharged_Payments, one entry per bill and column. They
                                    ' never reach mcPaymentColumnTotals or mcSubtotals.
                                    If llCreditCardPayment_YN Then

                                        ' -- Save the amount of each payment for later use
                                        mcCreditCardPaymentTotals(lnCol) += llPayments(lnCol)

                                        'create credit card payment item for moCharged_Payments
                                        Dim loCCPayment As New C_Bill_And_CC_Balances

                                        'B.01.00 || 16 NOV 2012 ||
                                        loCCPayment.Name = Me.moBill.Name

                                        'load into that object
                                        loCCPayment.ColNbr = lnCol
                                        loCCPayment.Amount = llPayments(lnCol)

                                        'Add to List
                                        moCharged_Payments.Add(loCCPayment)

                                    Else 'cash


                                        ' Cash amounts feed both the payment column totals and the
                                        ' bill subtotal.
                                        mcPaymentColumnTotals(lnCol) += llPayments(lnCol)
                                        mcSubtotals(lnCol) += llPayments(lnCol)
                                    End If

                                    'Load row total
                                    mcBillTotal += llPayments(lnCol)

                                End If

                            Next
                        End If

                        ' -- Check to see if needs ledger $
                        If Not llCreditCardPayment_YN Then

                            ' Test available dollars from all Bill's Ledger if linked to a ledger
                            lcLedgerBalance = 0
                            ' The ledger found with the bill's own key as parent key is always
                            ' added; a linked ledger's balance is added on top of it. Each new
                            ' C_Ledger is replaced by the lookup result on the following line.
                            loLedger = New C_Ledger
                            loLedger = moLedgers.ItemByParentKey(moBill.Key)
                            lcLedgerBalance = lcLedgerBalance + loLedger.CurrentBalance
                            'B.01.00 || 16 NOV 2012 ||
                            If moBill.IsLinkedToALedger Then
                                loLedger = New C_Ledger
                                loLedger = moLedgers.ItemByParentKey(moBill.LinkLedgerKey)
                                lcLedgerBalance = lcLedgerBalance + loLedger.CurrentBalance
                            End If

                            ' - Attempt to pay from ledger-or ledgers
                            If lcLedgerBalance > 0 Then

                                ' Ledger funding walks the columns from the earliest, covering
                                ' each positive column in full while the balance lasts. For
                                ' example, a balance of 150 against columns of 100 and 80 records
                                ' 100 in column 0 and the remaining 50 in column 1, then stops.
                                lcTempLedgerBalance = lcLedgerBalance

                                ' -- Loop through each column
                                For lnCol = 0 To miNumericColumns

                                    ' --If regular payments exist
                                    If llPayments(lnCol) > 0 Then
                                        Dim loLedgerAmount As New C_Bill_And_CC_Balances
                                        loLedgerAmount.Name = Me.moBill.Name
                                        loLedgerAmount.ColNbr = lnCol

                                        ' -- If ledger covers it
                                        If lcTempLedgerBalance - llPayments(lnCol) <= 0 Then

                                            ' When the remaining balance is less than or equal to
                                            ' this column's payment, all of it goes into this
                                            ' column and the walk ends; an exact match also ends
                                            ' the walk here.
                                            mcLedgers(lnCol) += lcTempLedgerBalance
                                            loLedgerAmount.Amount = lcTempLedgerBalance
                                            moBill_And_CC_Balances.Add(loLedgerAmount)

                                            Exit For
                                        Else

                                            mcLedgers(lnCol) += llPayments(lnCol)
                                            lcTempLedgerBalance = lcTempLedgerBalance - llPayments(lnCol)

                                            loLedgerAmount.Amount = llPayments(lnCol)
                                            moBill_And_CC_Balances.Add(loLedgerAmount)
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        ' -- Do not display if no pay and no active
                        llHideItem_YN = True

                        ' With HideBillsWhenNoPaymentDue on and the bill not set to show without
                        ' scheduled payments, the bill is hidden unless some column is positive.
                        ' Its totals and ledger amounts were recorded above, so a hidden bill
                        ' still counts in them.
                        If M_Members.LocalINIValues.HideBillsWhenNoPaymentDue Then
                            If Not moBill.ShowWhenNoPaymentsScheduled Then

                                For lnCol = 0 To llPayments.Count - 1
                                    If llPayments(lnCol) > 0 Then
                                        llHideItem_YN = False
                                        Exit For
                                    End If
                                Next
                            Else
                                llHideItem_YN = False
                            End If
                        Else
                            llHideItem_YN = False
                        End If

                        If Not llHideItem_YN Then
                            ' The count is taken before the subtotal-option check. With the
                            ' subtotal option on, bills are counted but not added as rows, and
                            ' only the subtotal row at the end appears.
                            Me.mcItemsListed += 1

                            '----------------------------
                            '*** ADD BILL NAMES  
                            '----------------------------

                            If Not mnuProjection_Spreadsheet_Subtotal_Bills.Checked Then

                                ' -- Check if your are still within display dates
                                If llFirstBill Then

                                    ' -- Heading and space for new section
                                    AddLine_Blank(CStr(M_Enums.ProjectionGroup.BillPayments), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)
                                End If

                                ' -- First bill in category
                                If M_Members.LocalINIValues.ShowPaymentCategories Then
                                    ' A category heading is added once per category, before its
                                    ' first displayed bill. Without category headings, a single
                                    ' strBILLS heading is added before the first bill, and only
                                    ' when groups are not shown.
                                    If llFirst Then
                                        AddPaymentCategory(loOutgoCategory.Name, M_Enums.ProjectionGroup.BillPayments, strBILL_CAT & loOutgoCategory.Key)
                                        llFirst = False
                                    End If
                                ElseIf llFirstBill Then
                                    If Not mbShowGroups Then
                                        AddPaymentCategory(strBILLS, M_Enums.ProjectionGroup.BillPayments, strSUBTOTAL_KEY)
                                    End If
                                End If

                                ' The ninth argument passes whether this bill is paid by credit
                                ' card.
                                AddProjectionItem(ltBillNameIndent & moBill.Name, CStr(M_Enums.ProjectionGroup.BillPayments), mtEntries, False, _
                                        moBill.Key, False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, _
                                        llCreditCardPayment_YN, False, False, False, False, False)

                                llFirstBill = False


                            End If

                        End If
                    End If
                End If
            Next

        Next

        '20170828
        If llBadItemsToBeRemovedLIst.Count > 0 Then

            ' Keys queued by failed projections are removed from the loaded bills, followed by a
            ' single save.
            For Each lsItemToRemove As String In llBadItemsToBeRemovedLIst
                loBills.RemoveByKey(lsItemToRemove)
            Next

            loBills.Save()

        End If

        loBills = Nothing

        'B.00.00 || 01 JUN 13 ||
        If (mnuProjection_Spreadsheet_Subtotal_Bills.Checked) AndAlso _
            Me.mcItemsListed > 0 _
            Then

            ' The bill subtotal row holds only cash amounts, because credit card amounts never
            ' reached mcSubtotals; zero columns show mtZeroValue.
            AddLine_Blank(CStr(M_Enums.ProjectionGroup.BillPayments), False, M_Members.LocalINIValues.HiliteOutgoNumbersOnly, True)

            For lnCol = 0 To miNumericColumns
                If mcSubtotals(lnCol) <> 0 Then
                    mtEntries(lnCol) = lcStringMethods.MoneyFormat(mcSubtotals(lnCol), False, 2, False)
                Else
                    mtEntries(lnCol) = mtZeroValue
                End If
            Next

            ltItemPrefix = Me.strBILLS_TOTAL

            AddProjectionItem(ltItemPrefix, CStr(M_Enums.ProjectionGroup.BillPayments), mtEntries, True, strSUBTOTAL_KEY, False, _
                M_Members.LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)

        End If

    End Sub

#End Region


#End Region

End Class
