' Holds one income source: its key, name, amounts, lifespan, recurrence pattern, holiday key
' lists, dated amount changes and one-off unpredictable incomes, and is saved and loaded with
' XmlSerializer using short element names. Amount changes are kept in order of lifespan start date
' and unpredictable incomes in order of due date; each add or indexed set re-sorts, so an index
' read earlier may point at a different item afterwards. Date comparisons work on sort-date
' strings from C_DateMethods.ConvertToSortDate, compared with string operators, so string order
' stands for date order. The pattern lives in an untyped list whose kind is recorded separately in
' TypeOfPattern, and the typed pattern properties keep the two in step.
' UnpredictableIncomesInDateRange turns unpredictable incomes into projection rows tagged with
' this income's key.
Imports System.Xml.Serialization

''' <summary>
''' XmlInclude registers the concrete pattern classes so XmlSerializer can write and read the
''' pattern exposed through the Object-typed Pattern property.
''' </summary>
<Serializable(),
XmlInclude(GetType(C_DailyPattern)),
XmlInclude(GetType(C_WeeklyPattern)),
XmlInclude(GetType(C_MonthlyPattern)),
XmlInclude(GetType(C_YearlyPattern)),
XmlInclude(GetType(C_BlankPattern))>
Public Class C_Income

#Region "Private Fields"
    ''' <summary>
    ''' GetNameWithStatus appends a marker to the name when this is False.
    ''' </summary>
    Private mbShown As Boolean = True
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so callers can read its Length before anything
    ''' is assigned.
    ''' </summary>
    Private mcHoursPerDay() As Decimal = New Decimal() {}
    Private mcNormalAmount As Decimal = 0
    Private mcPaycheckDelay As Decimal = 0
    Private meIncomeType As M_Enums.IncomeType = M_Enums.IncomeType.Paycheck
    Private meSourceOfIncome As M_Enums.SourceOfIncome = M_Enums.SourceOfIncome.Earned
    Private meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
    ''' <summary>
    ''' Starts as None with an empty pattern list, so every typed pattern getter returns Nothing
    ''' until a pattern is assigned.
    ''' </summary>
    Private mePatternType As M_Enums.PatternType = M_Enums.PatternType.None
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty
    Private miListOrder As Integer = 0
    Private moAmountChanges As New List(Of C_Income_Amount_Change)
    Private moHolidays As New List(Of String)
    Private moUnpaidHolidays As New List(Of String)
    Private moLifeSpan As New C_Lifespan
    ''' <summary>
    ''' The typed pattern setters clear the list before adding, which keeps it at one item. The
    ''' Pattern setter only appends, and the typed getters return Nothing unless the count is
    ''' exactly one.
    ''' </summary>
    Private moPattern As New ArrayList
    Private moUnpredictableIncomes As New List(Of C_Unpredictable_Income)
#End Region

#Region "Constructors"
    Public Sub New()
        ' Each new instance gets a fresh key from C_Key. During XML loading the serializer runs
        ' this constructor first, and the stored Key then overwrites it.
        Dim oKey As New C_Key

        mtKey = oKey.Key
    End Sub
#End Region

#Region "Public Methods"
    Public Sub AddAmountChange(ByVal AmountChange As C_Income_Amount_Change)
        moAmountChanges.Add(AmountChange)
        ' Re-sorting after every add keeps the list ordered by start date for index-based readers.
        SortAmountChanges()
    End Sub

    Public Sub RemoveAtAmountChange(ByVal Index As Integer)
        ' An out-of-range index is swallowed, so the call quietly does nothing.
        Try
            moAmountChanges.RemoveAt(Index)
        Catch ex As Exception
        End Try
    End Sub

    Public Function Clone() As C_Income
        Dim oIncome As C_Income

        ' MemberwiseClone is shallow. The lists, hours array and pattern list stay shared with the
        ' original, and the key is identical; only LifeSpan is replaced with its own copy below.
        oIncome = CType(Me.MemberwiseClone, C_Income)
        oIncome.LifeSpan = Me.LifeSpan.Clone

        Return oIncome
    End Function

    Public Function GetNameWithStatus() As String
        Dim tName As String

        tName = mtName
        ' For example, a name of "Salary" with Shown False yields "Salary (Not included)".
        If mbShown = False Then
            tName += " (Not included)"
        End If

        Return tName
    End Function

    Public Sub AddHoliday(ByVal HolidayKey As String)
        moHolidays.Add(HolidayKey)
    End Sub

    Public Sub RemoveHoliday(ByVal HolidayKey As String)
        Try
            ' List.Remove drops only the first match, and AddHoliday allows duplicates, so the
            ' loop repeats until no copy of the key is left.
            While moHolidays.Contains(HolidayKey)
                moHolidays.Remove(HolidayKey)
            End While
        Catch ex As Exception
        End Try
    End Sub

    Public Sub AddUnpaidHoliday(ByVal HolidayKey As String)
        moUnpaidHolidays.Add(HolidayKey)
    End Sub

    Public Sub RemoveUnpaidHoliday(ByVal HolidayKey As String)
        Try
            ' Same repeat-until-gone removal as for paid holidays, applied to the unpaid list.
            While moUnpaidHolidays.Contains(HolidayKey)
                moUnpaidHolidays.Remove(HolidayKey)
            End While
        Catch ex As Exception
        End Try
    End Sub

    Public Sub AddUnpredictableIncome(ByVal UnpredictableIncome As C_Unpredictable_Income)
        moUnpredictableIncomes.Add(UnpredictableIncome)
        SortUnpredictableIncomes()
    End Sub

    ''' <summary>
    ''' Removes incomes due strictly before ThresholdDate; one due on that date stays. Count is
    ''' reset and returns how many were removed.
    ''' </summary>
    Public Sub RemoveBeforeDateUnpredictableIncomes(ByVal ThresholdDate As Date, ByRef Count As Integer)
        Dim tSortDate As String
        Dim oDateMethods As New C_DateMethods
        Dim oUnpredictableIncome As C_Unpredictable_Income
        Dim oIndexList As New List(Of Integer)
        Dim iLoop As Integer

        tSortDate = oDateMethods.ConvertToSortDate(ThresholdDate)
        Count = 0
        ' Indexes are collected first because removing from a list while For Each walks it would
        ' throw.
        For Each oUnpredictableIncome In moUnpredictableIncomes
            If oUnpredictableIncome.DueDateSortString < tSortDate Then
                oIndexList.Add(moUnpredictableIncomes.IndexOf(oUnpredictableIncome))
                Count += 1
            End If
        Next
        ' Removing from the highest index down keeps the lower collected indexes valid. For
        ' example, with indexes 1 and 3, removing 1 first would shift the old item 3 to index 2.
        For iLoop = oIndexList.Count - 1 To 0 Step -1
            moUnpredictableIncomes.RemoveAt(oIndexList.Item(iLoop))
        Next
    End Sub

    Public Sub RemoveAtUnpredictableIncome(ByVal Index As Integer)
        Try
            moUnpredictableIncomes.RemoveAt(Index)
        Catch ex As Exception
        End Try
    End Sub

    Public Function UnpredictableIncomesInDateRange(ByVal StartDate As C_Date, ByVal EndDate As C_Date) As C_Projection_Incomes
        Dim oUnpredictableIncome As C_Unpredictable_Income
        Dim oProjectionIncome As C_Projection_Income
        Dim oProjectionIncomes As C_Projection_Incomes

        ' Sorting first makes the returned projection rows come out in due-date order.
        SortUnpredictableIncomes()
        oProjectionIncomes = New C_Projection_Incomes
        For Each oUnpredictableIncome In moUnpredictableIncomes
            ' Both ends of the range are inclusive.
            If oUnpredictableIncome.DueDateSortString >= StartDate.SortDateString AndAlso
                    oUnpredictableIncome.DueDateSortString <= EndDate.SortDateString Then
                oProjectionIncome = New C_Projection_Income
                ' A blank or whitespace-only description falls back to this income's name.
                If oUnpredictableIncome.Description.Trim.Length <= 0 Then
                    oProjectionIncome.Description = mtName
                Else
                    oProjectionIncome.Description = oUnpredictableIncome.Description
                End If
                oProjectionIncome.ReceiptDate = oUnpredictableIncome.DueDate
                oProjectionIncome.ReceiptAmount = oUnpredictableIncome.Amount
                ' Tags each row with the owning income's key so the projection can be traced back
                ' to it.
                oProjectionIncome.IncomeKey = mtKey
                oProjectionIncomes.Add(oProjectionIncome)
            End If
        Next

        Return oProjectionIncomes
    End Function
#End Region

#Region "Public Properties"
    Public ReadOnly Property AmountChangeCount() As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property

    ''' <summary>
    ''' As the class's Default property, it can be read as oIncome(someDate). It is True when any
    ''' amount change's lifespan starts on exactly that date.
    ''' </summary>
    Default Public ReadOnly Property AmountChangeDateInUse(ByVal NewDate As Date) As Boolean
        Get
            Dim oAmountChange As C_Income_Amount_Change
            Dim tSortDate As String
            Dim oDateMethods As New C_DateMethods

            tSortDate = oDateMethods.ConvertToSortDate(NewDate)

            AmountChangeDateInUse = False
            For Each oAmountChange In moAmountChanges
                If oAmountChange.LifeSpan.StartDateSortString = tSortDate Then
                    AmountChangeDateInUse = True
                    Exit For
                End If
            Next
        End Get
    End Property

    Public ReadOnly Property AmountChangeIndexOf(ByVal Key As String) As Integer
        Get
            ' FindIndex returns -1 when no amount change has that key.
            AmountChangeIndexOf = moAmountChanges.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    Public Property AmountChangeItem(ByVal Index As Integer) As C_Income_Amount_Change
        Get
            Try
                ' An out-of-range index returns Nothing instead of throwing.
                AmountChangeItem = moAmountChanges.Item(Index)
            Catch ex As Exception
                AmountChangeItem = Nothing
            End Try
        End Get
        Set(ByVal value As C_Income_Amount_Change)
            Try
                ' After assignment the list is re-sorted, so the new item may end up at a
                ' different index than the one given.
                moAmountChanges.Item(Index) = value
                SortAmountChanges()
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public ReadOnly Property AmountChangeItemByKey(ByVal Key As String) As C_Income_Amount_Change
        Get
            Try
                ' Find returns Nothing when no key matches.
                AmountChangeItemByKey = moAmountChanges.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                AmountChangeItemByKey = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Hidden from XML so the same live list is not written twice; AmountChanges below is the
    ''' serialized view.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property AmountChangeItems() As List(Of C_Income_Amount_Change)
        Get
            Return moAmountChanges
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the list as given and does not sort it; only AddAmountChange and the
    ''' indexed setter sort.
    ''' </summary>
    <XmlElement(ElementName:="AmtChg")>
    Public Property AmountChanges() As List(Of C_Income_Amount_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal value As List(Of C_Income_Amount_Change))
            moAmountChanges = value
        End Set
    End Property

    <XmlElement(ElementName:="NormAmt")>
    Public Property NormalAmount() As Decimal
        Get
            Return mcNormalAmount
        End Get
        Set(ByVal value As Decimal)
            mcNormalAmount = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property DailyPattern() As C_DailyPattern
        Get
            ' Returns Nothing unless the recorded type is Daily and the list holds exactly one
            ' pattern.
            If TypeOfPattern = M_Enums.PatternType.Daily AndAlso PatternCount = 1 Then
                DailyPattern = CType(moPattern.Item(0), C_DailyPattern)
            Else
                DailyPattern = Nothing
            End If
        End Get
        Set(ByVal value As C_DailyPattern)
            ' Replaces any previous pattern, whatever its kind, and records the new kind.
            moPattern.Clear()
            moPattern.Add(value)
            mePatternType = M_Enums.PatternType.Daily
        End Set
    End Property

    Public ReadOnly Property HolidayAssigned(ByVal HolidayKey As String) As Boolean
        Get
            HolidayAssigned = False
            ' A key counts as assigned if it appears in either the paid or the unpaid list.
            If moHolidays.Contains(HolidayKey) OrElse moUnpaidHolidays.Contains(HolidayKey) Then
                HolidayAssigned = True
            End If
        End Get
    End Property

    <XmlIgnore()>
    Public ReadOnly Property HolidayDates() As List(Of C_Holiday)
        Get
            Dim oHoliday As C_Holiday
            ' Builds a fresh holiday set from the application's holiday events path on every read,
            ' and looks up only the paid holiday keys.
            Dim oHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
            Dim oHolidayDates As New List(Of C_Holiday)
            Dim tHoliday As String

            For Each tHoliday In moHolidays
                ' Whatever ItemByKey returns is added as is, one entry per stored key, including
                ' repeats.
                oHoliday = oHolidays.ItemByKey(tHoliday)
                oHolidayDates.Add(oHoliday)
            Next

            Return oHolidayDates
        End Get
    End Property

    <XmlElement(ElementName:="Hos")>
    Public Property Holidays() As List(Of String)
        Get
            Return moHolidays
        End Get
        Set(ByVal value As List(Of String))
            moHolidays = value
        End Set
    End Property

    <XmlElement(ElementName:="HosNP")>
    Public Property UnpaidHolidays() As List(Of String)
        Get
            Return moUnpaidHolidays
        End Get
        Set(ByVal value As List(Of String))
            moUnpaidHolidays = value
        End Set
    End Property

    ''' <summary>
    ''' Has no XmlElement attribute, so it is written under its property name.
    ''' </summary>
    Public Property HoursPerDay() As Decimal()
        Get
            Return mcHoursPerDay
        End Get
        Set(ByVal value As Decimal())
            mcHoursPerDay = value
        End Set
    End Property

    Public ReadOnly Property IndexOfUnpredictableIncome(ByVal UnpredictableIncome As C_Unpredictable_Income) As Integer
        Get
            ' Returns -1 when the item is not in the list.
            Return moUnpredictableIncomes.IndexOf(UnpredictableIncome)
        End Get
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    <XmlElement(ElementName:="LfSpn")>
    Public Property LifeSpan() As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(ByVal value As C_Lifespan)
            moLifeSpan = value
        End Set
    End Property

    <XmlElement(ElementName:="LstOrd")>
    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as DailyPattern: Nothing unless the recorded type is Monthly and exactly one
    ''' pattern is stored.
    ''' </summary>
    <XmlIgnore()>
    Public Property MonthlyPattern() As C_MonthlyPattern
        Get
            If TypeOfPattern = M_Enums.PatternType.Monthly AndAlso PatternCount = 1 Then
                MonthlyPattern = CType(moPattern.Item(0), C_MonthlyPattern)
            Else
                MonthlyPattern = Nothing
            End If
        End Get
        Set(ByVal value As C_MonthlyPattern)
            ' Clears the list and records Monthly, keeping TypeOfPattern in step with the stored
            ' pattern.
            moPattern.Clear()
            moPattern.Add(value)
            mePatternType = M_Enums.PatternType.Monthly
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    <XmlElement(ElementName:="OnWknd")>
    Public Property OnWeekend() As M_Enums.OnWeekendAction
        Get
            Return meOnWeekend
        End Get
        Set(ByVal value As M_Enums.OnWeekendAction)
            meOnWeekend = value
        End Set
    End Property

    ''' <summary>
    ''' The getter throws when no pattern is stored. The setter appends without clearing or touching
    ''' TypeOfPattern; on XML load the list starts empty, so the loaded pattern becomes item 0 and
    ''' TOP supplies its kind.
    ''' </summary>
    Public Property Pattern() As Object
        Get
            Return moPattern.Item(0)
        End Get
        Set(ByVal value As Object)
            moPattern.Add(value)
        End Set
    End Property

    ''' <summary>
    ''' The typed pattern getters check this against one.
    ''' </summary>
    Public ReadOnly Property PatternCount() As Integer
        Get
            Return moPattern.Count
        End Get
    End Property

    <XmlElement(ElementName:="ChkDlay")>
    Public Property PaycheckDelay() As Decimal
        Get
            Return mcPaycheckDelay
        End Get
        Set(ByVal value As Decimal)
            mcPaycheckDelay = value
        End Set
    End Property

    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal value As Boolean)
            mbShown = value
        End Set
    End Property

    Public Property SourceOfIncome() As M_Enums.SourceOfIncome
        Get
            Return meSourceOfIncome
        End Get
        Set(ByVal value As M_Enums.SourceOfIncome)
            meSourceOfIncome = value
        End Set
    End Property

    <XmlElement(ElementName:="IncType")>
    Public Property TypeOfIncome() As M_Enums.IncomeType
        Get
            Return meIncomeType
        End Get
        Set(ByVal value As M_Enums.IncomeType)
            meIncomeType = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on its own under TOP, so the typed getters depend on it agreeing with the stored
    ''' pattern object.
    ''' </summary>
    <XmlElement(ElementName:="TOP")>
    Public Property TypeOfPattern() As M_Enums.PatternType
        Get
            Return mePatternType
        End Get
        Set(ByVal value As M_Enums.PatternType)
            mePatternType = value
        End Set
    End Property

    ''' <summary>
    ''' True when any unpredictable income is already due on the given date.
    ''' </summary>
    Public ReadOnly Property DupUnpredicatableIncomeDate(ByVal NewDate As Date) As Boolean
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tSortDate As String

            tSortDate = oDateMethods.ConvertToSortDate(NewDate)
            If moUnpredictableIncomes.FindIndex(Function(x) x.DueDateSortString = tSortDate) < 0 Then
                DupUnpredicatableIncomeDate = False
            Else
                DupUnpredicatableIncomeDate = True
            End If
        End Get
    End Property

    Public Property UnpredictableIncome(ByVal Index As Integer) As C_Unpredictable_Income
        Get
            ' Unlike the amount-change accessors there is no Try, so a bad index throws here.
            Return moUnpredictableIncomes(Index)
        End Get
        Set(ByVal value As C_Unpredictable_Income)
            ' Re-sorting by due date may move the assigned item to another index.
            moUnpredictableIncomes(Index) = value
            SortUnpredictableIncomes()
        End Set
    End Property

    Public Property UnpredictableIncomes() As List(Of C_Unpredictable_Income)
        Get
            UnpredictableIncomes = moUnpredictableIncomes
        End Get
        Set(ByVal value As List(Of C_Unpredictable_Income))
            moUnpredictableIncomes = value
        End Set
    End Property

    Public ReadOnly Property UnpredictableIncomesAfterDate(ByVal AfterDate As Date) As List(Of C_Unpredictable_Income)
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tDateString As String

            tDateString = oDateMethods.ConvertToSortDate(AfterDate)
            ' The comparison is >=, so an income due on AfterDate itself is included.
            UnpredictableIncomesAfterDate = moUnpredictableIncomes.FindAll(Function(x) x.DueDateSortString >= tDateString)
        End Get
    End Property

    <XmlIgnore()>
    Public Property WeeklyPattern() As C_WeeklyPattern
        Get
            ' Nothing unless the recorded type is Weekly and exactly one pattern is stored.
            If TypeOfPattern = M_Enums.PatternType.Weekly AndAlso PatternCount = 1 Then
                WeeklyPattern = CType(moPattern.Item(0), C_WeeklyPattern)
            Else
                WeeklyPattern = Nothing
            End If
        End Get
        Set(ByVal value As C_WeeklyPattern)
            moPattern.Clear()
            moPattern.Add(value)
            mePatternType = M_Enums.PatternType.Weekly
        End Set
    End Property

    <XmlIgnore()>
    Public Property YearlyPattern() As C_YearlyPattern
        Get
            ' Nothing unless the recorded type is Yearly and exactly one pattern is stored.
            If TypeOfPattern = M_Enums.PatternType.Yearly AndAlso PatternCount = 1 Then
                YearlyPattern = CType(moPattern.Item(0), C_YearlyPattern)
            Else
                YearlyPattern = Nothing
            End If
        End Get
        Set(ByVal value As C_YearlyPattern)
            moPattern.Clear()
            moPattern.Add(value)
            mePatternType = M_Enums.PatternType.Yearly
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Sub SortAmountChanges()
        Dim tSortKeys() As String
        Dim tKeys() As String
        Dim oLifespan As C_Lifespan
        Dim oArray As C_Arrays
        Dim oAmountChange As C_Income_Amount_Change
        Dim oNewAmountChanges As List(Of C_Income_Amount_Change)

        ' With zero or one item the order is already settled.
        If moAmountChanges.Count > 1 Then
            tSortKeys = New String() {}
            tKeys = New String() {}
            oLifespan = New C_Lifespan
            oArray = New C_Arrays
            For Each oAmountChange In moAmountChanges
                oLifespan = oAmountChange.LifeSpan
                ' Start dates and keys are gathered into two parallel arrays, so position i in
                ' each refers to the same amount change.
                oArray.AddStringToArray(tSortKeys, oLifespan.StartDateSortString)
                oArray.AddStringToArray(tKeys, oAmountChange.Key)
            Next
            oLifespan = Nothing
            oArray = Nothing
            Dim oSortKeys As New C_String_Sort_ASC
            ' The rebuilt list follows the order tKeys holds after this call.
            oSortKeys.Sort(tSortKeys, tKeys, True)
            oNewAmountChanges = New List(Of C_Income_Amount_Change)
            ' The items are copied before clearing so they can still be looked up by key while the
            ' list is refilled.
            oNewAmountChanges.AddRange(moAmountChanges)
            moAmountChanges.Clear()
            For Each tKey As String In tKeys
                ' Each key is matched back to its object; if two changes shared a key, Find would
                ' return the first for both.
                moAmountChanges.Add(oNewAmountChanges.Find(Function(x) x.Key = tKey))
            Next
        End If
    End Sub

    Private Sub SortUnpredictableIncomes()
        If moUnpredictableIncomes.Count > 1 Then
            ' List.Sort is not stable, so two incomes with the same due date may swap places
            ' between sorts.
            moUnpredictableIncomes.Sort(Function(x, y) x.DueDateSortString.CompareTo(y.DueDateSortString))
        End If
    End Sub
#End Region

End Class
