' Models one savings item that carries its own list of amount changes and its own list of
' unscheduled payments, and links to a ledger by its Key. Adding or replacing an amount change
' re-sorts that list by each change's lifespan start-date sort string. Adding an unscheduled
' payment re-sorts the payments by due-date sort string, and removals leave the order as it was.
' LedgerBalance and RemoveLedger reopen the ledger collection at gtApp_Ledgers_Path on each call
' and pick the ledger whose parent key equals this Key. Each list is exposed both for XML under a
' short element name and through indexed or ignored accessors that return the same list object.
Imports System.Xml.Serialization
Imports You_Need_A_Cash_Plan.M_Members
Imports You_Need_A_Cash_Plan.M_Enums

Public Class C_Saving

    ''' <summary>
    ''' XmlSerializer runs this on load too, and the stored key then overwrites the generated one
    ''' through the Key setter.
    ''' </summary>
    Sub New()
        Dim oItemKey As New C_Key
        mtKey = oItemKey.Key
    End Sub

    ''' <summary>
    ''' The new change is appended and then the whole list is re-sorted, so its index afterwards
    ''' should be found with AmountChangeIndexOf rather than assumed to be last.
    ''' </summary>
    Public Sub AddAmountChange(AmountChange As C_Amount_Change)
        moAmountChanges.Add(AmountChange)

        SortAmountChanges()
    End Sub

    Public Sub RemoveAllAmountChanges()
        moAmountChanges.Clear()
    End Sub

    ''' <summary>
    ''' An index outside the list throws inside the Try and is ignored, so nothing is removed and
    ''' the caller gets no signal.
    ''' </summary>
    Public Sub RemoveAtAmountChange(Index As Integer)

        Try
            moAmountChanges.RemoveAt(Index)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' For example, a saving named Car with Shown set to False returns "Car (Not included)", while
    ''' a shown saving returns its bare name.
    ''' </summary>
    Public Function GetNameWithStatus() As String
        Dim tReturnValue As String

        tReturnValue = mtName

        If mbShown = False Then
            tReturnValue += " (Not included)"
        End If

        Return tReturnValue
    End Function

    ''' <summary>
    ''' Entries are removed before the ledger itself, and then the ledger file is saved.
    ''' C_Savings.RemoveAt calls this before dropping the saving from its list.
    ''' </summary>
    Public Sub RemoveLedger()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger

        oLedger = oLedgers.ItemByParentKey(Key)
        oLedger.RemoveLedgerEntries()
        oLedgers.Remove(oLedger)
        oLedgers.Save()
    End Sub

    ''' <summary>
    ''' Re-sorting after every add keeps the payments in due-date order for
    ''' UnscheduledPaymentsAfterDate and the indexed accessors.
    ''' </summary>
    Public Sub AddUnscheduledPayment(UnscheduledPayment As C_Unscheduled_Payment)

        moUnscheduledPayments.Add(UnscheduledPayment)
        SortUnscheduledPayments()

    End Sub

    Public Sub RemoveAllUnscheduledPayments()
        moUnscheduledPayments.Clear()
    End Sub

    Public Sub RemoveAtUnscheduledPayment(Index As Integer)

        Try
            moUnscheduledPayments.RemoveAt(Index)

        Catch ex As Exception

        End Try

    End Sub

    Property Amount As Decimal
        Get
            Return mcAmount
        End Get
        Set(value As Decimal)
            mcAmount = value
        End Set
    End Property

    Public ReadOnly Property AmountChangeCount As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property

    ''' <summary>
    ''' Dates are compared through the sort string that C_DateMethods builds for NewDate, so a match
    ''' means the two strings are equal. The loop stops at the first amount change that starts on
    ''' that date.
    ''' </summary>
    ReadOnly Property AmountChangeDateInUse(NewDate As Date) As Boolean
        Get
            Dim tDateToCheck As String
            Dim bReturnVal As Boolean
            Dim oDateMethods As New C_DateMethods

            tDateToCheck = oDateMethods(NewDate)

            bReturnVal = False

            For Each AmountChange As C_Amount_Change In moAmountChanges
                If AmountChange.LifeSpan.StartDateSortString = tDateToCheck Then
                    bReturnVal = True
                    Exit For
                End If
            Next

            Return bReturnVal

        End Get
    End Property

    ''' <summary>
    ''' FindIndex returns -1 when no amount change has the key.
    ''' </summary>
    ReadOnly Property AmountChangeIndexOf(Key As String) As Integer
        Get
            Return moAmountChanges.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' The getter returns Nothing for an index out of range. The setter replaces the entry and
    ''' re-sorts, so the new value can end up at a different index. A bad index leaves the list
    ''' untouched.
    ''' </summary>
    Property AmountChangeItem(Index As Integer) As C_Amount_Change
        Get

            Try
                Return moAmountChanges.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get

        Set(Value As C_Amount_Change)

            Try
                moAmountChanges.Item(Index) = Value
                SortAmountChanges()

            Catch ex As Exception

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Find returns Nothing when no key matches, so the Catch rarely decides the result.
    ''' </summary>
    ReadOnly Property AmountChangeItemByKey(Key As String) As C_Amount_Change
        Get
            Dim oReturnVal As C_Amount_Change

            Try
                oReturnVal = moAmountChanges.Find(Function(x) x.Key = Key)

            Catch ex As Exception
                oReturnVal = Nothing
            End Try

            Return oReturnVal
        End Get

    End Property

    ''' <summary>
    ''' This is the same list object as AmountChanges; it is hidden from XML so the entries are
    ''' written only once.
    ''' </summary>
    <XmlIgnore>
    ReadOnly Property AmountChangeItems As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
    End Property

    ''' <summary>
    ''' XmlElement on a list writes each entry as its own AmtChg element with no wrapper. The setter
    ''' swaps in the list directly without sorting, so loaded data keeps the order it was saved in.
    ''' </summary>
    <XmlElement("AmtChg")>
    Public Property AmountChanges() As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal AmountChanges As List(Of C_Amount_Change))
            moAmountChanges = AmountChanges
        End Set
    End Property

    Property FundedOn As M_Enums.FundedOn
        Get
            Return meFundedOn
        End Get
        Set(value As M_Enums.FundedOn)
            meFundedOn = value
        End Set
    End Property

    Property IncomeKey As String
        Get
            Return mtIncomeKey
        End Get
        Set(value As String)
            mtIncomeKey = value
        End Set
    End Property

    ''' <summary>
    ''' IndexOf returns -1 when the given payment is not in the list.
    ''' </summary>
    Public ReadOnly Property IndexOfUnscheduledPayment(UnscheduledPayment As C_Unscheduled_Payment) As Integer
        Get
            Return moUnscheduledPayments.IndexOf(UnscheduledPayment)
        End Get
    End Property

    Public Property Key As String
        Get
            Return mtKey
        End Get
        Set(value As String)
            mtKey = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the ledger file from disk on every access and returns the current balance of the
    ''' ledger whose parent key is this saving's Key.
    ''' </summary>
    Public ReadOnly Property LedgerBalance As Decimal
        Get
            Dim oLedgers As C_Ledgers
            Dim oLedger As C_Ledger

            oLedgers = New C_Ledgers(gtApp_Ledgers_Path)
            oLedger = oLedgers.ItemByParentKey(Key)

            Return oLedger.CurrentBalance
        End Get
    End Property

    <XmlElement("LfSpn")>
    Public Property LifeSpan As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(value As C_Lifespan)
            moLifeSpan = value
        End Set
    End Property

    Property ListOrder As Integer
        Get
            Return miListOrder
        End Get
        Set(value As Integer)
            miListOrder = value
        End Set
    End Property

    Property Name As String
        Get
            Return mtName
        End Get
        Set(value As String)
            mtName = value
        End Set
    End Property

    Property SetAsideLimit As Decimal
        Get
            Return mcSetAsideLimit
        End Get
        Set(value As Decimal)
            mcSetAsideLimit = value
        End Set
    End Property

    Property Shown As Boolean
        Get
            Return mbShown
        End Get
        Set(value As Boolean)
            mbShown = value
        End Set
    End Property

    Property TypeOfSavings As M_Enums.SavingsType
        Get
            Return meTypeOfSavings
        End Get
        Set(value As M_Enums.SavingsType)
            meTypeOfSavings = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike AmountChangeItem there is no Try here, so a bad index throws to the caller. The
    ''' setter also does not re-sort.
    ''' </summary>
    Property UnscheduledPayment(Index As Integer) As C_Unscheduled_Payment
        Get
            Return moUnscheduledPayments.Item(Index)
        End Get

        Set(Value As C_Unscheduled_Payment)
            moUnscheduledPayments.Item(Index) = Value
        End Set
    End Property

    <XmlElement("UnskedPmts")>
    Public Property UnscheduledPayments() As List(Of C_Unscheduled_Payment)
        Get
            Return moUnscheduledPayments
        End Get
        Set(ByVal UnscheduledPayments As List(Of C_Unscheduled_Payment))
            moUnscheduledPayments = UnscheduledPayments
        End Set
    End Property

    ''' <summary>
    ''' The test is a string comparison with &gt;=, so a payment whose sort string equals that of
    ''' AfterDate is included. FindAll returns a new list that holds the same payment objects.
    ''' </summary>
    Public ReadOnly Property UnscheduledPaymentsAfterDate(AfterDate As Date) As List(Of C_Unscheduled_Payment)
        Get
            Dim tSearchDate As String
            Dim oDateMethods As New C_DateMethods

            tSearchDate = oDateMethods(AfterDate)
            Return (moUnscheduledPayments.FindAll(Function(x) x.DueDateSortString >= tSearchDate))
        End Get
    End Property

    ''' <summary>
    ''' Runs only with two or more entries. It builds parallel arrays of start-date sort strings and
    ''' keys, sorts both together with C_String_Sort_ASC, and then rebuilds the list in the sorted
    ''' key order.
    ''' </summary>
    Private Sub SortAmountChanges()

        If moAmountChanges.Count > 1 Then
            Dim tDates() As String = {}
            Dim tKeys() As String = {}
            Dim oLifespan As New C_Lifespan
            Dim oArrays As New C_Arrays
            Dim oSortedList As List(Of C_Amount_Change)

            For Each AmountChange As C_Amount_Change In moAmountChanges
                oLifespan = AmountChange.LifeSpan
                oArrays.AddStringToArray(tDates, oLifespan.StartDateSortString)
                oArrays.AddStringToArray(tKeys, AmountChange.Key)
            Next

            oLifespan = Nothing
            oArrays = Nothing

            Dim oSort As New C_String_Sort_ASC
            oSort.Sort(tDates, tKeys, True)

            oSortedList = New List(Of C_Amount_Change)
            ' A copy is taken before clearing so that each object can still be found by key while
            ' the list is refilled.
            oSortedList.AddRange(moAmountChanges)
            moAmountChanges.Clear()

            For Each tItem As String In tKeys
                ' Find returns the first entry with the key, so if two amount changes share a key,
                ' the first one is added twice.
                moAmountChanges.Add(oSortedList.Find(Function(x) x.Key = tItem))
            Next
        End If

    End Sub

    Private Sub SortUnscheduledPayments()

        ' List.Sort is not stable, so payments due on the same date may swap places on each add.
        moUnscheduledPayments.Sort(Function(x, y) x.DueDateSortString.CompareTo(y.DueDateSortString))

    End Sub

    ''' <summary>
    ''' A new saving starts shown, funded on First, of Fixed type, with empty lists and a default
    ''' lifespan.
    ''' </summary>
    Private mbShown As Boolean = True
    Private mcAmount As Decimal = 0
    Private mcSetAsideLimit As Decimal = 0
    Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
    Private meTypeOfSavings As M_Enums.SavingsType = M_Enums.SavingsType.Fixed
    Private moUnscheduledPayments As New List(Of C_Unscheduled_Payment)
    Private miListOrder As Integer = 0
    Private moAmountChanges As New List(Of C_Amount_Change)
    Private moLifeSpan As New C_Lifespan
    Private mtIncomeKey As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty
End Class
