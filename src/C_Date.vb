''' <summary>
''' Wraps one mutable Date that the Add and Switch methods shift in place and the properties read
''' back. Dates also travel as yyyyMMdd sort strings, built by C_DateProperties or by the
''' C_DateMethods default property. For four-digit years these strings are fixed width and zero
''' padded, so plain string comparison orders them like dates. The range checks and the holiday
''' lookups depend on that, and holidays are passed in as lists of such strings.
''' </summary>
Public Class C_Date
	''' <summary>
	''' Defaults to the moment of construction, time of day included, though sort strings and range
	''' checks ignore the time.
	''' </summary>
	Private maBaseDate As Date = Date.Now
    Private Const strZERO As String = "0"
	
	Public Sub New()
	End Sub
	Public Sub New(ByVal BaseDate As Date)
		maBaseDate = BaseDate
	End Sub
	''' <summary>
	''' Expects a yyyyMMdd string, and the day is taken as all text from the seventh character on.
	''' </summary>
	Public Sub New(ByVal SortDate As String)
		Dim Dm As New C_DateMethods
		maBaseDate = Dm.BuildDate(SortDate.Substring(4, 2), _
		SortDate.Substring(6), _
		SortDate.Substring(0, 4))
	End Sub
	Public Sub AddDays(ByVal NbrDays As Integer)
		maBaseDate = maBaseDate.AddDays(NbrDays)
	End Sub
    Public Sub AddDays(ByVal NbrDays As Integer, ByVal HolidaySortDates As List(Of String), ByVal OnWeekend As M_Enums.OnWeekendAction)
        Dim Dm As New C_DateMethods
        ' For non-zero input this is +1 or -1, the direction of each step; for example -3 / 3
        ' gives -1.
        Dim iAmount As Integer = CInt(NbrDays / Math.Abs(NbrDays))
        
        ' Each step moves one day, and if it lands on a weekend or listed holiday OnWeekend
        ' decides where it rests; that resting day is the base for the next step. Example with
        ' WorkdayAfter: Friday plus one reaches Saturday, moves through Sunday and stops on
        ' Monday.
        For x As Integer = 1 To Math.Abs(NbrDays)
            Me.AddDays(iAmount)
            Do
                ' --- ready to leave?
                If maBaseDate.DayOfWeek <> DayOfWeek.Saturday AndAlso _
                maBaseDate.DayOfWeek <> DayOfWeek.Sunday AndAlso _
                HolidaySortDates.Contains(Dm(maBaseDate)) = False Then Exit Do
                
                ' --- no, we must be a weekend or holiday
                Select Case OnWeekend
                Case M_Enums.OnWeekendAction.ThatDay
                    ' --- ignore this and just leave
                    Exit Do
                Case M_Enums.OnWeekendAction.WorkdayAfter
                    ' --- move forward one day
                    Me.AddDays(1)
                Case M_Enums.OnWeekendAction.WorkdayBefore
                    ' --- move back one day
                    Me.AddDays(-1)
                End Select
            Loop
        Next
    End Sub
    ''' <summary>
    ''' Only days off weekends and the holiday list count, so Friday plus one workday ends on
    ''' Monday, and zero leaves the date unchanged.
    ''' </summary>
    Public Sub AddWorkdays(ByVal NbrWorkdays As Integer, ByVal HolidaySortDates As List(Of String))
        Dim iAmount As Integer = 1
        If NbrWorkdays < 0 Then
            iAmount *= -1
            NbrWorkdays *= -1
        End If
        Dim Dm As New C_DateMethods
        While NbrWorkdays <> 0
            maBaseDate = maBaseDate.AddDays(iAmount)
            If maBaseDate.DayOfWeek <> DayOfWeek.Saturday AndAlso _
                maBaseDate.DayOfWeek <> DayOfWeek.Sunday AndAlso _
                HolidaySortDates.Contains(Dm(maBaseDate)) = False Then
                NbrWorkdays -= 1
            End If
        End While
    End Sub
	Public Sub AddWeeks(ByVal NbrWeeks As Integer)
		AddDays(NbrWeeks * 7)
	End Sub
	Public Sub AddMonths(ByVal NbrMonths As Integer)
		maBaseDate = maBaseDate.AddMonths(NbrMonths)
	End Sub
    ''' <summary>
    ''' Leaves the date as it is if it already falls on TheDay; otherwise it moves at most six days
    ''' in the chosen direction.
    ''' </summary>
    Public Sub SwitchToDay(ByVal TheDay As DayOfWeek, Optional GoForward As Boolean = True)
        Dim iChg As Integer = 1
        If Not GoForward Then iChg = -1
        While maBaseDate.DayOfWeek <> TheDay
            maBaseDate = maBaseDate.AddDays(iChg)
        End While
    End Sub
    Public Property BaseDate() As Date
	Get
		Return maBaseDate
	End Get
	Set(ByVal value As Date)
		maBaseDate = value
	End Set
	End Property
	
	Public ReadOnly Property DayInWeek() As DayOfWeek
	Get
		DayInWeek = maBaseDate.DayOfWeek
	End Get
	End Property
	
    ''' <summary>
    ''' Inclusive at both ends and at whole-day resolution, since all three dates are compared as
    ''' sort strings.
    ''' </summary>
    Default Public ReadOnly Property IsInDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
    Get
        Dim Dp As New C_DateProperties
        Dim strSortDate As String = Dp.SortDateString(maBaseDate)
        If strSortDate >= Dp.SortDateString(StartDate) AndAlso _
            strSortDate <= Dp.SortDateString(EndDate) Then
            Return True
        Else
            Return False
        End If
    End Get
    End Property
    ''' <summary>
    ''' The bounds must already be yyyyMMdd strings, and they are compared as text against the base
    ''' date's sort string, inclusive at both ends.
    ''' </summary>
    Default Public ReadOnly Property IsInDateRange(ByVal StartDate As String, ByVal EndDate As String) As Boolean
    Get
        Dim Dp As New C_DateProperties
        Dim strSortDate As String = Dp.SortDateString(maBaseDate)
        If strSortDate >= StartDate AndAlso _
            strSortDate <= EndDate Then
            Return True
        Else
            Return False
        End If
    End Get
    End Property

    ''' <summary>
    ''' Only Saturday and Sunday count as non-workdays here; holidays are not consulted.
    ''' </summary>
    Public ReadOnly Property IsWorkday() As Boolean
	Get
		Select Case maBaseDate.DayOfWeek
		Case DayOfWeek.Saturday, DayOfWeek.Sunday
			Return False
		End Select
		Return True
	End Get
	End Property
	Public ReadOnly Property IsOnSaturday() As Boolean
	Get
		Return (maBaseDate.DayOfWeek = DayOfWeek.Saturday)
	End Get
	End Property
	Public ReadOnly Property IsOnSunday() As Boolean
	Get
		Return (maBaseDate.DayOfWeek = DayOfWeek.Sunday)
	End Get
	End Property
	Public ReadOnly Property MonthYear() As String
	Get
        ' The month is not padded, so March gives 3, then the separator, then the year.
        Return maBaseDate.Month.ToString & M_Members.gtDateSeparator & maBaseDate.Year.ToString
	End Get
	End Property
	
	Public Property SortDateString() As String
	Get
		Dim Dp As New C_DateProperties
		Return Dp.SortDateString(maBaseDate)
	End Get
	Set(ByVal value As String)
        Dim Dm As New C_DateMethods
		' Expects at least eight characters in yyyyMMdd order.
		maBaseDate = Dm.BuildDate(value.Substring(4, 2), _
		value.Substring(6, 2), _
		value.Substring(0, 4))
	End Set
	End Property
	
    ''' <summary>
    ''' Counts seven-day blocks: day 15 goes 15, 8, 1, -6, giving week 3, so days 1-7 are week 1 and
    ''' days 29-31 are week 5.
    ''' </summary>
    Public ReadOnly Property WeekWithinMonth() As Integer
    Get
        Dim iWeek As Integer = 0
        Dim iDay As Integer = maBaseDate.Day
        Do
            iWeek += 1
            iDay -= 7
        Loop While iDay > 0
        Return iWeek
    End Get
    End Property
    Public ReadOnly Property YearMonth() As String
	Get
        ' Gives the year then a two-digit month, so March ends in 03 and the results sort
        ' correctly as text.
        Return maBaseDate.Year.ToString() & maBaseDate.Month.ToString.PadLeft(2, "0"c)
	End Get
	End Property
End Class
