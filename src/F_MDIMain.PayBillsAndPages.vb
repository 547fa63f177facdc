' Builds bill-payment entries from the projection spreadsheet, posts what the user pays, and fills
' the favourite contacts, allowance, balance sheet and bills pages of the main form. PayBills
' turns each spreadsheet row into payment entries and saves them to a payments file named from the
' first date column. It then shows F_Pay_Bills on that file and, on OK, marks unscheduled bill
' payments as paid and records card-paid bills. The populate methods reload their data from paths
' held in M_Members and rebuild their controls on every call. Form-level state used here includes
' moProjectionDates, mtProjectionDate, mbIgnoreClick, mtTotalLine and mrNormalAmountForecolor.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Imports Ionic.Zip
Imports ExtendedRichTextBoxControl

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " TOOLBAR/MENU EVENTS "

#End Region 'TOOLBAR/MENU EVENTS

#Region " PAGE SPECIFIC "

#Region " Pages 1 - 7 "

#Region " Pay Bills "

    ''' <summary>
    ''' Turns the visible projection into payment entries, lets the user pay them through
    ''' F_Pay_Bills, then posts what was paid. The five subtotal menu checks are saved first and
    ''' restored at the end, because SetSubtotal unchecks them all while the rows are read. The text
    ''' of column 1's header supplies both the projection date and the payments file name, so it has
    ''' to be a date string that Convert.ToDateTime accepts; otherwise the method throws before
    ''' anything is written.
    ''' </summary>
    Private Sub PayBills()
        '--- 
        '--- This will record what is paying obligations for 
        '---    the time period displayed in the Projection 
        '--- The bill list for the time period stays the same
        '---
        '--- Almost the same as 'WithdrawSpendingMoney', <---
        '---   'PayEnvelope', 'AddEnvelopeMoney', 'AddSavings'
        '---

        '--- Token to return to the Projection Spreadsheet
        '---    by reselecting what was selected before
        Dim blnIncomeTotalToSelect As Boolean = mnuProjection_Spreadsheet_Subtotal_Income.Checked
        Dim blnBillsTotalToSelect As Boolean = mnuProjection_Spreadsheet_Subtotal_Bills.Checked
        Dim blnCreditCardsTotalToSelect As Boolean = mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
        Dim blnSpecialFocusTotalToSelect As Boolean = mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
        Dim blnSavingTotalToSelect As Boolean = mnuProjection_Spreadsheet_Subtotal_Saving.Checked

        '--- Uncheck all menu options
        SetSubtotal(Subtotal.UncheckAll, True, True)

        ' The default member of C_DateMethods, given the parsed header date, yields
        ' mtProjectionDate; the posting loop after the dialog stamps this value as the paid date
        ' of unscheduled payments.
        Dim loDates As New C_DateMethods

        '--- Build the projection date
        '---  ..as the first column on the spreadsheet
        '---  ..needed to compute tours due before that date
        mtProjectionDate = loDates(Convert.ToDateTime(Me.lvwProjection_Projection.Columns(1).Text))
        loDates = Nothing

        ' The same header text goes to BuildPaymentsPath, and both the F_Pay_Bills dialog and the
        ' posting step below are pointed at the resulting path.
        Dim lsPaymentsFilePath As String = New C_BuildPaths().BuildPaymentsPath(Me.lvwProjection_Projection.Columns(1).Text)
        '---               full path only
        '--- e.g.    lsPaymentsFilePath = "C:\Data\2007 1107 p.xml"

        Dim loPayments As New C_Payments(lsPaymentsFilePath)

        ' Passed only for Allowance and set-aside rows; credit card and bill entries pass
        ' llENTRY_NOT_FOUND, which is False, in the same argument position.
        Const llIS_OBLIGATION As Boolean = True
        '---                                     used in C_Bill.CloneImmediatePattern

        Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)
        Dim loBill As C_Bill = Nothing

        Dim loProjectionPayments As C_Projection_Payments
        Dim loProjectionPayment As C_Projection_Payment

        Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim loCreditCard As C_Credit_Card = Nothing

        Dim lsCreditCardKey As String = String.Empty

        ' Read from each row's group name inside the loop and reset to MoneyOnHand once the loop
        ' ends.
        Dim leEntry_Type As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.MoneyOnHand

        ' Filled from the row tagged strTOTAL_AVAIL_KEY and handed to the dialog as Available; it
        ' stays 0 when no such row has amount text.
        Dim lcTotalAvailable As Decimal = 0
        ' Passed to every BillPayment call and later given to the dialog as Outgo; nothing else in
        ' this method assigns it, so any running total can only come through those calls.
        Dim mcOutgo As Decimal = 0

        ' For credit card entries this holds the card's last statement closing sort date; bill
        ' entries pass String.Empty in the same argument, and unpredictable bills pass the
        ' unscheduled payment's Key there.
        Dim lsDueDate As String = String.Empty

        Dim lsDescription As String = String.Empty
        Dim loFauxBill As C_Bill = Nothing

        Dim ldDueDate As Date

        ' Both constants are False; the second is just another name for the same value.
        Const llBILL_NOT_FOUND As Boolean = False
        Const llENTRY_NOT_FOUND As Boolean = llBILL_NOT_FOUND

        Dim loStringMethods As New C_StringMethods

        '--- Roll thru the list, record all events 
        For Each loPaymentsItem As ListViewItem In Me.lvwProjection_Projection.Items
            ' A row is skipped when its first column is blank, when it is a subtotal row, or when
            ' its amount column is blank; only the remaining rows set the total available or
            ' produce payment entries.
            If loPaymentsItem.SubItems(0).Text.Trim.Length > 0 Then
                If loPaymentsItem.Tag.ToString <> strSUBTOTAL_KEY Then
                    If loPaymentsItem.SubItems(1).Text.Trim.Length > 0 Then
                        If loPaymentsItem.Tag.ToString = strTOTAL_AVAIL_KEY Then
                            lcTotalAvailable = loStringMethods.DecimalFromText(loPaymentsItem.SubItems(1).Text)
                        Else
                            ' Each row's group name holds the integer value of its
                            ' ProjectionGroup, which picks one of the three branches below; rows
                            ' in any other group add nothing.
                            leEntry_Type = CType(Convert.ToInt32(loPaymentsItem.Group.Name), M_Enums.ProjectionGroup)
                            Select Case leEntry_Type
                                ' Allowance and set-aside rows add one entry each, using the row's
                                ' displayed amount and colour, no due date text, HowPaid.Other,
                                ' PatternType.None and the first projection date from
                                ' moProjectionDates.
                                Case M_Enums.ProjectionGroup.Allowance,
                                     M_Enums.ProjectionGroup.SavingSetAsides,
                                     M_Enums.ProjectionGroup.SinkingFundSetAsides
                                    loPayments.Add(BillPayment(leEntry_Type, loPaymentsItem.SubItems(0).Text.Trim, _
                                                        String.Empty, M_Enums.HowPaid.Other, _
                                                        loStringMethods.DecimalFromText(loPaymentsItem.SubItems(1).Text), _
                                                        loPaymentsItem.SubItems(1).ForeColor, _
                                                        mcOutgo, moProjectionDates.Item(1, False), llIS_OBLIGATION, _
                                                        loPaymentsItem.Tag.ToString, M_Enums.PatternType.None, "", ""))
                                Case M_Enums.ProjectionGroup.CreditCardPayments
                                    loCreditCard = New C_Credit_Card
                                    ' The row Tag is the credit card's key; lsDueDate is left
                                    ' empty when the card has no statement.
                                    loCreditCard = loCreditCards.ItemByKey(loPaymentsItem.Tag.ToString)
                                    If loCreditCard.HasStatement = True Then
                                        lsDueDate = loCreditCard.LastStatement.ClosingDateSortDate
                                    Else
                                        lsDueDate = String.Empty
                                    End If

                                    '--- Build a bill from the credit card information
                                    '---   so the Projection Payments can be built
                                    '---   even though credit cards are NOT used for projecting
                                    loFauxBill = New C_Bill
                                    ' The card is wrapped in a bill so that
                                    ' C_Get_Projection_Payments can project its payment dates in
                                    ' the same way as for a real bill.
                                    loFauxBill = BuildDummyCreditCardBill(loCreditCard)
                                    '---                      this saves loCreditCard to loFauxBill.CreditCard

                                    Dim moFauxBillProjectionPayments As New C_Get_Projection_Payments(loFauxBill, _
                                                                                                       moProjectionDates, _
                                                                                                       False)
                                    '---                                is False, does not return any prior years' payments

                                    '--- How soon is the bill due before the statement due date?
                                    If loCreditCard.PaymentLeadTime > 0 Then
                                        '--- Yes, back-step the projection payments
                                        For Each loFauxPayment In moFauxBillProjectionPayments.ProjectionPayments.Items
                                            ' Dates are moved earlier by the lead time before
                                            ' filtering, so ItemsDue below selects payments whose
                                            ' pay-by date falls inside the range rather than those
                                            ' whose statement due date does.
                                            loFauxPayment.PaymentDate = loFauxPayment.PaymentDate.AddDays(CDbl(-loCreditCard.PaymentLeadTime))
                                        Next
                                    End If

                                    '--- Roll thru the Credit Payments and add them to the list of ledger's
                                    '---   payments transactions for this span of time
                                    '---    one projection can project many different payments
                                    For Each loProjectionPayment In moFauxBillProjectionPayments.ProjectionPayments.ItemsDue(moProjectionDates.PaymentsStartDate, _
                                                                                                                              moProjectionDates.PaymentsEndDate(1))
                                        '--- Build the Description
                                        lsDescription = loPaymentsItem.SubItems(0).Text.Trim
                                        ' ldDueDate starts as the projected date, already shifted
                                        ' when a lead time is set.
                                        ldDueDate = loProjectionPayment.PaymentDate

                                        If loCreditCard.PaymentLeadTime > 0 Then
                                            lsDescription = String.Concat(lsDescription, _
                                                                          " (Pay by ", ldDueDate.ToShortDateString, ")")
                                            ' The lead time is added back, so the entry carries
                                            ' the card's original due date while the description
                                            ' shows the earlier pay-by date. For example, with a
                                            ' lead time of 3 and a due date on the 15th, the
                                            ' filtered date is the 12th, the text reads (Pay by
                                            ' 12th) and the entry is dated the 15th.
                                            ldDueDate = ldDueDate.AddDays(CDbl(loCreditCard.PaymentLeadTime))
                                        End If
                                        ' Each card entry takes the amount shown on the
                                        ' spreadsheet row, so every payment found for the card
                                        ' inside the range is recorded with that same amount.
                                        loPayments.Add(BillPayment(leEntry_Type, lsDescription, lsDueDate, _
                                                        loCreditCard.HowIsPaid, loStringMethods.DecimalFromText(loPaymentsItem.SubItems(1).Text), _
                                                        loPaymentsItem.SubItems(1).ForeColor, _
                                                        mcOutgo, ldDueDate, llENTRY_NOT_FOUND, _
                                                        loPaymentsItem.Tag.ToString, M_Enums.PatternType.None, "", ""))
                                        '---                                       original statement closing date for bill navigation
                                    Next
                                Case M_Enums.ProjectionGroup.BillPayments
                                    loBill = New C_Bill
                                    ' The row Tag is the bill's key; only bills paid by
                                    ' AutomaticCreditCard pass their card key on to the entry.
                                    loBill = loBills.ItemByKey(loPaymentsItem.Tag.ToString)
                                    If loBill.HowIsPaid = M_Enums.HowPaid.AutomaticCreditCard Then
                                        lsCreditCardKey = loBill.CreditCardKey
                                    Else
                                        lsCreditCardKey = String.Empty
                                    End If

                                    ' Unpredictable bills have no pattern to project, so only
                                    ' their unscheduled payments dated inside the range become
                                    ' entries, each with its own amount and the normal amount
                                    ' colour rather than the row's colour.
                                    If loBill.TypeOfPattern = M_Enums.PatternType.Unpredictable Then
                                        Dim loUnscheduledPayments As C_Projection_Payments = loBill.UnscheduledPaymentsInDateRange(moProjectionDates.PaymentsStartDate, _
                                                                                                                                   moProjectionDates.PaymentsEndDate(1))
                                        '--- Roll thru the Credit Payments and add them to the list of ledger's
                                        '---   payments transactions for this span of time
                                        '---    one projection can project many different payments
                                        For Each loUnscheduledPayment In loUnscheduledPayments.Items
                                            '--- Build the Description
                                            lsDescription = loPaymentsItem.SubItems(0).Text.Trim
                                            ' A non-blank description on the unscheduled payment
                                            ' is appended in parentheses, e.g. Repairs (roof).
                                            If loUnscheduledPayment.Description.Trim.Length > 0 Then
                                                lsDescription = String.Concat(lsDescription, " (", _
                                                                              loUnscheduledPayment.Description, ")")
                                            End If
                                            ' The third argument here is the unscheduled payment's
                                            ' Key. After the dialog, unpredictable payments have
                                            ' LastStatementSortDate converted to an integer to
                                            ' find the unscheduled payment by index, so this Key
                                            ' has to be numeric text.
                                            loPayments.Add(BillPayment(leEntry_Type, lsDescription, _
                                                            loUnscheduledPayment.Key, loBill.HowIsPaid, loUnscheduledPayment.PaymentAmount, _
                                                            mrNormalAmountForecolor, _
                                                            mcOutgo, loUnscheduledPayment.PaymentDate, llENTRY_NOT_FOUND, _
                                                            loBill.Key, loBill.TypeOfPattern, _
                                                            lsCreditCardKey, loBill.OutgoCategoryKey))
                                            '---     original statement closing date for bill navigation
                                        Next
                                    Else
                                        ' Predictable bills are projected from their pattern
                                        ' without prior years, then adjusted for any recorded
                                        ' amount changes, before any range filtering.
                                        Dim mpProjectionPayments As New C_Get_Projection_Payments(loBill, _
                                                                                                   moProjectionDates, False)
                                        '---                        is False, does not return any prior years' payments
                                        loProjectionPayments = mpProjectionPayments.ProjectionPayments
                                        mpProjectionPayments = Nothing

                                        '--- Is the payment affected by any changes in bill amounts?
                                        '---    if no, then do NOT try to make adjustments and look them up
                                        If (loProjectionPayments.Count > 0) AndAlso _
                                           (loBill.AmountChangeCount > 0) Then
                                            '--- Yes, look up what effect such adjustments have on payments in this Projection date range
                                            Dim moAdjustedPayments As New C_Apply_Bill_Adjustments(loBill, loProjectionPayments, moProjectionDates)
                                            ' C_Apply_Bill_Adjustments runs only when there is at
                                            ' least one projected payment and at least one amount
                                            ' change; otherwise the projection is used as it is.
                                            loProjectionPayments = moAdjustedPayments.ProjectionPayments
                                        End If

                                        '--- Are there any unscheduled payments outside the date range?
                                        '---   even a predictable bill can have these
                                        If loBill.UnscheduledPayments.Count > 0 Then
                                            '--- Yes, add them to the scheduled payments
                                            Dim moFauxBill As New C_Bill
                                            ' A temporary Unpredictable bill with a blank pattern
                                            ' carries the real bill's unscheduled payments through
                                            ' C_Get_Projection_Payments. They come back as
                                            ' projection payments that can be merged with the
                                            ' scheduled ones.
                                            moFauxBill.TypeOfPattern = M_Enums.PatternType.Unpredictable
                                            moFauxBill.Pattern = New C_BlankPattern

                                            '--- Add the extra payments
                                            For Each loUnscheduledPayment In loBill.UnscheduledPayments
                                                moFauxBill.AddUnscheduledPayment(loUnscheduledPayment)
                                            Next

                                            '--- Get these extra payments
                                            mpProjectionPayments = New C_Get_Projection_Payments(moFauxBill, moProjectionDates, False)
                                            '---                                                  is False, does not return any prior years' payments

                                            If mpProjectionPayments.ProjectionPayments.Items.Count > 0 Then
                                                '--- Extra payments found, add them to the list of scheduled payments
                                                For Each loProjectionPayment In mpProjectionPayments.ProjectionPayments.Items
                                                    ' Extra payments are appended to the scheduled list
                                                    ' and are filtered by date range together with it
                                                    ' below.
                                                    loProjectionPayments.Items.Add(loProjectionPayment)
                                                Next
                                            End If
                                            mpProjectionPayments = Nothing
                                            moFauxBill = Nothing
                                        End If

                                        '--- Roll through the payment transactions
                                        '--- Are there adjusted payment transactions?
                                        Dim loDueInRangeProjectionPayments As New List(Of C_Projection_Payment)
                                        ' ItemsDue keeps payments between PaymentsStartDate and
                                        ' PaymentsEndDate(1). When more than one falls in that
                                        ' span, the next block adds every later amount into
                                        ' element 0 and removes the rest. A bill therefore yields
                                        ' one ledger entry per projection, dated at the first
                                        ' payment's date; for example, payments of 50 and 75
                                        ' become one entry of 125.
                                        loDueInRangeProjectionPayments = loProjectionPayments.ItemsDue(moProjectionDates.PaymentsStartDate, _
                                                                                                       moProjectionDates.PaymentsEndDate(1))

                                        '--- The projection payment is formed for a single bill
                                        '---   each bill has one pay date for each Projection Payment
                                        '--- But there can be more than on bill result in a Projection Payment for some months
                                        If loDueInRangeProjectionPayments.Count > 1 Then
                                            '--- Yes, are there multiple occurences of one bill's payment for these months?
                                            For piIndex As Integer = 1 To loDueInRangeProjectionPayments.Count - 1
                                                '--- Yes, add the "extra payments"
                                                loDueInRangeProjectionPayments(0).PaymentAmount += loDueInRangeProjectionPayments(piIndex).PaymentAmount
                                            Next piIndex

                                            ' Removal runs from the last index down to 1, so
                                            ' removing an item never shifts an index that is still
                                            ' to be visited; element 0 keeps the combined amount.
                                            For piIndex As Integer = loDueInRangeProjectionPayments.Count - 1 To 1 Step -1
                                                '--- Yes, remove the "extra occurences" of this bill's payment
                                                loDueInRangeProjectionPayments.RemoveAt(piIndex)
                                            Next piIndex
                                        End If

                                        '--- Roll thru the Credit Payments and add them to the list of ledger's
                                        '---   payments transactions for this span of time
                                        '---    one projection can project many different payments
                                        For Each loProjectionPayment In loDueInRangeProjectionPayments
                                            ' A payment whose amount is 0 adds no entry.
                                            If loProjectionPayment.PaymentAmount <> 0 Then
                                                '--- Build the Description
                                                lsDescription = loPaymentsItem.SubItems(0).Text.Trim
                                                ldDueDate = loProjectionPayment.PaymentDate

                                                ' The lead time changes only Weekly, Yearly and
                                                ' Monthly bills; other patterns keep the projected
                                                ' date and a plain description even when a lead time
                                                ' is set.
                                                If loBill.PaymentLeadTime > 0 Then
                                                    Select Case loBill.TypeOfPattern
                                                        Case M_Enums.PatternType.Weekly, M_Enums.PatternType.Yearly, M_Enums.PatternType.Monthly
                                                            lsDescription = String.Concat(lsDescription, _
                                                                                          " (Pay by ", ldDueDate.ToShortDateString, ")")
                                                            ' Unlike the card branch, the projected date is not
                                                            ' moved back first. It is shown as the pay-by date
                                                            ' and the entry is dated lead-time days later: a
                                                            ' payment projected for the 10th with a lead time of
                                                            ' 5 gives (Pay by 10th) and an entry dated the 15th.
                                                            ldDueDate = ldDueDate.AddDays(CDbl(loBill.PaymentLeadTime))
                                                    End Select
                                                End If

                                                ' Bill entries carry an empty third argument, the
                                                ' bill's own HowIsPaid, pattern type and outgo
                                                ' category, and the row's colour with the possibly
                                                ' combined amount.
                                                loPayments.Add(BillPayment(leEntry_Type, lsDescription, String.Empty, _
                                                                           loBill.HowIsPaid, loProjectionPayment.PaymentAmount, _
                                                                           loPaymentsItem.SubItems(1).ForeColor, _
                                                                           mcOutgo, ldDueDate, llENTRY_NOT_FOUND, _
                                                                           loBill.Key, loBill.TypeOfPattern, _
                                                                           lsCreditCardKey, loBill.OutgoCategoryKey))
                                            End If
                                        Next loProjectionPayment
                                    End If
                            End Select
                        End If
                    End If
                End If
            End If
        Next loPaymentsItem
        ' All collected entries are written to the payments file in one save before the dialog
        ' opens, because the dialog is given only the file path.
        loPayments.Save()

        loPayments = Nothing

        loBill = Nothing
        loBills = Nothing
        loProjectionPayments = Nothing
        loCreditCard = Nothing
        loCreditCards = Nothing
        leEntry_Type = M_Enums.ProjectionGroup.MoneyOnHand

        loFauxBill = Nothing

        '---     TOTAL_AVAILABLE
        Dim loPayBills As New F_Pay_Bills
        ' The dialog works from the saved file plus the header date text and the two totals
        ' gathered in the loop.
        loPayBills.PaymentsFilePath = lsPaymentsFilePath
        loPayBills.txtBillPayingDate.Text = Me.lvwProjection_Projection.Columns(1).Text

        loPayBills.Available = lcTotalAvailable
        loPayBills.Outgo = mcOutgo

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        '--- 
        '--- Pay the bills
        If loPayBills.ShowDialog = DialogResult.OK Then
            '--- Update the ledger
            '--- Post the transactions in 'lsPaymentsFilePath'
            Dim loPays As New C_Payments(lsPaymentsFilePath)
            Dim loPayBillsCreditCards As C_Pay_Bills_Credit_Cards
            Dim loPayBillsCreditCard As C_Pay_Bills_Credit_Card

            Dim loPayment As C_Payment
            ' Posting re-reads the payments file and takes only BillPayments entries, so set-aside
            ' and credit card rows from the spreadsheet are not posted by this loop.
            Dim mlsBills As List(Of C_Payment) = loPays.ItemsByProjectionGroup(M_Enums.ProjectionGroup.BillPayments, "")

            Dim loBillIndex As Integer = 0
            Dim lcUnscheduledPaymentIndex As Integer = 0

            Dim loUnscheduledPayment As C_Unscheduled_Payment = Nothing
            Dim llBillsUpdated As Boolean = False

            ' Bills and cards are reloaded from their files after the dialog, so posting works on
            ' the data as it is currently saved.
            loBills = New C_Bills(M_Members.gtApp_Bills_Path)
            loBill = New C_Bill

            loPayBillsCreditCards = New C_Pay_Bills_Credit_Cards(M_Members.gtApp_Pay_Bills_CC_Path)
            loPayBillsCreditCard = Nothing

            loCreditCards = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
            loCreditCard = Nothing

            Dim llAnyCreditCardPayments As Boolean = False

            For Each loPayment In mlsBills
                ' For an unpredictable bill, the matching unscheduled payment is stamped with
                ' mtProjectionDate as its paid date and written back into the bill and then into
                ' the bill list.
                If (loPayment.TypeOfPattern = M_Enums.PatternType.Unpredictable) Then
                    '--- Indicate a payment transaction was made for one of the bill's unscheduled payments
                    loBillIndex = loBills.IndexOf(loPayment.ObjectKey)
                    ' IndexOf finds the bill by the entry's ObjectKey, and the same index is used
                    ' to store the changed bill back.
                    loBill = loBills.Item(loBillIndex)

                    ' A value here that is not numeric makes Convert.ToInt32 throw, which ends
                    ' posting before either file is saved.
                    lcUnscheduledPaymentIndex = Convert.ToInt32(loPayment.LastStatementSortDate)

                    loUnscheduledPayment = loBill.UnscheduledPayment(lcUnscheduledPaymentIndex)
                    loUnscheduledPayment.DatePaidSortDate = mtProjectionDate

                    loBill.UnscheduledPayment(lcUnscheduledPaymentIndex) = loUnscheduledPayment
                    loBills.Item(loBillIndex) = loBill
                    ' The bills file is saved only when this flag is set, so a posting without
                    ' unpredictable bills leaves that file untouched.
                    llBillsUpdated = True
                End If

                ' Bills paid by card, automatic or not, become a record in the Pay Bills credit
                ' card list carrying the bill name, due date, projected amount and card name;
                ' AutoPayment is set only for automatic card payments.
                If (loPayment.HowIsPaid = M_Enums.HowPaid.AutomaticCreditCard) OrElse _
                   (loPayment.HowIsPaid = M_Enums.HowPaid.CreditCard) Then
                    llAnyCreditCardPayments = True

                    loPayBillsCreditCard = New C_Pay_Bills_Credit_Card

                    With loPayment
                        loPayBillsCreditCard.BillName = .Name
                        loPayBillsCreditCard.DueDate = .DueDate
                        loPayBillsCreditCard.Amount = .ProjectedAmount

                        Select Case .HowIsPaid
                            Case M_Enums.HowPaid.AutomaticCreditCard
                                loPayBillsCreditCard.AutoPayment = True
                        End Select

                        '--- What is the name of the card?
                        loCreditCard = loCreditCards.ItemByKey(.CreditCardUsedForPayment)
                        ' The card is looked up by the key stored with the payment, and its
                        ' CardName is what the record shows.
                        loPayBillsCreditCard.CardName = loCreditCard.CardName
                    End With '--- loPayment

                    loPayBillsCreditCards.Add(loPayBillsCreditCard)
                End If
            Next 
            If llBillsUpdated = True Then loBills.Save()
            ' The card payment list is written only when at least one record was added.
            If loPayBillsCreditCards.Count > 0 Then loPayBillsCreditCards.Save()
            loPayBillsCreditCards = Nothing
            loPayBillsCreditCard = Nothing
            loCreditCards = Nothing
            loCreditCard = Nothing

            ' The allowance panel and the ledger summary are refreshed after posting; the credit
            ' card payment list and balance are refreshed only when a card-paid bill was posted.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            UpdateLedgerSummary()

            If llAnyCreditCardPayments = True Then
                '--- Update the Pay Credit Cards subpage
                '---   in case payments have been made
                ListCreditCardPayments(False)
                UpdateCreditCardBalance()
            End If
        End If

        ' The dialog is disposed whether or not OK was chosen.
        loPayBills.Dispose()

        ' mbIgnoreClick stays True while the saved subtotal checks are written back and returns to
        ' False once all five are restored.
        mbIgnoreClick = True

        '--- 
        '--- Clean up the menu options
        mnuProjection_Spreadsheet_Subtotal_Income.Checked = blnIncomeTotalToSelect
        mnuProjection_Spreadsheet_Subtotal_Bills.Checked = blnBillsTotalToSelect
        mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = blnCreditCardsTotalToSelect
        mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = blnSpecialFocusTotalToSelect
        mnuProjection_Spreadsheet_Subtotal_Saving.Checked = blnSavingTotalToSelect

        mbIgnoreClick = False

        ' The allowance panel is shown again after the menu checks are restored, on both the OK
        ' path and the cancel path.
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        Dim loClearForm As New C_ClearForm
        loClearForm.ClearIt(Me)

    End Sub

#End Region 'Pay Bills

#Region " Access Account "

    ''' <summary>
    ''' Rebuilds the favourite contacts list from the contacts file. The list is cleared on every
    ''' call, then filled with each favourite's name and key unless the HideFavoriteContacts setting
    ''' is True, in which case it stays empty.
    ''' </summary>
    Friend Sub PopulateFavContacts()
        '--- Called by DisplayFavoriteContacts
        '--- Calls C_Contacts
        '---     Property: ItemsFav

        '--- From C_Contact
        '---     Property: Name, Key
        Me.lvwFavContacts.BeginUpdate()
        ' Drawing is suspended before the list is cleared and resumed only after the last item is
        ' added, so the list redraws once.
        Me.lvwFavContacts.Items.Clear()

        '--- Populate the listview with the user's favorite contacts
        Dim loContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)

        Dim llsFavouriteContacts As List(Of C_Contact) = loContacts.ItemsFav

        If M_Members.GlobalINIValues.HideFavoriteContacts = False Then
            If llsFavouriteContacts.Count > 0 Then
                Dim loLVItem As ListViewItem = Nothing

                For Each loContact In llsFavouriteContacts
                    loLVItem = New ListViewItem

                    With loLVItem
                        .SubItems(0).Text = loContact.Name
                        ' The contact key is kept with the row in Tag, and the visible text is the
                        ' contact's name.
                        .Tag = loContact.Key

                        Me.lvwFavContacts.Items.Add(loLVItem)
                    End With 'LoLVItem
                Next
            End If
        End If

        Me.lvwFavContacts.EndUpdate()

    End Sub '--- PopulateFavContacts

#End Region 'Access Account 

#Region " Access Allowance "

    ''' <summary>
    ''' Fills the allowance page from the first spending money record and enables Get only when the
    ''' balance is positive.
    ''' </summary>
    Private Sub PopulatePage_Allowance()
        '--- Called by:  ShowCurrentPanel
        '---             SpendingMoneyCheckBox_Click

        '--- C_DateProperties
        '---    Property: WeekdayNameAbbrev 
        '---
        '--- C_Spending_Money
        '---   Property: PayWeekday, Weeks, FundedOnText,
        '---             Shown (included in the grand total, True or False)
        '---   
        '--- Methods
        '---   AllowanceBalance

        Const llINCLUDED As Boolean = True

        Dim msAllowance As C_Spending_Moneys
        Dim mfAllowance As C_Spending_Money

        msAllowance = New C_Spending_Moneys(M_Members.gtApp_Spending_Money_Path)

        ' Only the record at index 0 is shown on this page.
        mfAllowance = msAllowance(0)

        Dim loDate As New C_DateProperties

        ' One is added to PayWeekday before the lookup, so a PayWeekday of 0 requests
        ' WeekdayNameAbbrev(1).
        txtAllowance_GetWeekday.Text = loDate.WeekdayNameAbbrev(CInt(mfAllowance.PayWeekday) + 1)
        txtAllowance_WeeksBetweenGets.Text = mfAllowance.Weeks.ToString
        txtAllowance_SetAsideOn.Text = mfAllowance.FundedOnText

        '--- include in the "grand total" (Sum of what is owed)...?
        If mfAllowance.Shown = llINCLUDED Then
            ' Shown decides whether the allowance counts in the grand total, and the page displays
            ' that choice as Yes or No.
            txtAllowance_Included.Text = "Yes"
        Else
            txtAllowance_Included.Text = "No"
        End If

        ' AllowanceBalance supplies formatted text, which is parsed back with DecimalFromText
        ' below to decide whether Get is enabled; a balance of 0 or any negative balance disables
        ' it.
        lblAllowance_Balance.Text = AllowanceBalance

        '--- Allow a request for money only if amount is greater than 0
        If New C_StringMethods().DecimalFromText(lblAllowance_Balance.Text) > 0 Then
            btnAllowance_Get.Enabled = True
        Else
            btnAllowance_Get.Enabled = False
        End If

    End Sub

#End Region 'Access Allowance 

#Region " Access Bills "

#End Region 'Access Bills 

#Region " Access Balance Sheet "

    ''' <Calls>
    ''' <C_Ledgers (M_Members.gtApp_Ledgers_Path)>  (loLedgers)
    ''' </C_Ledgers>
    ''' 
    ''' <C_Credit_Cards (M_Members.gtApp_Credit_Card_Path)>
    ''' </C_Credit_Cards>
    ''' 
    ''' <C_NetWorthRows (M_Members.gtApp_Balance_Sheet_Path)>      (loNetWorthRows)
    ''' </C_NetWorthRows>
    ''' 
    ''' <C_NetWorthUpdates (M_Members.gtApp_NetWorth_History_Path)>
    ''' </C_NetWorthUpdates>
    ''' </Calls>

    Private Sub PopulatePage_BalanceSheet()
        '--- Called by ShowCurrentPanel()

        '--- Populate the Assets listview
        '---    then the Liabilities, then 

        '--- Verify Net Worth = Assets - Liabilities
        '--- 1. Set amounts to "0"
        '---    Net Worth
        Dim lcBalanceSheetTotalAssetsCaption As Decimal = 0
        ' The caption variable is the running subtotal of the current group, and the _Amount
        ' variable is the running total for the whole side; both are reset and reused for the
        ' liabilities side.
        Dim lcBalanceSheetTotalAssets_Amount As Decimal = 0

        ' These keep the final asset and liability totals passed to UpdateLastBalanceSheet; each
        ' stays 0 when its side has no rows.
        Dim lcBalanceSheetAssetsTotal As Decimal = 0
        Dim lcBalanceSheetTotalLiabilities_Amount As Decimal = 0


        Dim loFormMethods As New C_FormMethods
        ' The hourglass is turned on here and set back to the arrow only at the very end of the
        ' method.
        loFormMethods.TurnOnHourglass()


        Me.lvwBalSht_Assets.BeginUpdate()
        Me.lvwBalSht_Assets.Items.Clear()
        ' Groups are cleared as well, because they are rebuilt from the enums on every call and
        ' adding them again would duplicate them.
        Me.lvwBalSht_Assets.Groups.Clear()

        Me.lvwBalSht_Liabilities.BeginUpdate()
        Me.lvwBalSht_Liabilities.Items.Clear()
        Me.lvwBalSht_Liabilities.Groups.Clear()


        ' The total labels show 0 until a side that has rows sets its label; net worth is later
        ' computed from these label texts.
        Me.lblBalSht_TotalAssets.Text = "0"  '--- Before deducting liabilities
        Me.lblBalSht_TotalLiabilities.Text = "0"  '--- Before deducting liabilities
        Me.lblBalSht_NetWorth.Text = "0"


        '--- Add the groups
        '--- BalanceSheetAssetsGroup
        Dim liTypes() As Integer
        ' GetValues and GetNames return the enum members in the same order, so index piIndex pairs
        ' each value with its name.
        liTypes = CType(System.Enum.GetValues(GetType(M_Enums.BalanceSheetAssetsGroup)), Integer())

        Dim lsNames() As String = System.Enum.GetNames(GetType(M_Enums.BalanceSheetAssetsGroup))
        Dim loListViewGroup As ListViewGroup
        Dim lsGroupName As String = String.Empty

        Dim loStringMethods As New C_StringMethods

        For piIndex = 0 To liTypes.GetUpperBound(0)
            loListViewGroup = New ListViewGroup
            lsGroupName = loStringMethods.SplitEnumName(lsNames(piIndex), False)
            loListViewGroup.Header = String.Concat(">>>  ", lsGroupName, "  ")
            ' The group Name is the member's integer value as text, and rows find their group
            ' later through Groups with that key; the header shows the name after SplitEnumName,
            ' framed by >>>.
            loListViewGroup.Name = liTypes(piIndex).ToString

            Me.lvwBalSht_Assets.Groups.Add(loListViewGroup)
        Next piIndex

        '--- Same for BalanceSheetLiabilitiesGroup
        ReDim liTypes(-1)
        ' The arrays are emptied and reloaded for the liabilities enum, whose groups are built in
        ' the same way.
        liTypes = CType(System.Enum.GetValues(GetType(M_Enums.BalanceSheetLiabilitiesGroup)), Integer())

        ReDim lsNames(-1)
        lsNames = System.Enum.GetNames(GetType(M_Enums.BalanceSheetLiabilitiesGroup))

        For piIndex = 0 To liTypes.GetUpperBound(0)
            loListViewGroup = New ListViewGroup
            lsGroupName = loStringMethods.SplitEnumName(lsNames(piIndex), False)
            loListViewGroup.Header = String.Concat(">>>  ", lsGroupName, "  ")
            loListViewGroup.Name = liTypes(piIndex).ToString

            Me.lvwBalSht_Liabilities.Groups.Add(loListViewGroup)
        Next piIndex

        loListViewGroup = Nothing


        Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim laLedgers As List(Of C_Ledger) = loLedgers.Items
        Dim lcCashOnHand As Decimal = 0

        For Each loLegerItem In laLedgers
            ' Cash on hand is the sum of every ledger's CurrentBalance; it becomes an asset row
            ' only when that sum is above 0, so a zero or negative total adds nothing.
            lcCashOnHand += loLegerItem.CurrentBalance
        Next 

        Dim loNetWorthRows As New C_NetWorthRows(M_Members.gtApp_Balance_Sheet_Path)

        If lcCashOnHand > 0 Then
            '--- Add cash on hand as an asset 
            Dim loNetWorthRow As New C_NetWorthRow

            With loNetWorthRow
                .Description = "Cash plan checking account"
                .Amount = lcCashOnHand
                .BalanceSheetSide = M_Enums.BalanceSheetSide.Assets
                .AssetsGroup = M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents
            End With '--- loNetWorthRow

            ' The row is added to the in-memory collection for this display only; nothing in this
            ' method saves loNetWorthRows.
            loNetWorthRows.Add(loNetWorthRow)
        End If

        Dim liAssetsGroup As Integer
        Dim lsThisGroup As String
        Dim lsLastGroup As String = String.Empty
        Dim loItem As ListViewItem

        ' A group subtotal is written when the group changes, so rows of one group need to arrive
        ' together from ItemsBySide, and a group that reappears later gets a second subtotal line.
        ' Example: A (group 1, 100), B (group 1, 50) and C (group 3, 20) give a subtotal of 150 in
        ' group 1 when C arrives, then 20 in group 3 after the loop, and a total of 170.
        For Each loAssetItem In loNetWorthRows.ItemsBySide(M_Enums.BalanceSheetSide.Assets)
            liAssetsGroup = CType(loAssetItem.AssetsGroup, Integer)
            lsThisGroup = liAssetsGroup.ToString

            ' An empty lsLastGroup marks the first row, which only opens its group.
            If lsLastGroup.Length > 0 Then
                If lsThisGroup <> lsLastGroup Then
                    loItem = New ListViewItem

                    With loItem
                        .SubItems(0).Text = mtTotalLine
                        .SubItems.Add(loStringMethods.MoneyFormat(lcBalanceSheetTotalAssetsCaption, False, 0, False))
                        ' Subtotal rows are tagged Total instead of with a row key, which sets
                        ' them apart from data rows.
                        .Tag = "Total"
                        .Group = Me.lvwBalSht_Assets.Groups(lsLastGroup)
                    End With 'loItem
                    Me.lvwBalSht_Assets.Items.Add(loItem)

                    liAssetsGroup = CType(loAssetItem.AssetsGroup, Integer)
                    lsLastGroup = liAssetsGroup.ToString
                    ' The subtotal restarts at 0 before the new row's amount is added below.
                    lcBalanceSheetTotalAssetsCaption = 0
                End If
            Else
                lsLastGroup = lsThisGroup
            End If
            lcBalanceSheetTotalAssetsCaption += loAssetItem.Amount
            lcBalanceSheetTotalAssets_Amount += loAssetItem.Amount

            '--- Add subtotals, per assets group
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loAssetItem.Description
                .SubItems.Add(loStringMethods.MoneyFormat(loAssetItem.Amount, False, 0, False))
                .Tag = loAssetItem.Key
                liAssetsGroup = CType(loAssetItem.AssetsGroup, Integer)
                '--- Add subtotals, per assets group
                .Group = Me.lvwBalSht_Assets.Groups.Item(liAssetsGroup.ToString)
            End With 'loItem
            Me.lvwBalSht_Assets.Items.Add(loItem)
        Next 

        '--- 
        '--- Is there an open group?
        If loNetWorthRows.ItemsBySide(M_Enums.BalanceSheetSide.Assets).Count > 0 Then
            '--- Yes, add the subtotal for the last group
            loItem = New ListViewItem

            ' After the loop the last open group still needs its subtotal; this block runs only
            ' when the side has rows, so lsLastGroup has been set by then.
            With loItem
                .SubItems(0).Text = mtTotalLine
                .SubItems.Add(loStringMethods.MoneyFormat(lcBalanceSheetTotalAssetsCaption, False, 0, False))
                .Tag = "Total"
                .Group = Me.lvwBalSht_Assets.Groups(lsLastGroup)
            End With 'loItem
            Me.lvwBalSht_Assets.Items.Add(loItem)
            ' The assets label and lcBalanceSheetAssetsTotal are set only here, so with no asset
            ' rows both stay at 0.
            lcBalanceSheetAssetsTotal = lcBalanceSheetTotalAssets_Amount

            Me.lblBalSht_TotalAssets.Text = loStringMethods.MoneyFormat(lcBalanceSheetTotalAssets_Amount, False, 0, False)
        End If


        '-----------------------------------------------------------------------------------------
        '--- Populate the liabilities listview
        '-----------------------------------------------------------------------------------------
        lcCashOnHand = 0
        Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)


        ' The same variable now sums ScheduledPaymentsAmount over active cards only; inactive
        ' cards are ignored, and the sum becomes a liability row only when it is above 0.
        For Each loCreditCard As C_Credit_Card In loCreditCards.Items
            With loCreditCard
                If .Active = True Then lcCashOnHand += .ScheduledPaymentsAmount
            End With 'loCreditCard
        Next 
        loCreditCards = Nothing

        If lcCashOnHand > 0 Then
            '--- Add credit card's scheduled payments as a liability 
            Dim loNetWorthRow As New C_NetWorthRow

            With loNetWorthRow
                .Description = "Scheduled credit card pymts"
                .Amount = lcCashOnHand
                .BalanceSheetSide = M_Enums.BalanceSheetSide.Liabilities
                .AssetsGroup = M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents
            End With '--- loNetWorthRow

            loNetWorthRows.Add(loNetWorthRow)
        End If

        ' The asset subtotal and total variables are reset and reused for the liabilities side.
        lcBalanceSheetTotalAssetsCaption = 0
        lcBalanceSheetTotalAssets_Amount = 0

        lsLastGroup = String.Empty
        Dim liLiabilitiesGroup As Integer

        ' Liabilities use the same grouping as assets, keyed by LiabilitiesGroup, and their rows
        ' likewise need to arrive one group at a time.
        For Each loLiabilityItem In loNetWorthRows.ItemsBySide(M_Enums.BalanceSheetSide.Liabilities)
            liLiabilitiesGroup = CType(loLiabilityItem.LiabilitiesGroup, Integer)
            lsThisGroup = liLiabilitiesGroup.ToString

            If lsLastGroup.Length > 0 Then
                If lsThisGroup <> lsLastGroup Then
                    loItem = New ListViewItem

                    With loItem
                        .SubItems(0).Text = mtTotalLine
                        .SubItems.Add(loStringMethods.MoneyFormat(lcBalanceSheetTotalAssetsCaption, False, 0, False))
                        .Tag = "Total"
                        .Group = Me.lvwBalSht_Liabilities.Groups(lsLastGroup)
                    End With 'loItem
                    Me.lvwBalSht_Liabilities.Items.Add(loItem)

                    liLiabilitiesGroup = CType(loLiabilityItem.LiabilitiesGroup, Integer)
                    lsLastGroup = liLiabilitiesGroup.ToString
                    lcBalanceSheetTotalAssetsCaption = 0
                End If
            Else
                lsLastGroup = lsThisGroup
            End If
            lcBalanceSheetTotalAssetsCaption += loLiabilityItem.Amount
            lcBalanceSheetTotalAssets_Amount += loLiabilityItem.Amount

            '--- Add subtotals, per assets group
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loLiabilityItem.Description
                .SubItems.Add(loStringMethods.MoneyFormat(loLiabilityItem.Amount, False, 0, False))
                .Tag = loLiabilityItem.Key
                liLiabilitiesGroup = CType(loLiabilityItem.LiabilitiesGroup, Integer)
                '--- Add subtotals, per assets group
                .Group = Me.lvwBalSht_Liabilities.Groups.Item(liLiabilitiesGroup.ToString)
            End With 
            Me.lvwBalSht_Liabilities.Items.Add(loItem)
        Next 

        '--- 
        '--- Is there an open group?
        If loNetWorthRows.ItemsBySide(M_Enums.BalanceSheetSide.Liabilities).Count > 0 Then
            '--- Yes, add the subtotal for the last
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = mtTotalLine
                .SubItems.Add(loStringMethods.MoneyFormat(lcBalanceSheetTotalAssetsCaption, False, 0, False))
                .Tag = "Total"
                .Group = Me.lvwBalSht_Liabilities.Groups(lsLastGroup)
            End With 'loItem
            Me.lvwBalSht_Liabilities.Items.Add(loItem)
            ' The liabilities total is captured here and shown on its label; with no liability
            ' rows the label stays 0.
            lcBalanceSheetTotalLiabilities_Amount = lcBalanceSheetTotalAssets_Amount

            Me.lblBalSht_TotalLiabilities.Text = loStringMethods.MoneyFormat(lcBalanceSheetTotalAssets_Amount, False, 0, False)
        End If
        '--- Populate the Liabilities listview


        Dim lcBalanceSheetNetWorthCaption As Decimal
        lcBalanceSheetNetWorthCaption = 0

        ' Net worth is computed from the two label texts parsed back, so it matches what is
        ' displayed: assets of 170 and liabilities of 60 give 110, and a side with no rows counts
        ' as 0.
        lcBalanceSheetNetWorthCaption = loStringMethods.DecimalFromText(Me.lblBalSht_TotalAssets.Text) - _
                                        loStringMethods.DecimalFromText(Me.lblBalSht_TotalLiabilities.Text)

        Me.lblBalSht_NetWorth.Text = loStringMethods.MoneyFormat(lcBalanceSheetNetWorthCaption, False, 0, False)
        '-----------------------------------------------------------------------------------------

        Me.lvwBalSht_Assets.EndUpdate()
        ' Both lists resume drawing only after all rows and subtotals are in place. The asset
        ' total, the liability total and the net worth computed above then go to
        ' UpdateLastBalanceSheet.
        Me.lvwBalSht_Liabilities.EndUpdate()


        '-----------------------------------------------------------------------------------------
        loFormMethods.UpdateLastBalanceSheet(lcBalanceSheetAssetsTotal, _
                                                      lcBalanceSheetTotalLiabilities_Amount, _
                                                      lcBalanceSheetNetWorthCaption)

        '--- Changes in net worth are reported 
        '---   in the chart 'F_Chart_NetWorth'
        '--- Populate the history listview
        Me.lvwBalSht_History.BeginUpdate()
        ' The history list is rebuilt from the net worth history file with one row per update; its
        ' first column is left blank, followed by the date and the three amounts.
        Me.lvwBalSht_History.Items.Clear()

        Dim loNetWorthUpdates As New C_NetWorthUpdates(M_Members.gtApp_NetWorth_History_Path)
        Dim loNetWorthUpdate As C_NetWorthUpdate

        For Each loNetWorthUpdate In loNetWorthUpdates.Items
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = ""
                '--- First column, NetWorth__ Chart
                .SubItems.Add(loNetWorthUpdate.UpdateDate.ToShortDateString)
                .SubItems.Add(loStringMethods.MoneyFormat(loNetWorthUpdate.Assets, False, 0, False))
                .SubItems.Add(loStringMethods.MoneyFormat(loNetWorthUpdate.Liabilities, False, 0, False))
                .SubItems.Add(loStringMethods.MoneyFormat(loNetWorthUpdate.NetWorth, False, 0, False))
                .Tag = loNetWorthUpdate.Key
            End With 'loItem
            Me.lvwBalSht_History.Items.Add(loItem)
        Next 

        If Me.lvwBalSht_History.Items.Count > 0 Then
            ' When there is history, the last row is scrolled into view.
            Me.lvwBalSht_History.Items(Me.lvwBalSht_History.Items.Count - 1).EnsureVisible()
        End If

        Me.lvwBalSht_History.EndUpdate()

        ' Print is disabled only when both the assets and the liabilities lists are empty; any
        ' row, including a subtotal row, enables it. The chart button likewise needs at least one
        ' history row.
        If Me.lvwBalSht_Assets.Items.Count <= 0 AndAlso _
           Me.lvwBalSht_Liabilities.Items.Count <= 0 Then
            '--- disable the Net Worth_ Print button
            Me.btnBalSht_Print.Enabled = False
        Else
            '--- enable the Net Worth_ Print button
            Me.btnBalSht_Print.Enabled = True
        End If

        '--- Enable/disable the Net Worth_ Chart button
        If Me.lvwBalSht_History.Items.Count <= 0 Then
            '--- disable the Net Worth_ Chart button
            Me.btnBalSht_ChartNetWorth.Enabled = False
        Else
            '--- enable the Net Worth_ Chart button
            Me.btnBalSht_ChartNetWorth.Enabled = True
        End If

        loFormMethods.TurnOnArrow()

    End Sub

#End Region 'Access Balance Sheet

#Region " Access Bills "

    ''' <summary>
    ''' Refills the outgo category combobox with the categories that have at least one bill,
    ''' reselects OutgoCategoryKey or else the first entry, and then sets the reorder, clone and
    ''' delete buttons.
    ''' </summary>
    Private Sub PopulatePage_Bills(ByVal OutgoCategoryKey As String)
        '--- Called by ShowCurrentPanel via ShowCurrentPanel()

        '--- Called by
        '--- ShowCurrentPanel calls ShowViewAllBillsPanel
        '--- ShowCurrentPanel_Repeater

        Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)

        '--- Outgo Categories
        Dim loOutgoCategories As New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)
        '---                       M_Members.gtApp_Outgo_Categories_Path
        '--- Populate the 'cbo... Income Sources' combobox
        Me.cmbBills_OutgoCategory.Items.Clear()
        Me.cmbBills_OutgoCategory.DisplayMember = "DisplayText"

        Dim loComboboxMethods As New C_ComboboxMethods

        '--- Only display categories that have at least one Income Source
        For Each loOutgoCategory As C_Outgo_Category In loOutgoCategories.Items
            ' A category with no bills is left out, so an empty category never appears in the
            ' combobox.
            If loBills.CountByOutgoCategory(loOutgoCategory.Key) > 0 Then
                loComboboxMethods.AddComboboxItem(Me.cmbBills_OutgoCategory, loOutgoCategory.Name, loOutgoCategory.Key)
            End If
        Next loOutgoCategory

        If Me.cmbBills_OutgoCategory.Items.Count > 0 Then
            '--- Return the income source to the current OutgoCategory
            If OutgoCategoryKey.Length > 0 Then
                ' With a key, the item whose tag matches is selected; an empty key selects the
                ' first item instead.
                loComboboxMethods.SelectComboboxItemByTag(Me.cmbBills_OutgoCategory, OutgoCategoryKey)
            Else
                ' The items were cleared above, so setting index 0 changes the selection and
                ' raises the combobox's SelectedIndexChanged event.
                Me.cmbBills_OutgoCategory.SelectedIndex = 0
            End If
        End If

        ' Reordering categories needs at least two entries; with 0 or 1 the button is disabled.
        If Me.cmbBills_OutgoCategory.Items.Count <= 1 Then
            Me.btnBills_ReorderCategories.Enabled = False
        Else
            Me.btnBills_ReorderCategories.Enabled = True
        End If

        ' Clone and Delete start disabled on every refill.
        Me.btnBills_Clone.Enabled = False
        Me.btnBills_Delete.Enabled = False

        ' This method does not fill lvwBills_Bills, so the reorder button follows whatever count
        ' the list holds when this line runs.
        If Me.lvwBills_Bills.Items.Count <= 1 Then
            Me.btnBills_ReorderBills.Enabled = False
        Else
            Me.btnBills_ReorderBills.Enabled = True
        End If

    End Sub '--- PopulatePage_Bills

#End Region 'Access Bills

#End Region 'Pages 1 - 7

#Region " Pages 8 - 14 "


#End Region 'Pages 8 - 14

#End Region 'PAGE SPECIFIC

End Class
