' C_Bill holds one bill's settings, schedule and payments, and is written to and read from XML
' through XmlSerializer, using the short element names given on its properties. The XmlInclude
' attributes let the serializer handle the pattern classes, which are stored in an untyped
' ArrayList and exposed through the Object-typed Pattern property. Dates are kept as sort strings
' and compared as strings. Amount changes are re-sorted by start date, and unscheduled payments by
' due date, whenever they are added through the Add methods. Ledger data is never cached: each
' ledger call builds a new C_Ledgers from gtApp_Ledgers_Path.
Imports System.Xml
Imports System.Xml.Serialization

<Serializable()>
<XmlInclude(GetType(C_DailyPattern))>
<XmlInclude(GetType(C_WeeklyPattern))>
<XmlInclude(GetType(C_MonthlyPattern))>
<XmlInclude(GetType(C_YearlyPattern))>
<XmlInclude(GetType(C_BlankPattern))>
Public Class C_Bill
#Region "Local Class Data"
	Dim mbActive As Boolean = True
	Dim mbHasPatternPayments As Boolean = False
	Dim mbShowWhenNoPaymentsScheduled As Boolean = False
	Dim mcBeginningBalance As Decimal = 0.0
	''' <summary>
	''' Twelve entries, indexes 0 to 11. The constructor sets every entry to -1.
	''' </summary>
	Dim mcMonthlyPatternPayments(11) As Decimal
	Dim mcNormalAmount As Decimal = 0.0
	Dim mcPaymentLeadTime As Decimal = 0.0
	Dim meHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
	Dim meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
	Dim mePatternType As M_Enums.PatternType = M_Enums.PatternType.None
	Dim mePaymentStyle As M_Enums.BillPaymentStyle = M_Enums.BillPaymentStyle.SameAmount
	Dim miListOrder As Integer = 0
	Dim moAmountChanges As New List(Of C_Amount_Change)
	Dim moHolidays As New List(Of String)
	Dim moLifeSpan As New C_Lifespan()
	Dim moLinkLedgerType As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
	''' <summary>
	''' Holds the bill's pattern object. The typed pattern setters keep it to a single entry.
	''' </summary>
	Dim moPattern As New ArrayList
	Dim moUnscheduledPayments As New List(Of C_Unscheduled_Payment)
	Dim mtAccountNumber As String = String.Empty
	Dim mtAddress As String = String.Empty
	''' <summary>
	''' Holds a sort-date string. An empty string means no beginning balance date has been set.
	''' </summary>
	Dim mtBeginningBalanceDate As String = String.Empty
	Dim mtContact As String = String.Empty
	Dim mtCreditCardKey As String = String.Empty
	Dim mtEmail As String = String.Empty
	''' <summary>
	''' Set from a new C_Key in the constructor. Deserialization replaces it through the Key setter.
	''' </summary>
	Dim mtKey As String = String.Empty
	Dim mtLinkLedgerKey As String = String.Empty
	Dim mtLogonID As String = String.Empty
	Dim mtName As String = String.Empty
	Dim mtNotes As String = String.Empty
	Dim mtPassword As String = String.Empty
	Dim mtOutgoCategoryKey As String = String.Empty
	Dim mtTelephone As String = String.Empty
	Dim mtURL As String = String.Empty
#End Region

#Region "Constructors"

	''' <summary>
	''' Every new bill gets its own key and starts with all twelve monthly pattern payments at -1.
	''' </summary>
	Sub New()
		Dim ltKey As New C_Key

		mtKey = ltKey.Key
		For liInx As Integer = 0 To mcMonthlyPatternPayments.Length - 1
			mcMonthlyPatternPayments(liInx) = -1
		Next
	End Sub
#End Region

#Region "Managing Amount Changes"

	''' <summary>
	''' This overload sorts after every add, so the list stays in start-date order.
	''' </summary>
	Public Sub AddAmountChange(AmountChange As C_Amount_Change)
		moAmountChanges.Add(AmountChange)
		SortAmountChanges()
	End Sub

	''' <summary>
	''' Converts a spending-money change into an amount change whose lifespan has no end date and
	''' starts on the change's StartDate. With DoSort False, the list keeps insertion order until a
	''' later sorting call, such as the other overload or the AmountChangeItem setter.
	''' </summary>
	Public Sub AddAmountChange(AmountChange As C_Spending_Moneys_Change, Optional DoSort As Boolean = False)
		Dim tnAmountChange As New C_Amount_Change

		tnAmountChange.Description = AmountChange.Description
		tnAmountChange.Key = AmountChange.Key
		tnAmountChange.Amount = AmountChange.NewAmount
		tnAmountChange.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, AmountChange.StartDate, 0, Date.MinValue)
		moAmountChanges.Add(tnAmountChange)
		If DoSort Then
			SortAmountChanges()
		End If
	End Sub

	''' <summary>
	''' An out-of-range index is swallowed and the list is left unchanged.
	''' </summary>
	Public Sub RemoveAtAmountChange(Index As Integer)
		Try
			moAmountChanges.RemoveAt(Index)
		Catch ex As Exception
		End Try
	End Sub
#End Region

#Region "Cloning Method"
	''' <summary>
	''' MemberwiseClone copies field references, so the copy shares its lists, pattern ArrayList and
	''' monthly payment array with the original. Only LifeSpan is given its own clone, so list edits
	''' made through the copy also show in the original.
	''' </summary>
	Public Function Clone() As C_Bill
		Dim toNew As C_Bill

		toNew = CType(Me.MemberwiseClone, C_Bill)
		toNew.LifeSpan = Me.LifeSpan.Clone

		Return toNew
	End Function
#End Region

#Region "Pick List Method"
	''' <summary>
	''' Inactive bills get " (Not included)" appended, so pick lists can show their status.
	''' </summary>
	Public Function GetNameWithStatus() As String
		Dim tsName As String = mtName

		If Not Active Then
			tsName += " (Not included)"
		End If

		Return tsName
	End Function
#End Region

#Region "Managing Holidays"
	''' <summary>
	''' No duplicate check is made here. RemoveHoliday removes all copies of a key.
	''' </summary>
	Public Sub AddHoliday(HolidayKey As String)
		moHolidays.Add(HolidayKey)
	End Sub

	Public Sub RemoveAllHolidays()
		moHolidays.Clear()
	End Sub

	''' <summary>
	''' Loops because List.Remove drops only the first match. For example, a key added twice needs
	''' two passes.
	''' </summary>
	Public Sub RemoveHoliday(HolidayKey As String)
		Try
			Do While moHolidays.Contains(HolidayKey)
				moHolidays.Remove(HolidayKey)
			Loop

		Catch ex As Exception

		End Try
	End Sub
#End Region

#Region "Remove ledger"
	Public Sub RemoveLedger()
		' ItemByParentKey finds the ledger by this bill's Key, not by LinkLedgerKey.
		Dim ltLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
		Dim ltLedger As C_Ledger

		' The ledger's parent is this bill. Its entries are removed before the ledger itself, and
		' the collection is saved last.
		ltLedger = ltLedgers.ItemByParentKey(Key)
		ltLedger.RemoveLedgerEntries()
		ltLedgers.Remove(ltLedger)
		ltLedgers.Save()
	End Sub
#End Region

#Region "Managing Unscheduled Payments"
	Public Sub AddUnscheduledPayment(UnscheduledPayment As C_Unscheduled_Payment)
		moUnscheduledPayments.Add(UnscheduledPayment)
		SortUnscheduledPayments()
	End Sub

	''' <summary>
	''' Removes payments whose due sort string is before the threshold, so a payment due on the
	''' threshold date itself is kept. With PaidOnly True, only payments that have a paid date are
	''' removed. Count returns how many payments were removed.
	''' </summary>
	Public Sub RemoveBeforeDateUnscheduledPayments(ThresholdDate As Date, ByRef Count As Integer, Optional PaidOnly As Boolean = False)
		Dim tlFoundPayments As New List(Of Integer)
		Dim tbWithPaidOnly As Boolean = True
		Dim tlstrThresholdDate As String = M_Members.goDateMethods.ConvertToSortDate(ThresholdDate)

		Count = 0
		For Each toPayment As C_Unscheduled_Payment In moUnscheduledPayments
			If toPayment.DueDateSortString < tlstrThresholdDate Then
				Select Case PaidOnly
					' tbWithPaidOnly is always True, so this case runs exactly when PaidOnly is
					' True.
					Case tbWithPaidOnly
						If toPayment.HasDatePaid Then
							tlFoundPayments.Add(moUnscheduledPayments.IndexOf(toPayment))
						End If
					Case Else
						tlFoundPayments.Add(moUnscheduledPayments.IndexOf(toPayment))
				End Select
				Count = tlFoundPayments.Count
			End If
		Next

		' Removes from the highest index down, so earlier removals don't shift indexes still to be
		' removed. For example, found indexes 0, 1 and 3 are removed in the order 3, 1, 0.
		For liInx As Integer = tlFoundPayments.Count - 1 To 0 Step -1
			moUnscheduledPayments.RemoveAt(tlFoundPayments(liInx))
		Next
	End Sub

	Public Sub RemoveAtUnscheduledPayment(Index As Integer)
		Try
			moUnscheduledPayments.RemoveAt(Index)
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Returns only unpaid payments whose due date falls in the range. Both bounds are inclusive
	''' and are compared as sort strings. Each result's Key is the payment's index in this bill's
	''' list, written as a string, so callers can map it back through UnscheduledPayment(Index).
	''' </summary>
	Public Function UnscheduledPaymentsInDateRange(StartDate As C_Date, EndDate As C_Date) As C_Projection_Payments
		Dim toNew As New C_Projection_Payments
		Dim toNewPayment As New C_Projection_Payment

		For Each toPayment As C_Unscheduled_Payment In moUnscheduledPayments
			If Not toPayment.HasDatePaid Then
				If toPayment.DueDateSortString >= StartDate.SortDateString AndAlso toPayment.DueDateSortString <= EndDate.SortDateString Then
					' A fresh instance is needed for each match. Reusing one object would add the
					' same reference several times.
					toNewPayment = New C_Projection_Payment
					toNewPayment.Description = toPayment.Description
					toNewPayment.PaymentDate = toPayment.DueDate
					toNewPayment.PaymentAmount = toPayment.Amount
					toNewPayment.Key = CStr(moUnscheduledPayments.IndexOf(toPayment))
					toNew.Add(toNewPayment)
				End If
			End If
		Next
		Return toNew
	End Function
#End Region

#Region "Properties"
	Public Property AccountNumber As String
		Get
			Return mtAccountNumber
		End Get
		Set
			mtAccountNumber = Value
		End Set
	End Property

	Public Property Active As Boolean
		Get
			Return mbActive
		End Get
		Set
			mbActive = Value
		End Set
	End Property

	Public Property Address As String
		Get
			Return mtAddress
		End Get
		Set
			mtAddress = Value
		End Set
	End Property

	Public ReadOnly Property AmountChangeCount As Integer
		Get
			Return moAmountChanges.Count
		End Get
	End Property

	''' <summary>
	''' Default property, so bill(someDate) asks whether any amount change already starts on that
	''' date. The date is converted to a sort string and matched exactly against each start date.
	''' </summary>
	Default Public ReadOnly Property AmountChangeDateInUse(NewDate As Date) As Boolean
		Get
			Dim tsSortDate As String = M_Members.goDateMethods.ConvertToSortDate(NewDate)

			For Each toAmountChange As C_Amount_Change In moAmountChanges
				If toAmountChange.LifeSpan.StartDateSortString = tsSortDate Then
					Return True
				End If
			Next

			Return False
		End Get
	End Property

	''' <summary>
	''' FindIndex returns -1 when no amount change has the key.
	''' </summary>
	Public ReadOnly Property AmountChangeIndexOf(Key As String) As Integer
		Get
			Return moAmountChanges.FindIndex(Function(x) x.Key = Key)
		End Get
	End Property

	''' <summary>
	''' Reading an out-of-range index returns Nothing. The setter re-sorts after replacing, so the
	''' new item may end up at a different index. Setter errors are swallowed.
	''' </summary>
	Public Property AmountChangeItem(Index As Integer) As C_Amount_Change
		Get
			Try
				Return moAmountChanges(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set
			Try
				moAmountChanges(Index) = Value
				Me.SortAmountChanges()
			Catch ex As Exception
			End Try
		End Set
	End Property

	''' <summary>
	''' PaymentDate must already be a sort-date string. The first amount change starting on that
	''' date is returned, or Nothing if none does.
	''' </summary>
	Public ReadOnly Property AmountChangeItemByDate(PaymentDate As String) As C_Amount_Change
		Get
			Dim tiFoundIndexOf As Integer = -1

			For Each toAmountChange As C_Amount_Change In moAmountChanges
				If toAmountChange.LifeSpan.StartDateSortString = PaymentDate Then
					tiFoundIndexOf = moAmountChanges.IndexOf(toAmountChange)
					Exit For
				End If
			Next

			If tiFoundIndexOf > -1 Then
				Return moAmountChanges(tiFoundIndexOf)
			End If

			Return Nothing
		End Get
	End Property

	Public ReadOnly Property AmountChangeItemByKey(Key As String) As C_Amount_Change
		Get
			Try
				Return moAmountChanges.Find(Function(x) x.Key = Key)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property

	''' <summary>
	''' Returns the same list as AmountChanges. It is excluded from XML so the amount changes are
	''' written only once.
	''' </summary>
	<XmlIgnore()>
	Public ReadOnly Property AmountChangeItems As List(Of C_Amount_Change)
		Get
			Return moAmountChanges
		End Get
	End Property

	''' <summary>
	''' Assigning a list here, as deserialization does, replaces it without sorting.
	''' </summary>
	<XmlElement(ElementName:="AmtChg")>
	Public Property AmountChanges As List(Of C_Amount_Change)
		Get
			Return moAmountChanges
		End Get
		Set
			moAmountChanges = Value
		End Set
	End Property

	<XmlElement(ElementName:="OrigBal")>
	Public Property BeginningBalance As Decimal
		Get
			Return mcBeginningBalance
		End Get
		Set
			mcBeginningBalance = Value
		End Set
	End Property

	''' <summary>
	''' Excluded from XML, because the value is serialized as the string in
	''' BeginningBalanceSortDate. The getter returns Date.MinValue when no date is stored. The
	''' setter first clears the stored date, so assigning Nothing (MinValue) leaves no date.
	''' </summary>
	<XmlIgnore()>
	Public Property BeginningBalanceDate As Date
		Get
			If mtBeginningBalanceDate.Length > 0 Then
				Return M_Members.goDateMethods.BuildDate(mtBeginningBalanceDate)
			Else
				Return Nothing
			End If
		End Get
		Set
			mtBeginningBalanceDate = String.Empty
			If Value <> Nothing Then
				If IsDate(Value) Then
					mtBeginningBalanceDate = M_Members.goDateMethods.ConvertToSortDate(Value)
				End If
			End If
		End Set
	End Property

	<XmlElement(ElementName:="OrigBalDt")>
	Public Property BeginningBalanceSortDate As String
		Get
			Return mtBeginningBalanceDate
		End Get
		Set
			mtBeginningBalanceDate = Value
		End Set
	End Property

	Public Property Contact As String
		Get
			Return mtContact
		End Get
		Set
			mtContact = Value
		End Set
	End Property

	Public Property CreditCardKey As String
		Get
			Return mtCreditCardKey
		End Get
		Set
			mtCreditCardKey = Value
		End Set
	End Property
	''' <summary>
	''' The getter returns the pattern only when the pattern type is Daily and exactly one pattern
	''' is stored, otherwise Nothing. The setter replaces any existing pattern and sets the type.
	''' The other typed pattern properties work the same way.
	''' </summary>
	<XmlIgnore()>
	Public Property DailyPattern As C_DailyPattern
		Get
			If Me.TypeOfPattern = M_Enums.PatternType.Daily Then
				If Me.PatternCount = 1 Then
					Return CType(moPattern.Item(0), C_DailyPattern)
				End If
			End If
			Return Nothing
		End Get
		Set
			moPattern.Clear()
			moPattern.Add(Value)
			mePatternType = M_Enums.PatternType.Daily
		End Set
	End Property

	Public Property Email As String
		Get
			Return mtEmail
		End Get
		Set
			mtEmail = Value
		End Set
	End Property

	Public Property HasMonthlyPatternPayments As Boolean
		Get
			Return mbHasPatternPayments
		End Get
		Set
			mbHasPatternPayments = Value
		End Set
	End Property

	Public ReadOnly Property HolidayAssigned(HolidayKey As String) As Boolean
		Get
			Return moHolidays.Contains(HolidayKey)
		End Get
	End Property

	<XmlElement(ElementName:="Hos")>
	Public Property Holidays As List(Of String)
		Get
			Return moHolidays
		End Get
		Set
			moHolidays = Value
		End Set
	End Property

	<XmlElement(ElementName:="HwPd")>
	Public Property HowIsPaid As M_Enums.HowPaid
		Get
			Return meHowPaid
		End Get
		Set
			meHowPaid = Value
		End Set
	End Property

	''' <summary>
	''' Gives the HowPaid enum's underlying integer value.
	''' </summary>
	Public ReadOnly Property HowPaidIndex As Integer
		Get
			Return CInt(meHowPaid)
		End Get
	End Property

	Public ReadOnly Property IndexOfUnscheduledPayment(UnscheduledPayment As C_Unscheduled_Payment) As Integer
		Get
			Return moUnscheduledPayments.IndexOf(UnscheduledPayment)
		End Get
	End Property

	''' <summary>
	''' Depends only on whether LinkLedgerKey is non-empty; the ledger itself is not checked.
	''' </summary>
	Public ReadOnly Property IsLinkedToALedger As Boolean
		Get
			Return mtLinkLedgerKey.Length > 0
		End Get
	End Property


	Public Property Key As String
		Get
			Return mtKey
		End Get
		Set
			mtKey = Value
		End Set
	End Property

	''' <summary>
	''' Loads the ledger collection on every read and finds the ledger whose parent key is this
	''' bill's Key.
	''' </summary>
	Public ReadOnly Property LedgerBalance As Decimal
		Get
			Dim toLedger As C_Ledger

			toLedger = New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(Key)
			Return toLedger.CurrentBalance
		End Get
	End Property

	<XmlElement(ElementName:="LfSpn")>
	Public Property LifeSpan As C_Lifespan
		Get
			Return moLifeSpan
		End Get
		Set
			moLifeSpan = Value
		End Set
	End Property

	Public Property LinkLedgerKey As String
		Get
			Return mtLinkLedgerKey
		End Get
		Set
			mtLinkLedgerKey = Value
		End Set
	End Property

	Public Property LinkLedgerType As M_Enums.LedgerType
		Get
			Return moLinkLedgerType
		End Get
		Set
			moLinkLedgerType = Value
		End Set
	End Property

	<XmlElement(ElementName:="LstOrd")>
	Public Property ListOrder As Integer
		Get
			Return miListOrder
		End Get
		Set
			miListOrder = Value
		End Set
	End Property

	Public Property LogonID As String
		Get
			Return mtLogonID
		End Get
		Set
			mtLogonID = Value
		End Set
	End Property

	<XmlIgnore()>
	Public Property MonthlyPattern As C_MonthlyPattern
		Get
			If Me.TypeOfPattern = M_Enums.PatternType.Monthly Then
				If Me.PatternCount = 1 Then
					Return CType(moPattern.Item(0), C_MonthlyPattern)
				End If
			End If
			Return Nothing
		End Get
		Set
			moPattern.Clear()
			moPattern.Add(Value)
			mePatternType = M_Enums.PatternType.Monthly
		End Set
	End Property

	''' <summary>
	''' Hands out the array itself, so edits made by a caller change this bill directly.
	''' </summary>
	Public Property MonthlyPatternPayments As Decimal()
		Get
			Return mcMonthlyPatternPayments
		End Get
		Set
			mcMonthlyPatternPayments = Value
		End Set
	End Property

	Public Property Name As String
		Get
			Return mtName
		End Get
		Set
			mtName = Value
		End Set
	End Property

	<XmlElement(ElementName:="NormAmt")>
	Public Property NormalAmount As Decimal
		Get
			Return mcNormalAmount
		End Get
		Set
			mcNormalAmount = Value
		End Set
	End Property

	Public Property Notes As String
		Get
			Return mtNotes
		End Get
		Set
			mtNotes = Value
		End Set
	End Property

	<XmlElement(ElementName:="OnWknd")>
	Public Property OnWeekend As M_Enums.OnWeekendAction
		Get
			Return meOnWeekend
		End Get
		Set
			meOnWeekend = Value
		End Set
	End Property

	<XmlElement(ElementName:="CatKey")>
	Public Property OutgoCategoryKey As String
		Get
			Return mtOutgoCategoryKey
		End Get
		Set
			mtOutgoCategoryKey = Value
		End Set
	End Property

	''' <summary>
	''' True whenever a credit card key is set.
	''' </summary>
	Public ReadOnly Property PaidByCreditCard As Boolean
		Get
			Return mtCreditCardKey.Length > 0
		End Get
	End Property

	Public Property Password As String
		Get
			Return mtPassword
		End Get
		Set
			mtPassword = Value
		End Set
	End Property

	''' <summary>
	''' The getter throws when no pattern is stored. The setter appends rather than replacing, and
	''' the typed getters return Nothing once more than one pattern is stored.
	''' </summary>
	Public Property Pattern As Object
		Get
			Return moPattern.Item(0)
		End Get
		Set
			moPattern.Add(Value)
		End Set
	End Property

	Public ReadOnly Property PatternCount As Integer
		Get
			Return moPattern.Count
		End Get
	End Property

	Public Property PaymentLeadTime As Decimal
		Get
			Return mcPaymentLeadTime
		End Get
		Set
			mcPaymentLeadTime = Value
		End Set
	End Property

	Public Property PaymentStyle As M_Enums.BillPaymentStyle
		Get
			Return mePaymentStyle
		End Get
		Set
			mePaymentStyle = Value
		End Set
	End Property

	Public Property ShowWhenNoPaymentsScheduled As Boolean
		Get
			Return mbShowWhenNoPaymentsScheduled
		End Get
		Set
			mbShowWhenNoPaymentsScheduled = Value
		End Set
	End Property

	Public Property Telephone As String
		Get
			Return mtTelephone
		End Get
		Set
			mtTelephone = Value
		End Set
	End Property

	<XmlElement(ElementName:="TOP")>
	Public Property TypeOfPattern As M_Enums.PatternType
		Get
			Return mePatternType
		End Get
		Set
			mePatternType = Value
		End Set
	End Property

	''' <summary>
	''' Unlike AmountChangeItem, an out-of-range index throws here. The setter doesn't re-sort by
	''' due date.
	''' </summary>
	Public Property UnscheduledPayment(Index As Integer) As C_Unscheduled_Payment
		Get
			Return moUnscheduledPayments.Item(Index)
		End Get
		Set
			moUnscheduledPayments.Item(Index) = Value
		End Set
	End Property

	''' <summary>
	''' Assigning a list here replaces it without sorting.
	''' </summary>
	<XmlElement(ElementName:="UnskedPmts")>
	Public Property UnscheduledPayments As List(Of C_Unscheduled_Payment)
		Get
			Return moUnscheduledPayments
		End Get
		Set
			moUnscheduledPayments = Value
		End Set
	End Property

	Public Property URL As String
		Get
			Return mtURL
		End Get
		Set
			mtURL = Value
		End Set
	End Property

	<XmlIgnore()>
	Public Property WeeklyPattern As C_WeeklyPattern
		Get
			If Me.TypeOfPattern = M_Enums.PatternType.Weekly Then
				If Me.PatternCount = 1 Then
					Return CType(moPattern.Item(0), C_WeeklyPattern)
				End If
			End If
			Return Nothing
		End Get
		Set
			moPattern.Clear()
			moPattern.Add(Value)
			mePatternType = M_Enums.PatternType.Weekly
		End Set
	End Property

	<XmlIgnore()>
	Public Property YearlyPattern As C_YearlyPattern
		Get
			If Me.TypeOfPattern = M_Enums.PatternType.Yearly Then
				If Me.PatternCount = 1 Then
					Return CType(moPattern.Item(0), C_YearlyPattern)
				End If
			End If
			Return Nothing
		End Get
		Set
			moPattern.Clear()
			moPattern.Add(Value)
			mePatternType = M_Enums.PatternType.Yearly
		End Set
	End Property

#End Region

#Region "Local Methods"
	''' <summary>
	''' Does nothing for fewer than two entries. Otherwise it builds parallel arrays of start sort
	''' dates and keys, passes them to C_String_Sort_ASC, then rebuilds the list by looking up each
	''' returned key in a copy of the old list.
	''' </summary>
	Private Sub SortAmountChanges()
		Dim tsSortDates() As String
		Dim tsKeys() As String
		Dim toLifespan As C_Lifespan
		Dim toArrays As C_Arrays
		Dim toNewAmountChanges As List(Of C_Amount_Change)

		If moAmountChanges.Count > 1 Then
			ReDim tsSortDates(-1)
			ReDim tsKeys(-1)
			toLifespan = New C_Lifespan
			toArrays = New C_Arrays
			For Each toAmChg As C_Amount_Change In moAmountChanges
				toLifespan = toAmChg.LifeSpan
				toArrays.AddStringToArray(tsSortDates, toLifespan.StartDateSortString)
				toArrays.AddStringToArray(tsKeys, toAmChg.Key)
			Next
			toLifespan = Nothing
			toArrays = Nothing
			With New C_String_Sort_ASC
				.Sort(tsSortDates, tsKeys, True)
			End With
			toNewAmountChanges = New List(Of C_Amount_Change)
			toNewAmountChanges.AddRange(moAmountChanges)
			moAmountChanges.Clear()
			For liInx As Integer = 0 To tsKeys.GetUpperBound(0)
				moAmountChanges.Add(toNewAmountChanges.Find(Function(x) x.Key = tsKeys(liInx)))
			Next
		End If
	End Sub

	''' <summary>
	''' Orders payments by their due-date sort strings. List.Sort does not keep the existing order
	''' of payments due on the same date.
	''' </summary>
	Private Sub SortUnscheduledPayments()
		moUnscheduledPayments.Sort(Function(x, y) x.DueDateSortString.CompareTo(y.DueDateSortString))
	End Sub
#End Region

End Class
