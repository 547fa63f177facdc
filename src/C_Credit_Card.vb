''' <summary>
''' Holds one credit card account: its cards, statements, unscheduled payments, holiday keys,
''' contact and logon details, ledger link and import column settings, which stay in memory and
''' serialize with the object. Transactions are not held in memory. Each transaction member builds a
''' C_Credit_Cards_Transactions over a per-account XML file whose name comes from Key, reads that
''' file, and saves it again if the member changes it. Card and statement lists are re-sorted
''' whenever an item is added or set by index, and payments are too unless DoSort is False.
''' LastStatement and the closing and due date projections depend on the statement list being in
''' closing-date order. RemoveLedger ties the account to the shared ledgers file by using Key as the
''' ledger's parent key.
''' </summary>
Public Class C_Credit_Card
#Region " Declares "

    ''' <summary>
    ''' Defaults to True; when False, GetCardNameWithStatus appends "(Not included)" to the name.
    ''' </summary>
    Private mbActive As Boolean = True
    Private mbAmortized As Boolean = False
    Private mbNewCard As Boolean = False
    ''' <summary>
    ''' Defaults to True; NewActivityAmount reads this field to decide whether a refund may count
    ''' toward the last statement, and RefundMsg picks its text from it.
    ''' </summary>
    Private mbPostsRefundsAsPayments As Boolean = True
    Private mbShowWhenNoPaymentsScheduled As Boolean = False
    Private mcPaymentLeadTime As Decimal = 0.0@
    Private meHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
    Private meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
    Private miListOrder As Integer = 0
    ''' <summary>
    ''' Zero selects end-of-month handling in GetNextPaymentDueDate; any other value only makes that
    ''' property add one month to the last statement's due date.
    ''' </summary>
    Private miPaymentDueDay As Integer = 0
    ''' <summary>
    ''' Zero selects end-of-month handling in GetMostRecentClosingDate; any other value only makes
    ''' that property add one month to the last closing date.
    ''' </summary>
    Private miStatementClosingDay As Integer = 0
    ''' <summary>
    ''' Kept ordered by account number and then name on card by SortCards.
    ''' </summary>
    Private moCards As New List(Of C_Credit_Cards_Card)
    ''' <summary>
    ''' Holiday keys stored as plain strings; AddHoliday does not check for duplicates, which is why
    ''' RemoveHoliday loops.
    ''' </summary>
    Private moHolidays As New List(Of String)
    Private moLinkLedgerType As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
    ''' <summary>
    ''' Kept in due-date sort-string order by SortPayments whenever a sorting add or an indexed set
    ''' happens.
    ''' </summary>
    Private moPayments As New List(Of C_Unscheduled_Payment)
    ''' <summary>
    ''' Kept in closing-date order so that the last item is the latest statement.
    ''' </summary>
    Private moStatements As New List(Of C_Credit_Cards_Statement)
    Private mtAddress As String = String.Empty
    Private mtCardName As String = String.Empty
    Private mtCompanyName As String = String.Empty
    Private mtDisputeAddress As String = String.Empty
    Private mtEmail As String = String.Empty
    Private mtEmergencyContact As String = String.Empty
    ''' <summary>
    ''' Set by the constructor; it also names the transactions file and is the parent key used to
    ''' find this account's ledger, so changing it points both at different data.
    ''' </summary>
    Private mtKey As String = String.Empty
    ''' <summary>
    ''' An empty value means the account is not linked, as IsLinkedToALedger reports.
    ''' </summary>
    Private mtLinkLedgerKey As String = String.Empty
    Private mtLogonID As String = String.Empty
    Private mtNotes As String = String.Empty
    Private mtPassword As String = String.Empty
    Private mtTelephone As String = String.Empty
    Private mtURL As String = String.Empty

    ''' <summary>
    ''' HasMap, the first-row value and the column values below are only stored and serialized here;
    ''' nothing in this class reads them.
    ''' </summary>
    Private mbHasMap As Boolean = False
    Private miFirstRowOfData As Decimal = 0.0@
    Private miDateColumn As Decimal = 0.0@
    Private miCheckNumberColumn As Decimal = 0.0@
    Private miDescriptionColumn As Decimal = 0.0@
    Private miCategoryColumn As Decimal = 0.0@
    Private miDebitColumn As Decimal = 0.0@
    Private miCreditColumn As Decimal = 0.0@
    Private miStatusColumn As Decimal = 0.0@

#End Region

#Region " Constructor "

    Public Sub New()
        ' Each new instance gets a fresh key from C_Key, and XML deserialization then overwrites
        ' it through the Key setter when the saved data has one.
        Dim loKey As C_Key = New C_Key
        mtKey = loKey.Key
    End Sub

#End Region

#Region " Public Subs "

    Public Sub RemoveLedger()
        ' The transactions file is deleted first, guarded by File.Exists. The ledger whose parent
        ' key is Key then has its entries removed, is removed from the collection, and the ledgers
        ' file is saved.
        If IO.File.Exists(TransactionsPath) Then IO.File.Delete(TransactionsPath)
        'Remove the ledger
        Dim loLedgers As C_Ledgers = New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim loLedger As C_Ledger = loLedgers.ItemByParentKey(Key)
        loLedger.RemoveLedgerEntries()
        loLedgers.Remove(loLedger)
        loLedgers.Save()
    End Sub

    Public Sub AddCard(ByVal Card As C_Credit_Cards_Card)
        ' Re-sorts after every add, so an index taken before the add may refer to a different card
        ' afterwards.
        moCards.Add(Card)
        SortCards()
    End Sub

    Public Sub RemoveAllCards()
        moCards.Clear()
    End Sub

    ''' <summary>
    ''' Builds the display name by appending status suffixes; for example, an inactive card named
    ''' Gas gives "Gas (Not included)" and an active, amortized one gives "Gas (Amortized)".
    ''' </summary>
    Public Function GetCardNameWithStatus() As String
        Dim loName As String = mtCardName
        If Active = False Then
            loName = loName + " (Not included)"
        End If
        If Amortized = True Then
            If Active = False Then loName = loName + " "
            loName = loName + " (Amortized)"
        End If
        Return loName
    End Function

    ''' <summary>
    ''' Returns 0 when there is no statement; otherwise returns the NewBalance of the statement last
    ''' in closing-date order.
    ''' </summary>
    Public ReadOnly Property GetLastStatementNewBalance As Decimal
        Get
            Dim lrLastStatementNewBalance As Decimal = 0.0@
            If HasStatement = True Then
                lrLastStatementNewBalance = LastStatement.NewBalance
            End If
            Return lrLastStatementNewBalance
        End Get
    End Property

    ''' <summary>
    ''' Projects the next closing by stepping one month on from the last statement's closing date;
    ''' with no statement, a new, unmodified C_Date is returned.
    ''' </summary>
    Public ReadOnly Property GetMostRecentClosingDate() As C_Date
        Get
            Dim loDateMethods As New C_DateMethods
            Dim loMostRecentClosing As New C_Date
            If HasStatement = True Then
                Dim loLastStatement As C_Credit_Cards_Statement = LastStatement
                loMostRecentClosing.BaseDate = loLastStatement.ClosingDate
                ' With a closing day of 0, the month is added to the GetFirstDateInMonth result
                ' and that result then passes through GetLastDateInMonth, instead of adding a
                ' month to the closing date itself as the other branch does.
                If StatementClosingDay = 0 Then
                    loMostRecentClosing.BaseDate = loDateMethods.GetFirstDateInMonth(loMostRecentClosing.BaseDate)
                    loMostRecentClosing.AddMonths(1)
                    loMostRecentClosing.BaseDate = loDateMethods.GetLastDateInMonth(loMostRecentClosing.BaseDate)
                Else
                    loMostRecentClosing.AddMonths(1)
                End If
            End If
            Return loMostRecentClosing
        End Get
    End Property

    ''' <summary>
    ''' Uses the same steps as GetMostRecentClosingDate, applied to the last statement's
    ''' PaymentDueDate and chosen by whether PaymentDueDay is 0.
    ''' </summary>
    Public ReadOnly Property GetNextPaymentDueDate() As C_Date
        Get
            Dim loDateMethods As New C_DateMethods
            Dim loNextPaymentDueDate As New C_Date
            If HasStatement = True Then
                Dim loLastStatement As C_Credit_Cards_Statement = LastStatement
                loNextPaymentDueDate.BaseDate = loLastStatement.PaymentDueDate
                If PaymentDueDay = 0 Then
                    loNextPaymentDueDate.BaseDate = loDateMethods.GetFirstDateInMonth(loNextPaymentDueDate.BaseDate)
                    loNextPaymentDueDate.AddMonths(1)
                    loNextPaymentDueDate.BaseDate = loDateMethods.GetLastDateInMonth(loNextPaymentDueDate.BaseDate)
                Else
                    loNextPaymentDueDate.AddMonths(1)
                End If
            End If
            Return loNextPaymentDueDate
        End Get
    End Property

    Public Sub AddHoliday(ByVal HolidayKey As String)
        ' No duplicate check is made, so the same key can be stored more than once.
        moHolidays.Add(HolidayKey)
    End Sub

    Public Sub RemoveAllHolidays()
        moHolidays.Clear()
    End Sub

    Public Sub RemoveHoliday(ByVal HolidayKey As String)
        Try
            ' Loops because List.Remove drops only the first match; the surrounding Try swallows
            ' any exception, so the caller never sees an error.
            While moHolidays.Contains(HolidayKey) = True
                moHolidays.Remove(HolidayKey)
            End While
        Catch loEx As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pass DoSort as False to add several payments without re-sorting each time; the list then
    ''' stays in insertion order until the next sorting add or PaymentItem set.
    ''' </summary>
    Public Sub AddPayment(ByVal Payment As C_Unscheduled_Payment, Optional ByVal DoSort As Boolean = True)
        moPayments.Add(Payment)
        If DoSort = True Then
            SortPayments()
        End If
    End Sub

    ''' <summary>
    ''' Both dates become sort strings so due dates match by string equality. Only the first payment
    ''' with that due date and exactly that amount gets the paid date, and if none matches, nothing
    ''' changes.
    ''' </summary>
    Public Sub MarkAsPaid(ByVal ScheduledDate As Date, ByVal ScheduledAmount As Decimal, ByVal DatePaid As Date)
        Dim loDM As New C_DateMethods
        Dim ltSchedDateString As String = loDM.ConvertToSortDate(ScheduledDate)
        Dim ltPaidDateString As String = loDM.ConvertToSortDate(DatePaid)
        For liRow As Integer = 0 To moPayments.Count - 1
            If moPayments(liRow).DueDateSortString = ltSchedDateString And moPayments(liRow).Amount = ScheduledAmount Then
                moPayments(liRow).DatePaidSortDate = ltPaidDateString
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes unpaid payments whose due sort string is equal to or later than StartDate's, so a
    ''' payment due on StartDate goes too; paid payments are kept.
    ''' </summary>
    Public Sub RemoveAllPaymentsAfter(ByVal StartDate As Date)
        If moPayments.Count > 0 Then
            Dim ltDueDateString As String = New C_DateMethods().ConvertToSortDate(StartDate)
            ' Walks backward so that removing an item does not shift the indexes still to be
            ' visited.
            For liPayment As Integer = moPayments.Count - 1 To 0 Step -1
                Dim loPayment As C_Unscheduled_Payment = moPayments(liPayment)
                If loPayment.HasDatePaid = False Then
                    If loPayment.DueDateSortString >= ltDueDateString Then
                        moPayments.Remove(loPayment)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes paid payments whose paid sort string is earlier than the threshold and counts them
    ''' in NbrDeleted; when there are no payments, NbrDeleted is left as the caller passed it.
    ''' </summary>
    Public Sub RemoveAllPaymentsPaidBefore(ByVal ThresholdDate As Date, ByRef NbrDeleted As Integer)
        If moPayments.Count > 0 Then
            Dim ltThresholdDateString As String = New C_DateMethods().ConvertToSortDate(ThresholdDate)
            NbrDeleted = 0
            ' Walks backward for the same reason as RemoveAllPaymentsAfter.
            For liPayment As Integer = moPayments.Count - 1 To 0 Step -1
                Dim loPayment As C_Unscheduled_Payment = moPayments(liPayment)
                If loPayment.HasDatePaid = True Then
                    If loPayment.DatePaidSortDate < ltThresholdDateString Then
                        moPayments.Remove(loPayment)
                        NbrDeleted += 1
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' An invalid index raises inside the Try and is swallowed, so nothing is removed and no error
    ''' reaches the caller.
    ''' </summary>
    Public Sub RemoveAtPayment(ByVal Index As Integer)
        Try
            moPayments.RemoveAt(Index)
        Catch loEx As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sorting by closing sort string after every add keeps LastStatement pointing at the latest
    ''' closing.
    ''' </summary>
    Public Sub AddStatement(ByVal Statement As C_Credit_Cards_Statement)
        moStatements.Add(Statement)
        SortStatements()
    End Sub

    ''' <summary>
    ''' No re-sort is needed because removing an item keeps the order; a statement not in the list
    ''' is simply left unfound.
    ''' </summary>
    Public Sub RemoveStatement(ByVal Statement As C_Credit_Cards_Statement)
        Try
            moStatements.Remove(Statement)
        Catch loEx As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each call builds a transactions collection from the file, adds the one item and saves, so
    ''' adding many transactions this way costs one load and one save per item.
    ''' </summary>
    Public Sub AddTransaction(ByVal NewTransaction As C_Credit_Cards_Transaction,
                              Optional ByVal DoSort As Boolean = True)
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        loTransactions.Add(NewTransaction, DoSort)
        loTransactions.Save()
    End Sub

    ''' <summary>
    ''' Removes the transactions the collection associates with StatementKey and saves at once.
    ''' </summary>
    Public Sub RemoveTransactionsByStatementKey(ByVal StatementKey As String)
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        loTransactions.RemoveStatement(StatementKey)
        loTransactions.Save()
    End Sub

    Public Sub RemoveTransaction(ByVal TransactionKey As String)
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        loTransactions.RemoveByKey(TransactionKey)
        loTransactions.Save()
    End Sub

    ''' <summary>
    ''' Copies edited values from a list view row back into the stored transaction found by the
    ''' row's Tag key. The row layout is fixed: sub-item 0 holds the category key and the
    ''' transaction type separated by a tab, and sub-items 1, 2, 3 and 7 hold the date, description,
    ''' memo and amount.
    ''' </summary>
    Public Sub UpdateFromListviewItem(ByVal Lvi As ListViewItem)
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        ' The collection's default indexer takes the trimmed Tag key and gives back the
        ' transaction's index.
        Dim loIndex As Integer = loTransactions(Lvi.Tag.ToString.Trim)
        Dim loTransaction As C_Credit_Cards_Transaction = loTransactions.Item(loIndex)
        Dim laDetails() As String = Lvi.SubItems(0).Text.Split(Chr(9))
        Dim loStringMethods As C_StringMethods = New C_StringMethods

        ' CDate parses with the current culture, so date text that culture cannot read raises an
        ' exception and the update ends before Save.
        loTransaction.TransactionDate = CDate(Lvi.SubItems(1).Text)
        loTransaction.Description = Lvi.SubItems(2).Text.Trim
        loTransaction.Memo = Lvi.SubItems(3).Text.Trim
        loTransaction.OutgoCategoryKey = laDetails(0)
        ' A row with no tab in sub-item 0 makes index 1 out of range, and non-numeric text makes
        ' CInt raise.
        loTransaction.TransType = CInt(laDetails(1))
        loTransaction.Amount = loStringMethods.DecimalFromText(Lvi.SubItems(7).Text)
        ' Writing the edited object back at the same index before Save is what gets it into the
        ' saved file.
        loTransactions.Item(loIndex) = loTransaction

        loTransactions.Save()
    End Sub


    ''' <summary>
    ''' Replaces the stored transaction that has the same Key wholesale and then saves.
    ''' </summary>
    Public Sub UpdateTransaction(ByVal Transaction As C_Credit_Cards_Transaction)
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        loTransactions.Items(loTransactions(Transaction.Key)) = Transaction
        loTransactions.Save()
    End Sub

    ''' <summary>
    ''' Sorts with the collection's own ordering and writes the result back to the file.
    ''' </summary>
    Public Sub SortTransactions()
        Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
        loTransactions.SortItems()
        loTransactions.Save()
    End Sub

    Public Property Active() As Boolean
        Set(ByVal Value As Boolean)
            mbActive = Value
        End Set
        Get
            Return mbActive
        End Get
    End Property

    ''' <summary>
    ''' XmlIgnore stops serialization of the card from reading the transactions file; the list comes
    ''' from a fresh load each time, so changes to it are not saved.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property AllActivity() As List(Of C_Credit_Cards_Transaction)
        Get
            Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
            Return loTransactions.Items
        End Get
    End Property

    ''' <summary>
    ''' Also comes from a fresh load and is ignored by XML serialization for the same reason as
    ''' AllActivity.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property NewActivity() As List(Of C_Credit_Cards_Transaction)
        Get
            Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
            Return loTransactions.NewItems
        End Get
    End Property

    ''' <summary>
    ''' Totals the collection's new items. Add, charge, cash advance, finance charge and fee amounts
    ''' go into NewCharges. Each refund is subtracted from Refunds and from exactly one of
    ''' RefundsLastStmt or RefundsNextStmt. Other transaction types are ignored.
    ''' </summary>
    Public ReadOnly Property NewActivityAmount() As C_Credit_Cards_New_Activity
        Get
            Const Checked As Boolean = True
            Dim loStatement As C_Credit_Cards_Statement = Nothing
            If HasStatement = True Then
                loStatement = LastStatement
            End If
            Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
            Dim loNewActivity As C_Credit_Cards_New_Activity = New C_Credit_Cards_New_Activity
            Dim loToday As New C_Date

            'Indicate where the refunds are.
            Dim loDateMethods As New C_DateMethods
            For Each loTransaction In loTransactions.NewItems
                Select Case loTransaction.TransType
                    Case M_Enums.LedgerTransType.Add, M_Enums.LedgerTransType.Charge, M_Enums.LedgerTransType.CashAdvance,
                             M_Enums.LedgerTransType.FinanceCharge, M_Enums.LedgerTransType.Fee
                        loNewActivity.NewCharges += loTransaction.Amount
                    Case M_Enums.LedgerTransType.Refund
                        loNewActivity.Refunds -= loTransaction.Amount
                        'Refunds are added separately as payments
                        If mbPostsRefundsAsPayments = Checked Then
                            If Not (loStatement Is Nothing) Then
                                If loStatement.PaymentDueDateSortDate > loToday.SortDateString Then
                                    loNewActivity.RefundsLastStmt -= loTransaction.Amount
                                Else
                                    If loTransaction.TransactionSortDate <= loStatement.ClosingDateSortDate Then
                                        loNewActivity.RefundsLastStmt -= loTransaction.Amount
                                    Else
                                        loNewActivity.RefundsNextStmt -= loTransaction.Amount
                                    End If

                                End If
                            Else
                                loNewActivity.RefundsNextStmt -= loTransaction.Amount
                            End If
                        Else
                            loNewActivity.RefundsNextStmt -= loTransaction.Amount
                        End If
                End Select
            Next
            Return loNewActivity
        End Get
    End Property

    ''' <summary>
    ''' As the default property, card(statementKey) returns that statement's transactions from a
    ''' fresh load of the file.
    ''' </summary>
    Default Public ReadOnly Property StatementActivity(ByVal StatementKey As String) As List(Of C_Credit_Cards_Transaction)
        Get
            Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
            Return loTransactions.StatementItems(StatementKey)
        End Get
    End Property

    ''' <summary>
    ''' Loads the transactions file on every call to look up a single item.
    ''' </summary>
    Public ReadOnly Property TransactionItem(ByVal Transactionkey As String) As C_Credit_Cards_Transaction
        Get
            Dim loTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(TransactionsPath)
            Return loTransactions.ItemByKey(Transactionkey)
        End Get
    End Property

    Public Property Amortized() As Boolean
        Set(ByVal Value As Boolean)
            mbAmortized = Value
        End Set
        Get
            Return mbAmortized
        End Get
    End Property

    Public ReadOnly Property CardCount() As Integer
        Get
            Return moCards.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when no card has the key, as List.FindIndex does.
    ''' </summary>
    Public ReadOnly Property CardIndexOf(ByVal Key As String) As Integer
        Get
            Return moCards.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' Setting re-sorts the list, so the value may end up at another index; a bad index is
    ''' swallowed on set and gives Nothing on get.
    ''' </summary>
    Public Property CardItem(ByVal Index As Integer) As C_Credit_Cards_Card
        Set(ByVal Value As C_Credit_Cards_Card)
            Try
                moCards(Index) = Value
                SortCards()
            Catch loEx As Exception

            End Try
        End Set
        Get
            Try
                Return moCards(Index)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' List.Find gives Nothing when no card matches the key.
    ''' </summary>
    Public ReadOnly Property CardItemByKey(ByVal Key As String) As C_Credit_Cards_Card
        Get
            Try
                Return moCards.Find(Function(x) x.Key = Key)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the same list object as Cards, but XmlIgnore makes the cards serialize only once,
    ''' under Cards.
    ''' </summary>
    <Xml.Serialization.XmlIgnore>
    Public ReadOnly Property CardItems() As List(Of C_Credit_Cards_Card)
        Get
            Return moCards
        End Get
    End Property

    ''' <summary>
    ''' This is the serialized form; assigning a list replaces the held list without sorting it.
    ''' </summary>
    Public Property Cards() As List(Of C_Credit_Cards_Card)
        Set(ByVal Value As List(Of C_Credit_Cards_Card))
            moCards = Value
        End Set
        Get
            Return moCards
        End Get
    End Property

    Public Property Address() As String
        Set(ByVal Value As String)
            mtAddress = Value
        End Set
        Get
            Return mtAddress
        End Get
    End Property

    Public Property CardName() As String
        Set(ByVal Value As String)
            mtCardName = Value
        End Set
        Get
            Return mtCardName
        End Get
    End Property

    Public Property CompanyName() As String
        Set(ByVal Value As String)
            mtCompanyName = Value
        End Set
        Get
            Return mtCompanyName
        End Get
    End Property

    Public Property DisputeAddress() As String
        Set(ByVal Value As String)
            mtDisputeAddress = Value
        End Set
        Get
            Return mtDisputeAddress
        End Get
    End Property

    Public Property Email() As String
        Set(ByVal Value As String)
            mtEmail = Value
        End Set
        Get
            Return mtEmail
        End Get
    End Property

    Public Property EmergencyContact() As String
        Set(ByVal Value As String)
            mtEmergencyContact = Value
        End Set
        Get
            Return mtEmergencyContact
        End Get
    End Property

    ''' <summary>
    ''' True when the key is present at least once.
    ''' </summary>
    Public ReadOnly Property HolidayAssigned(ByVal HolidayKey As String) As Boolean
        Get
            Return moHolidays.Contains(HolidayKey)
        End Get
    End Property

    ''' <summary>
    ''' The short element name is part of the saved XML, so renaming it would make existing files
    ''' load without this value.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="Hos")>
    Public Property Holidays() As List(Of String)
        Set(ByVal Value As List(Of String))
            moHolidays = Value
        End Set
        Get
            Return moHolidays
        End Get
    End Property

    ''' <summary>
    ''' The element name is fixed for the same reason as Hos on Holidays.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="HwPd")>
    Public Property HowIsPaid() As M_Enums.HowPaid
        Set(ByVal Value As M_Enums.HowPaid)
            meHowPaid = Value
        End Set
        Get
            Return meHowPaid
        End Get
    End Property

    ''' <summary>
    ''' Returns the enum's underlying integer value.
    ''' </summary>
    Public ReadOnly Property HowPaidIndex() As Integer
        Get
            Return CInt(meHowPaid)
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when the payment is not in the list.
    ''' </summary>
    Public ReadOnly Property IndexOfUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment) As Integer
        Get
            Return moPayments.IndexOf(UnscheduledPayment)
        End Get
    End Property

    ''' <summary>
    ''' Reads Length directly, so LinkLedgerKey must not be set to Nothing.
    ''' </summary>
    Public ReadOnly Property IsLinkedToALedger() As Boolean
        Get
            Return mtLinkLedgerKey.Length > 0
        End Get
    End Property

    Public Property Key() As String
        Set(ByVal Value As String)
            mtKey = Value
        End Set
        Get
            Return mtKey
        End Get
    End Property

    ''' <summary>
    ''' Loads the ledgers file on every read and looks up the ledger whose parent key is this
    ''' account's Key.
    ''' </summary>
    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
            Return loLedgers.ItemByParentKey(Key).CurrentBalance
        End Get
    End Property

    Public Property LinkLedgerKey() As String
        Set(ByVal Value As String)
            mtLinkLedgerKey = Value
        End Set
        Get
            Return mtLinkLedgerKey
        End Get
    End Property

    Public Property LinkLedgerType() As M_Enums.LedgerType
        Set(ByVal Value As M_Enums.LedgerType)
            moLinkLedgerType = Value
        End Set
        Get
            Return moLinkLedgerType
        End Get
    End Property

    Public Property ListOrder() As Integer
        Set(ByVal Value As Integer)
            miListOrder = Value
        End Set
        Get
            Return miListOrder
        End Get
    End Property

    Public Property LogonID() As String
        Set(ByVal Value As String)
            mtLogonID = Value
        End Set
        Get
            Return mtLogonID
        End Get
    End Property

    Public Property NewCard() As Boolean
        Set(ByVal Value As Boolean)
            mbNewCard = Value
        End Set
        Get
            Return mbNewCard
        End Get
    End Property

    Public Property Notes() As String
        Set(ByVal Value As String)
            mtNotes = Value
        End Set
        Get
            Return mtNotes
        End Get
    End Property

    ''' <summary>
    ''' The element name is fixed for the same reason as Hos on Holidays.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="OnWknd")>
    Public Property OnWeekend() As M_Enums.OnWeekendAction
        Set(ByVal Value As M_Enums.OnWeekendAction)
            meOnWeekend = Value
        End Set
        Get
            Return meOnWeekend
        End Get
    End Property

    Public ReadOnly Property OnWeekendIndex() As Integer
        Get
            Return CInt(meOnWeekend)
        End Get
    End Property

    Public Property Password() As String
        Set(ByVal Value As String)
            mtPassword = Value
        End Set
        Get
            Return mtPassword
        End Get
    End Property

    Public Property PaymentLeadTime() As Decimal
        Set(ByVal Value As Decimal)
            mcPaymentLeadTime = Value
        End Set
        Get
            Return mcPaymentLeadTime
        End Get
    End Property

    Public Property PaymentDueDay() As Integer
        'This is the number of days in the next month after the closing date in which the payment is due.
        Set(ByVal Value As Integer)
            miPaymentDueDay = Value
        End Set
        Get
            Return miPaymentDueDay
        End Get
    End Property

    Public ReadOnly Property PaymentCount() As Integer
        Get
            Return moPayments.Count
        End Get
    End Property

    ''' <summary>
    ''' Setting re-sorts by due date, so the value may move to another index; a bad index is
    ''' swallowed on set and gives Nothing on get.
    ''' </summary>
    Public Property PaymentItem(ByVal Index As Integer) As C_Unscheduled_Payment
        Set(ByVal Value As C_Unscheduled_Payment)
            Try
                moPayments(Index) = Value
                SortPayments()
            Catch loEx As Exception

            End Try
        End Set
        Get
            Try
                Return moPayments(Index)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the same list object as Payments, kept out of XML so payments serialize once.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property PaymentItems() As List(Of C_Unscheduled_Payment)
        Get
            Return moPayments
        End Get
    End Property

    ''' <summary>
    ''' Sums the payments that are paid and whose due sort string is on or after the closing date's.
    ''' For example, paid payments of 40 and 60 due after the closing give 100, an unpaid one is
    ''' skipped, and no matches give 0.
    ''' </summary>
    Public ReadOnly Property PaymentsMade(ByVal StatementClosingDate As Date) As Decimal
        Get
            Dim lcPayments As Decimal = 0.0@
            Dim loDM As New C_DateMethods
            Dim ltClosingDateSortDate As String = loDM.ConvertToSortDate(StatementClosingDate)
            loDM = Nothing
            Dim loStmtPayments As New List(Of C_Unscheduled_Payment)
            loStmtPayments = moPayments.FindAll(Function(x) x.DueDateSortString >= ltClosingDateSortDate)
            loStmtPayments = loStmtPayments.FindAll(Function(x) x.HasDatePaid = True)
            For Each Payment In loStmtPayments
                lcPayments += Payment.Amount
            Next
            Return lcPayments
        End Get
    End Property

    ''' <summary>
    ''' This is the serialized form; assigning replaces the list without sorting it.
    ''' </summary>
    Public Property Payments() As List(Of C_Unscheduled_Payment)
        Set(ByVal Value As List(Of C_Unscheduled_Payment))
            moPayments = Value
        End Set
        Get
            Return moPayments
        End Get
    End Property

    Public ReadOnly Property PaymentsAfterDate(ByVal AfterDate As Date) As List(Of C_Unscheduled_Payment)
        Get
            ' This grabs all of the payments from the sorted payments list that fall on or after the AfterDate.
            Dim loDM As New C_DateMethods
            Dim ltDate As String = loDM.ConvertToSortDate(AfterDate)
            Return moPayments.FindAll(Function(x) x.DueDateSortString >= ltDate)
        End Get
    End Property

    ''' <summary>
    ''' Sums only unpaid payments, giving 0 when there are none.
    ''' </summary>
    Public ReadOnly Property ScheduledPaymentsAmount() As Decimal
        Get
            Dim loPayments As List(Of C_Unscheduled_Payment) = moPayments.FindAll(Function(x) x.HasDatePaid = False)
            Dim lcPayments As Decimal = 0.0@
            For Each Payment In loPayments
                lcPayments += Payment.Amount
            Next
            Return lcPayments
        End Get
    End Property

    Public Property PostsRefundsAsPayments() As Boolean
        Set(ByVal Value As Boolean)
            mbPostsRefundsAsPayments = Value
        End Set
        Get
            Return mbPostsRefundsAsPayments
        End Get
    End Property

    ''' <summary>
    ''' Chooses the user message from PostsRefundsAsPayments.
    ''' </summary>
    Public ReadOnly Property RefundMsg() As String
        Get
            Const Checked As Boolean = True
            If PostsRefundsAsPayments = Checked Then
                Return "Refunds can be posted as payments - add them separately"
            Else
                Return "Refunds are always handled as new transactions"
            End If
        End Get
    End Property

    Public Property ShowWhenNoPaymentsScheduled() As Boolean
        Set(ByVal Value As Boolean)
            mbShowWhenNoPaymentsScheduled = Value
        End Set
        Get
            Return mbShowWhenNoPaymentsScheduled
        End Get
    End Property

    Public Property StatementClosingDay() As Integer
        'This does not need to be the last day that is included in the statement.
        'It can be up to a few days earlier, which can provide a cushion of time
        'in which to be making payments.
        'If there is a payment lead time, then this provides an additional cushion
        'of convenience before the actual due date that can be handled in this cushion.

        Set(ByVal Value As Integer)
            miStatementClosingDay = Value
        End Set
        Get
            Return miStatementClosingDay
        End Get
    End Property

    Public ReadOnly Property StatementCount() As Integer
        Get
            Return moStatements.Count
        End Get
    End Property

    ''' <summary>
    ''' LastStatement, the balance and date projections and NewActivityAmount check this first.
    ''' </summary>
    Public ReadOnly Property HasStatement() As Boolean
        Get
            Return moStatements.Count > 0
        End Get
    End Property

    Public ReadOnly Property StatementIndexOf(ByVal Key As String) As Integer
        Get
            Return moStatements.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' Setting re-sorts by closing date, so LastStatement stays current; a bad index is swallowed
    ''' on set and gives Nothing on get.
    ''' </summary>
    Public Property StatementItem(ByVal Index As Integer) As C_Credit_Cards_Statement
        Set(ByVal Value As C_Credit_Cards_Statement)
            Try
                moStatements(Index) = Value
                SortStatements()
            Catch loEx As Exception

            End Try
        End Set
        Get
            Try
                Return moStatements(Index)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property StatementItemByKey(ByVal Key As String) As C_Credit_Cards_Statement
        Get
            Try
                Return moStatements.Find(Function(x) x.Key = Key)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    <Xml.Serialization.XmlIgnore>
    Public ReadOnly Property StatementItems() As List(Of C_Credit_Cards_Statement)
        Get
            Return moStatements
        End Get
    End Property

    ''' <summary>
    ''' Relies on closing-date order, which AddStatement and StatementItem keep but the Statements
    ''' setter does not enforce; an empty list gives index -1, which raises and returns Nothing.
    ''' </summary>
    Public ReadOnly Property LastStatement() As C_Credit_Cards_Statement
        Get
            Try
                Return moStatements(moStatements.Count - 1)
            Catch loEx As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' This is the serialized form; assigning replaces the list without sorting it.
    ''' </summary>
    Public Property Statements() As List(Of C_Credit_Cards_Statement)
        Set(ByVal Value As List(Of C_Credit_Cards_Statement))
            moStatements = Value
        End Set
        Get
            Return moStatements
        End Get
    End Property

    ''' <summary>
    ''' Returns the statements whose closing sort string is strictly earlier than the threshold's,
    ''' so a statement closing on ThresholdDate is excluded.
    ''' </summary>
    Public ReadOnly Property StatementsBeforeDate(ByVal ThresholdDate As Date) As List(Of C_Credit_Cards_Statement)
        Get
            Dim loDateMethods As New C_DateMethods
            Dim ltDate As String = loDateMethods.ConvertToSortDate(ThresholdDate)
            loDateMethods = Nothing
            Dim loList As New List(Of C_Credit_Cards_Statement)
            Return moStatements.FindAll(Function(x) x.ClosingDateSortDate < ltDate)
        End Get
    End Property

    Public Property Telephone() As String
        Set(ByVal Value As String)
            mtTelephone = Value
        End Set
        Get
            Return mtTelephone
        End Get
    End Property

    Public Property CategoryColumn() As Decimal
        Set(ByVal Value As Decimal)
            miCategoryColumn = Value
        End Set
        Get
            Return miCategoryColumn
        End Get
    End Property

    Public Property CheckNumberColumn() As Decimal
        Set(ByVal Value As Decimal)
            miCheckNumberColumn = Value
        End Set
        Get
            Return miCheckNumberColumn
        End Get
    End Property

    Public Property CreditColumn() As Decimal
        Set(ByVal Value As Decimal)
            miCreditColumn = Value
        End Set
        Get
            Return miCreditColumn
        End Get
    End Property

    Public Property DateColumn() As Decimal
        Set(ByVal Value As Decimal)
            miDateColumn = Value
        End Set
        Get
            Return miDateColumn
        End Get
    End Property

    Public Property DebitColumn() As Decimal
        Set(ByVal Value As Decimal)
            miDebitColumn = Value
        End Set
        Get
            Return miDebitColumn
        End Get
    End Property

    Public Property DescriptionColumn() As Decimal
        Set(ByVal Value As Decimal)
            miDescriptionColumn = Value
        End Set
        Get
            Return miDescriptionColumn
        End Get
    End Property

    Public Property FirstRowOfData() As Decimal
        Set(ByVal Value As Decimal)
            miFirstRowOfData = Value
        End Set
        Get
            Return miFirstRowOfData
        End Get
    End Property

    Public Property HasMap() As Boolean
        Set(ByVal Value As Boolean)
            mbHasMap = Value
        End Set
        Get
            Return mbHasMap
        End Get
    End Property

    Public Property StatusColumn() As Decimal
        Set(ByVal Value As Decimal)
            miStatusColumn = Value
        End Set
        Get
            Return miStatusColumn
        End Get
    End Property

    ''' <summary>
    ''' Public read access to the private path builder, so callers use the same file as the
    ''' transaction members.
    ''' </summary>
    Public ReadOnly Property TransactionsFilePath() As String
        Get
            Return TransactionsPath()
        End Get
    End Property

    Public Property URL() As String
        Set(ByVal Value As String)
            mtURL = Value
        End Set
        Get
            Return mtURL
        End Get
    End Property

    ''' <summary>
    ''' Orders by AccountNumber, and by NameOnCard only when the account numbers compare equal,
    ''' using their CompareTo.
    ''' </summary>
    Private Function CardsComparer(ByVal x As C_Credit_Cards_Card, ByVal y As C_Credit_Cards_Card) As Integer

        Dim liReturn As Integer = x.AccountNumber.CompareTo(y.AccountNumber)

        If liReturn = 0 Then
            liReturn = x.NameOnCard.CompareTo(y.NameOnCard)
        End If

        Return liReturn
    End Function

    Private Sub SortCards()
        moCards.Sort(AddressOf CardsComparer)
    End Sub

    ''' <summary>
    ''' List.Sort is not stable, so payments with equal due dates may end up in any order after a
    ''' sort.
    ''' </summary>
    Private Sub SortPayments()
        moPayments.Sort(Function(x, y) x.DueDateSortString.CompareTo(y.DueDateSortString))
    End Sub

    ''' <summary>
    ''' Statements with equal closing sort strings may swap places, because List.Sort is not stable.
    ''' </summary>
    Private Sub SortStatements()
        moStatements.Sort(Function(x, y) x.ClosingDateSortDate.CompareTo(y.ClosingDateSortDate))
    End Sub

    ''' <summary>
    ''' Builds the file name from a fixed prefix, the spaced form of the
    ''' LedgerType.CreditCardActivity name, and Key. The data folder is joined by plain
    ''' concatenation, so it must already end with a path separator.
    ''' </summary>
    Private Function TransactionsPath() As String
        Dim loStrings As C_StringMethods = New C_StringMethods

        Dim ltFileName As String = "IncComp_" +
            loStrings.InsertSpacesInEnumName(M_Enums.LedgerType.CreditCardActivity.ToString,
            True, True) + "_" + Key + ".xml"
        Return M_Members.gtApp_Data_Folder + ltFileName
    End Function

#End Region

End Class
