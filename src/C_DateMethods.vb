Public Class C_DateMethods
    Private Const strZERO As String = "0"
    Private Const strONE As String = "1"
    Private Const strTWO As String = "2"
    Private Const strTHREE As String = "3"
    Private Const strHASHTAG As String = "#"
    Private Const strSLANT As String = "/"
    
    Public Function BuildDate(ByVal DateMonth As String, ByVal DateDay As String, ByVal DateYear As String) As Date
        Return BuildADate(DateMonth, DateDay, DateYear)
    End Function
    ''' <summary>
    ''' SortDate is yyyyMMdd. The day is taken from character 6 to the end.
    ''' </summary>
    Public Function BuildDate(ByVal SortDate As String) As Date
        Return BuildADate( _
        SortDate.Substring(4, 2), _
        SortDate.Substring(6), _
        SortDate.Substring(0, 4))
    End Function
    ''' <summary>
    ''' Counts are inclusive of both StartDate and EndDate. A span of 14 days from start to end
    ''' gives 2 weeks and 0 days.
    ''' </summary>
    Public Function CalculateSpan(ByVal StartDate As Date, ByVal EndDate As Date) As C_DateSpan
    Dim DateSpan As New C_DateSpan
    Dim stDate1 As New C_Date(StartDate)
    Dim SortDate1 As String = stDate1.SortDateString
    Dim stDate2 As New C_Date(EndDate)
    Dim SortDate2 As String = stDate2.SortDateString
    If SortDate1 > SortDate2 Then
        ' Only SpanError is set; every count keeps its default.
        DateSpan.SpanError = "Start date is after the end date"
        Return DateSpan
    End If
    Dim iWeeks As Integer = 0
    Do
        stDate1.AddDays(7)
        If stDate1.SortDateString > SortDate2 Then
            stDate1.AddDays(-7)
            Exit Do
        Else
            iWeeks += 1
        End If
    Loop
    Dim iDays As Integer = 0
    While stDate1.SortDateString <= SortDate2
        stDate1.AddDays(1)
        iDays += 1
    End While
    ' The leftover loop counts inclusively, so a remainder of exactly 7 is turned into a full
    ' week.
    If iDays = 7 Then
        iWeeks += 1
        iDays = 0
    End If
    Dim Dm As New C_DateMethods
    
    ' --- GET NUMBER OF 1RSTS
    Dim iNbr1rsts As Integer = 0
    stDate1.BaseDate = StartDate
    ' 1sts are counted from the first of the month on or after StartDate.
    If StartDate.Day <> 1 Then
        ' --- move forward to first day of next month
        stDate1.BaseDate = Dm.BuildDate(stDate1.BaseDate.Month().ToString, strONE, stDate1.BaseDate.Year().ToString)
        stDate1.AddMonths(1)
    End If
    Do While stDate1.SortDateString <= SortDate2
        iNbr1rsts += 1
        stDate1.AddMonths(1)
    Loop
    
    ' --- GET NUMBER OF 15THS
    Dim iNbr15ths As Integer = 0
    stDate1.BaseDate = StartDate
    ' 15ths are counted from the first 15th on or after StartDate.
    Select Case StartDate.Day
    Case 15
        ' --- we already start there, so nothing needed here
    Case Is < 15
        ' --- just move ahead to the fifteenth
        stDate1.BaseDate = Dm.BuildDate(stDate1.BaseDate.Month.ToString, "15", stDate1.BaseDate.Year.ToString)
    Case Else
        ' -- move forward until the fifteenth
        stDate1.AddMonths(1)
        stDate1.BaseDate = Dm.BuildDate(stDate1.BaseDate.Month.ToString, "15", stDate1.BaseDate.Year.ToString)
    End Select
    Do While stDate1.SortDateString <= SortDate2
        iNbr15ths += 1
        stDate1.AddMonths(1)
    Loop
    ' --- GET NUMBER OF WORKDAYS
    Dim iNbrWorkDays As Integer = 0
    stDate1.BaseDate = StartDate
    ' Weekend days are skipped, but holidays are counted as workdays.
    Do While stDate1.SortDateString <= SortDate2
        Select Case stDate1.BaseDate.DayOfWeek
        Case DayOfWeek.Saturday, DayOfWeek.Sunday
            ' --- don't count weekends
        Case Else
            iNbrWorkDays += 1
        End Select
        stDate1.AddDays(1)
    Loop
    
    DateSpan.Weeks = iWeeks
    DateSpan.Days = iDays
    DateSpan.Number1sts = iNbr1rsts
    DateSpan.Number15ths = iNbr15ths
    DateSpan.Workdays = iNbrWorkDays
    Return DateSpan
    End Function
    ''' <summary>
    ''' Same yyyyMMdd format as C_DateProperties.SortDateString. As the default property, it lets
    ''' Dm(date) look dates up in holiday lists.
    ''' </summary>
    Default Public ReadOnly Property ConvertToSortDate(ByVal InDate As Date) As String
    Get
        Dim strDate As New System.Text.StringBuilder
        With strDate
            .Append(InDate.Year.ToString)
            .Append(InDate.Month.ToString.PadLeft(2, "0"c))
            .Append(InDate.Day.ToString.PadLeft(2, "0"c))
        End With
        Return strDate.ToString
    End Get
    End Property
    Public Function GetFirstDateInMonth(ByVal PassedDate As Date) As Date
    Return BuildDate(PassedDate.Month.ToString, strONE, PassedDate.Year.ToString)
    End Function
    Public Function GetLastDateInMonth(ByRef PassedDate As Date) As Date
    Return BuildDate(PassedDate.Month.ToString, Date.DaysInMonth(PassedDate.Year, PassedDate.Month).ToString, PassedDate.Year.ToString)
    End Function
    Public Function GetLastWeekdayInMonth(ByVal PassedDate As Date, ByVal Weekday As Integer) As Date
    ' weekday runs from 1 to 7 in enumerations (Sunday = 1),
    ' so before using it in a "date.DayOfWeek", simply subtract
    ' one from it
    ' start with last day in the month
    Dim LastDay As New C_Date(GetLastDateInMonth(PassedDate))
    ' now back up until we find the proper day of the week
    While LastDay.BaseDate.DayOfWeek <> CType(Weekday - 1, DayOfWeek)
        LastDay.AddDays(-1)
    End While
    Return LastDay.BaseDate
    End Function
    Public Function GetLastWorkdayInMonth(ByVal PassedDate As Date) As Date
    ' --- start with last day in the month
    Dim LastDay As New C_Date(GetLastDateInMonth(PassedDate))
    ' --- now back up until we find the previous workday
    Do While LastDay.IsOnSaturday = True OrElse LastDay.IsOnSunday = True
        LastDay.AddDays(-1)
    Loop
    Return LastDay.BaseDate
	End Function
	Public Function GetNthDayInMonth(ByVal PassedDate As Date, ByVal NthDay As Integer) As Date
    Return BuildADate(PassedDate.Month.ToString, NthDay.ToString, PassedDate.Year.ToString)
	End Function
	''' <summary>
	''' NthWeekday 0 means the last such weekday. When N is more than the month holds, the added
	''' weeks carry the result into the next month.
	''' </summary>
	Public Function GetNthWeekdayInMonth(ByVal PassedDate As Date, ByVal Weekday As Integer, ByVal NthWeekday As Integer) As Date
	Dim TestDate As New C_Date
	Dim Incr As Integer = 1
	Select Case NthWeekday
	Case 0
		' --- zero will represent "final Xday in the month"
		TestDate.BaseDate = GetLastDateInMonth(PassedDate)
		' --- we will start at the end and back up until we find the day
		Incr = -1
	Case Else
		' --- if non-zero, we start on the first day of the month, go forward to the desired day,
		' --- then advance until we get to the desired Nth week
		TestDate.BaseDate = GetFirstDateInMonth(PassedDate)
		' --- Incr stays positive to go forward
	End Select
		 
	' -- move until we find the Weekday sought
	While TestDate.BaseDate.DayOfWeek <> CType(Weekday - 1, DayOfWeek)
		TestDate.AddDays(Incr)
	End While
	 
	If NthWeekday > 0 Then
		' -- add the weeks (for the final day, the first one encountered is the proper one)
		TestDate.AddWeeks(NthWeekday - 1)
	End If
	Return TestDate.BaseDate
	End Function
	''' <summary>
	''' NthDay must be at least 1, since the loop stops only when the count equals it. Holidays
	''' count as workdays.
	''' </summary>
	Public Function GetNthWorkdayInMonth(ByVal PassedDate As Date, ByVal NthDay As Integer) As Date
	' --- count the workdays in the month until we find the Nth
	Dim LastDay As New C_Date(GetFirstDateInMonth(PassedDate))
	Dim intWorkdays As Integer = 0
    Do
        If LastDay.IsOnSaturday = False AndAlso LastDay.IsOnSunday = False Then
            intWorkdays += 1
            If intWorkdays = NthDay Then Exit Do
        End If
        LastDay.AddDays(1)
    Loop
    Return LastDay.BaseDate
	End Function
	''' <summary>
	''' Whole weeks are multiplied by Days.Count. Only the leftover days, the last DateSpan.Days
	''' days ending on EndDate, are matched against day-of-month values.
	''' </summary>
	Public Function GetNumberDaysInSpan(ByVal StartDate As Date, ByVal EndDate As Date, ByVal Days As List(Of Integer)) As Integer
	Dim DateSpan As New C_DateSpan
	DateSpan = CalculateSpan(StartDate, EndDate)
	GetNumberDaysInSpan = Days.Count * DateSpan.Weeks
	If DateSpan.Days > 0 Then
		EndDate = EndDate.AddDays(-DateSpan.Days)
		For X As Integer = 1 To DateSpan.Days
			EndDate = EndDate.AddDays(1)
			If Days.Contains(EndDate.Day) Then
				GetNumberDaysInSpan = GetNumberDaysInSpan + 1
			End If
		Next
	End If
	
    End Function
    ''' <summary>
    ''' WeekWithinMonth 5 means the last such weekday. Arguments outside 1-5 or 0-6 return
    ''' PassedDate unchanged.
    ''' </summary>
    Public Function GetWeekdayInMonth(ByRef PassedDate As Date, ByVal WeekWithinMonth As Integer, ByVal DayWithinWeek As Integer) As Date
    Dim ldRtn As Date = PassedDate
    Select Case WeekWithinMonth
    Case 1 To 5
        Select Case DayWithinWeek
        Case 0 To 6
            Dim stDayName As String = New C_DateProperties().WeekdayName(DayWithinWeek + 1)
            Dim ldTarget As Date = PassedDate
            Select Case WeekWithinMonth
            Case 5
                ' --- find the last X"day" in the month of the PassedDate
                ldTarget = GetLastDateInMonth(PassedDate)
                Do Until ldTarget.DayOfWeek.ToString = stDayName
                    ldTarget = ldTarget.AddDays(-1)
                Loop
            Case Else
                ' --- find the first X"day" in the month, then count that day we want
                ldTarget = GetFirstDateInMonth(PassedDate)
                Do Until ldTarget.DayOfWeek.ToString = stDayName
                    ldTarget = ldTarget.AddDays(1)
                Loop
                ldTarget = ldTarget.AddDays((WeekWithinMonth - 1) * 7)
            End Select
            ldRtn = ldTarget
        End Select
    End Select
    Return ldRtn
    End Function
	''' <summary>
	''' For example, 30 gives "30 months (2 years 6 months)". Below 12, only "N months " is
	''' returned.
	''' </summary>
	Public Function GetYearsAndMonths(ByVal TotalMonths As Decimal) As String
	Dim lyMonths As Decimal = 0
    Dim lyYears As Decimal = 0
	Dim SBD As New C_StringBuilder
	lyMonths = TotalMonths Mod 12
    lyYears = TotalMonths - lyMonths
    With SBD
        .AppendString(TotalMonths.ToString)
        .AppendString(" months ")
        If lyYears > 0 Then
            ' now compute total in years
            lyYears = lyYears / 12
            .AppendString("(")
            .AppendString(lyYears.ToString & " year")
            If lyYears > 1 Then .AppendString("s")
            If lyMonths > 0 Then .AppendString(" " & lyMonths.ToString & " month")
            If lyMonths > 1 Then .AppendString("s")
            .AppendString(")")
        End If
    End With
	GetYearsAndMonths = SBD.FullText
	End Function
	
	''' <summary>
	''' Builds "#MM/dd/yyyy#" and converts it. Any failure, such as an impossible day, returns
	''' Date.MinValue instead of throwing.
	''' </summary>
	Private Function BuildADate(ByVal DateMonth As String, ByVal DateDay As String, ByVal DateYear As String) As Date
        Dim stDate As New System.Text.StringBuilder
		Try
			With stDate
				.Append(strHASHTAG)
				.Append(DateMonth.PadLeft(2, "0"c))
				.Append(strSLANT)
				.Append(DateDay.PadLeft(2, "0"c))
				.Append(strSLANT)
				.Append(DateYear)
				.Append(strHASHTAG)
				BuildADate = Convert.ToDateTime(.ToString, System.Globalization.CultureInfo.InvariantCulture)
			End With
		Catch exc As Exception
			BuildADate = Date.MinValue
		End Try 
	End Function
End Class
