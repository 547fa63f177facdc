' Generates the dates of recurring monthly and yearly schedules within a range, as lists of date
' strings, and holds the settings of a weekly schedule. Each generator first walks month by month
' from the first of StartDate's month to find the first matching date and leaves it in maNextDate.
' A progression routine then adds that date and calls an Advance routine, which rebuilds the next
' date from the first of its month, until the string form passes EndDate. Settings are
' XML-serialized properties, and invalid counts or month selections only set an error message that
' AnError reports. The range and cursor are instance fields, so calls on one instance must not
' overlap.
Imports System.Xml.Serialization
''' <summary>
''' Monthly recurrence: TypeOfPattern chooses day of month, workday of month or ordinal weekday, and
''' MonthlyProgressionPattern chooses either a step of EveryMMonths or only the months flagged in
''' Months.
''' </summary>
Public Class C_MonthlyPattern
#Region "Member Variables"
  ''' <summary>
  ''' One flag per month, index 0 for January to 11 for December, read as mbMonths(date.Month - 1).
  ''' </summary>
  Private mbMonths() As Boolean
  Private meMonthlyProgression As M_Enums.MonthlyProgression = M_Enums.MonthlyProgression.None
  Private meOrdinalSelection As M_Enums.OrdinalSelection = M_Enums.OrdinalSelection.None
  Private mePatternType As M_Enums.TypeOfMonthlyPattern = M_Enums.TypeOfMonthlyPattern.None
  Private miEveryMMonths As Integer = 0
  ''' <summary>
  ''' Nth values chosen by DayIndex. Case 0 calls the GetLast lookups and any other value is passed
  ''' as the position in the month.
  ''' </summary>
  Private miNth() As Integer = {}
  Private mtErrorMsg As String = String.Empty
  ''' <summary>
  ''' Range and cursor shared by the generator routines; maNextDate is set by the start search and
  ''' moved by each Advance call.
  ''' </summary>
  Private maStartDate As Date
  Private maEndDate As Date
  Private maNextDate As Date
#End Region ' Member Variables
#Region "Methods"
  Public Sub New()
    ' Always twelve slots, so lookups by Month - 1 stay in bounds.
    ReDim mbMonths(11)
    For i As Integer = 0 To 11
      mbMonths(i) = False
    Next
  End Sub
  ''' <summary>
  ''' Stores the range in fields for the helpers, then dispatches on the pattern type. DayIndex
  ''' picks which NthValue entry drives the dates and must be a valid index into it. An unset or
  ''' unknown type yields an empty list.
  ''' </summary>
  Public Function GetDatesInRange(ByVal StartDate As Date, ByVal EndDate As Date, ByVal DayIndex As Integer) As List(Of String)
    maStartDate = StartDate
    maEndDate = EndDate
    Dim loDates As List(Of String)
    Select Case mePatternType
    Case M_Enums.TypeOfMonthlyPattern.NthDay
      loDates = GetNthDay(DayIndex)
    Case M_Enums.TypeOfMonthlyPattern.NthWorkday
      loDates = GetNthWorkday(DayIndex)
    Case M_Enums.TypeOfMonthlyPattern.Ordinal
      loDates = GetOrdinalWeekday(DayIndex)
    Case Else
      loDates = New List(Of String)
    End Select
    Return loDates
  End Function
#End Region ' Methods
#Region "Properties"
  Public ReadOnly Property AnError() As Boolean
    Get
      ' An error persists until ErrorMsg is set back to empty, because the validating setters only
      ' ever write a message.
      Return mtErrorMsg.Length > 0
    End Get
  End Property
  Public Property ErrorMsg() As String
    Get
      Return mtErrorMsg
    End Get
    Set(ByVal asValue As String)
      mtErrorMsg = asValue
    End Set
  End Property
  <XmlElement(ElementName:="MMo")>
  Public Property EveryMMonths() As Integer
    Get
      Return miEveryMMonths
    End Get
    Set(ByVal aeValue As Integer)
      ' The value is stored even when rejected, so a caller must check AnError after setting it.
      miEveryMMonths = aeValue
      If aeValue <= 0 Then
        mtErrorMsg = "Every M Months must be greater than zero"
      End If
    End Set
  End Property
  <XmlElement(ElementName:="MPP")>
  Public Property MonthlyProgressionPattern() As M_Enums.MonthlyProgression
    Get
      Return meMonthlyProgression
    End Get
    Set(ByVal aeValue As M_Enums.MonthlyProgression)
      meMonthlyProgression = aeValue
    End Set
  End Property
  <XmlElement(ElementName:="Mos")>
  Public Property Months() As Boolean()
    Get
      Return mbMonths
    End Get
    Set(ByVal abValue As Boolean())
      ' Always rebuilt as twelve entries. A shorter array leaves the later months False, and one
      ' longer than twelve makes CopyTo throw.
      ReDim mbMonths(11)
      abValue.CopyTo(mbMonths, 0)
      ' The at-least-one-month rule is checked only when EveryMMonths is not positive, so the
      ' result depends on which property was set first.
      If miEveryMMonths <= 0 Then
        Dim lbOK As Boolean = False
        For Each lbMonth As Boolean In mbMonths
          If lbMonth Then
            lbOK = True
            Exit For
          End If
        Next
        If lbOK = False Then
          mtErrorMsg = "At least one month must be selected"
        End If
      End If
    End Set
  End Property
  <XmlElement(ElementName:="Nth")>
  Public Property NthValue() As Integer()
    Get
      Return miNth
    End Get
    Set(ByVal aiValue As Integer())
      ' Stores the caller's array reference without copying, so later changes to that array show
      ' through.
      miNth = aiValue
    End Set
  End Property
  <XmlElement(ElementName:="OSP")>
  Public Property OrdinalSelectionPattern() As M_Enums.OrdinalSelection
    Get
      Return meOrdinalSelection
    End Get
    Set(ByVal aeValue As M_Enums.OrdinalSelection)
      meOrdinalSelection = aeValue
    End Set
  End Property
  <XmlElement(ElementName:="ToP")>
  Public Property TypeOfPattern() As M_Enums.TypeOfMonthlyPattern
    Get
      Return mePatternType
    End Get
    Set(ByVal aeValue As M_Enums.TypeOfMonthlyPattern)
      mePatternType = aeValue
    End Set
  End Property
#End Region ' Properties
#Region "Nth Day Pattern"
  ''' <summary>
  ''' Moves maNextDate forward NbrMonths months to the pattern day. Both branches first go to the
  ''' first of the month, so AddMonths never starts from a day the target month lacks.
  ''' </summary>
  Private Sub AdvanceDay(ByVal NbrMonths As Integer, ByVal DayIndex As Integer)
    Dim loDate As New C_DateMethods
    Select Case miNth(DayIndex)
    Case 0 ' Last day of month
      maNextDate = loDate.GetFirstDateInMonth(maNextDate)
      ' For example, 30 Apr with a step of 1 becomes 1 Apr, then 1 May, and then the last date of
      ' May is looked up.
      maNextDate = loDate.GetLastDateInMonth(maNextDate.AddMonths(NbrMonths))
    Case Else
      ' The day is taken from the pattern each time and clamped to the target month's length, so
      ' the 31st gives 31 Jan, 28 Feb in a common year, then 31 Mar.
      maNextDate = loDate.GetFirstDateInMonth(maNextDate).AddMonths(NbrMonths)
      ' With a step of 3 and Nth 15, 15 Jan becomes 1 Jan, then 1 Apr, then 1 Apr plus 14 days,
      ' which is 15 Apr.
      maNextDate = maNextDate.AddDays(Math.Min(miNth(DayIndex), Date.DaysInMonth(maNextDate.Year, maNextDate.Month)) - 1)
    End Select
  End Sub
  ''' <summary>
  ''' Finds the first Nth-day date from the start month on and leaves it in maNextDate, then hands
  ''' off to the chosen progression, which reads that field.
  ''' </summary>
  Private Function GetNthDay(ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth(DayIndex)
      Case 0
        maNextDate = loDate.GetLastDateInMonth(maNextDate)
      Case Else
        maNextDate = loDate.GetNthDayInMonth(maNextDate, miNth(DayIndex))
      End Select
      ' The bound is the first of StartDate's month, not StartDate itself, so a candidate in that
      ' month passes even if it is earlier than StartDate. The comparison is on strings and relies
      ' on the date text sorting in the same order as the dates.
      If loDate(maNextDate) >= ltStartDate Then
        Exit Do
      End If
      liLoop += 1
      ' Each retry is computed from ldStart rather than from the previous candidate, so a moved
      ' day never carries into later months.
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    ' A progression of None gives an empty list even though maNextDate has already been set.
    Select Case meMonthlyProgression
    Case M_Enums.MonthlyProgression.EveryNMonths
      Return GetNthDayEveryNMonths(DayIndex)
    Case M_Enums.MonthlyProgression.InOneOrMoreMonths
      Return GetNthDayInOneOrMoreMonths(DayIndex)
    Case Else
      Return New List(Of String)
    End Select
  End Function
  ''' <summary>
  ''' Adds the current date, then steps EveryMMonths months at a time until the date text passes the
  ''' end, so the end date itself is included. Each step must move forward, which needs EveryMMonths
  ''' above zero.
  ''' </summary>
  Private Function GetNthDayEveryNMonths(ByVal DayIndex As Integer) As List(Of String)
    Dim loDates As New List(Of String)
    Dim loDateMethods As New C_DateMethods
    Dim ltEndDate As String = loDateMethods.ConvertToSortDate(maEndDate)
    Dim ltNextDate As String = loDateMethods.ConvertToSortDate(maNextDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      AdvanceDay(miEveryMMonths, DayIndex)
      ltNextDate = loDateMethods.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
  Private Function GetNthDayInOneOrMoreMonths(ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    ' The first date is moved on until it falls in a flagged month. This needs at least one month
    ' flagged, which is the rule the Months setter checks.
    Do Until mbMonths(maNextDate.Month - 1)
      AdvanceDay(1, DayIndex)
    Loop
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Dim loDates As New List(Of String)

    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      ' Post-tested, so the date just added is always left behind before the month flag is
      ' checked.
      Do
        AdvanceDay(1, DayIndex)
      Loop Until mbMonths(maNextDate.Month - 1)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Nth Day Pattern
#Region "Nth Workday Pattern"
  ''' <summary>
  ''' Both the Nth and the last workday are looked up afresh in the target month. For example, with
  ''' a step of 2 the 2nd workday after any date in January is sought from 1 Mar.
  ''' </summary>
  Private Sub AdvanceWorkday(ByVal nbrMonths As Integer, ByVal DayIndex As Integer)
    Dim loDate As New C_DateMethods
    maNextDate = loDate.GetFirstDateInMonth(maNextDate)
    maNextDate = maNextDate.AddMonths(nbrMonths)
    Select Case miNth(DayIndex)
    Case 0
      maNextDate = loDate.GetLastWorkdayInMonth(maNextDate)
    Case Else
      maNextDate = loDate.GetNthWorkdayInMonth(maNextDate, miNth(DayIndex))
    End Select
  End Sub
  ''' <summary>
  ''' Same start search and dispatch as GetNthDay, but with workday lookups and ConvertToSortDate
  ''' for the comparison text.
  ''' </summary>
  Private Function GetNthWorkday(ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate.ConvertToSortDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate.ConvertToSortDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth(DayIndex)
      Case 0
        maNextDate = loDate.GetLastWorkdayInMonth(maNextDate)
      Case Else
        maNextDate = loDate.GetNthWorkdayInMonth(maNextDate, miNth(DayIndex))
      End Select
      If loDate.ConvertToSortDate(maNextDate) >= ltStartDate Then
        Exit Do
      End If
      liLoop += 1
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    Select Case meMonthlyProgression
    Case M_Enums.MonthlyProgression.EveryNMonths
      Return GetNthWorkdayEveryNMonths(DayIndex)
    Case M_Enums.MonthlyProgression.InOneOrMoreMonths
      Return GetNthWorkdayInOneOrMoreMonths(DayIndex)
    Case Else
      Return New List(Of String)
    End Select
  End Function
  ''' <summary>
  ''' Same stepping and end rule as GetNthDayEveryNMonths, but each step goes through
  ''' AdvanceWorkday.
  ''' </summary>
  Private Function GetNthWorkdayEveryNMonths(ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      AdvanceWorkday(miEveryMMonths, DayIndex)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
  ''' <summary>
  ''' Same month filtering as GetNthDayInOneOrMoreMonths, with AdvanceWorkday stepping one month at
  ''' a time.
  ''' </summary>
  Private Function GetNthWorkdayInOneOrMoreMonths(ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    Do Until mbMonths(maNextDate.Month - 1)
      AdvanceWorkday(1, DayIndex)
    Loop
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      Do
        AdvanceWorkday(1, DayIndex)
      Loop Until mbMonths(maNextDate.Month - 1)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Nth Workday Pattern
#Region "Ordinal Pattern"
  ''' <summary>
  ''' Rebuilds from the first of the month NbrMonths ahead, then looks up the Nth or last occurrence
  ''' of Weekday in that month.
  ''' </summary>
  Private Sub AdvanceOrdinalWeekday(ByVal NbrMonths As Integer, ByVal Weekday As Integer, ByVal DayIndex As Integer)
    Dim loDate As New C_DateMethods
    maNextDate = loDate.GetFirstDateInMonth(maNextDate)
    maNextDate = maNextDate.AddMonths(NbrMonths)
    Select Case miNth(DayIndex)
    Case 0
      maNextDate = loDate.GetLastWeekdayInMonth(maNextDate, Weekday)
    Case Else
      maNextDate = loDate.GetNthWeekdayInMonth(maNextDate, Weekday, miNth(DayIndex))
    End Select
  End Sub
  ''' <summary>
  ''' Converts the ordinal selection to a weekday, runs the same start search as the other patterns,
  ''' then passes the weekday on to the chosen progression.
  ''' </summary>
  Private Function GetOrdinalWeekday(ByVal DayIndex As Integer) As List(Of String)
    Dim liWeekday As Integer
    Try
      ' OrdinalSelection minus 2 gives the weekday number. Only results 1 to 7 produce dates; any
      ' other selection returns an empty list.
      liWeekday = meOrdinalSelection - 2
    Catch exAll As Exception
      ' If computing the weekday fails, an empty list is returned before any field is changed.
      Return New List(Of String)
    End Try

    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate.ConvertToSortDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate.ConvertToSortDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth(DayIndex)
      Case 0
        maNextDate = loDate.GetLastWeekdayInMonth(maNextDate, liWeekday)
      Case Else
        maNextDate = loDate.GetNthWeekdayInMonth(maNextDate, liWeekday, miNth(DayIndex))
      End Select
      If loDate.ConvertToSortDate(maNextDate) >= ltStartDate Then
        Exit Do
      End If
      liLoop += 1
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    ' The 1 to 7 check comes after the start search, so that search has already run with the
    ' computed weekday, whatever its value.
    Select Case liWeekday
    Case 1 To 7
      Select Case meMonthlyProgression
      Case M_Enums.MonthlyProgression.EveryNMonths
        Return GetOrdinalWeekdayEveryNMonths(liWeekday, DayIndex)
      Case M_Enums.MonthlyProgression.InOneOrMoreMonths
        Return GetOrdinalWeekdayInOneOrMoreMonths(liWeekday, DayIndex)
      Case Else
        Return New List(Of String)
      End Select
    Case Else
      Return New List(Of String)
    End Select
  End Function
  ''' <summary>
  ''' Steps EveryMMonths months at a time, recomputing the same ordinal weekday in each target
  ''' month, until the text passes the end.
  ''' </summary>
  Private Function GetOrdinalWeekdayEveryNMonths(ByVal Weekday As Integer, ByVal DayIndex As Integer) As List(Of String)
    Dim loDates As New List(Of String)
    Dim loDateMethods As New C_DateMethods
    Dim ltEndDate As String = loDateMethods.ConvertToSortDate(maEndDate)
    Dim ltNextDate As String = loDateMethods.ConvertToSortDate(maNextDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      AdvanceOrdinalWeekday(miEveryMMonths, Weekday, DayIndex)
      ltNextDate = loDateMethods.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
  ''' <summary>
  ''' Same month filtering as the other InOneOrMoreMonths routines, moving one month per
  ''' AdvanceOrdinalWeekday call.
  ''' </summary>
  Private Function GetOrdinalWeekdayInOneOrMoreMonths(ByVal Weekday As Integer, ByVal DayIndex As Integer) As List(Of String)
    Dim loDate As New C_DateMethods
    Do Until mbMonths(maNextDate.Month - 1)
      AdvanceOrdinalWeekday(1, Weekday, DayIndex)
    Loop
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      Do
        AdvanceOrdinalWeekday(1, Weekday, DayIndex)
      Loop Until mbMonths(maNextDate.Month - 1)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Ordinal Pattern
End Class

''' <summary>
''' Holds the settings of a weekly recurrence, a week interval and a weekday number; it generates no
''' dates itself.
''' </summary>
Public Class C_WeeklyPattern
#Region "Member Variables"
  Private miEveryNthWeek As Integer = 0
  Private miWeekdayNumber As Integer = 0
#End Region ' Member Variables
#Region "Properties"
  <XmlElement(ElementName:="Nth")>
  Public Property EveryNthWeek() As Integer
    Get
      Return miEveryNthWeek
    End Get
    Set(ByVal aiValue As Integer)
      miEveryNthWeek = aiValue
    End Set
  End Property
  ''' <summary>
  ''' Read-only, so XmlSerializer leaves it out and only WeekdayNumber is stored.
  ''' </summary>
  Public ReadOnly Property WeekDay() As DayOfWeek
    Get
      ' WeekdayNumber is one-based while DayOfWeek counts Sunday as 0, so 1 gives Sunday and 7
      ' gives Saturday. The default 0 gives -1, which is outside the enum's named values.
      Return miWeekdayNumber - 1
    End Get
  End Property
  <XmlElement(ElementName:="WkD")>
  Public Property WeekdayNumber() As Integer
    Get
      Return miWeekdayNumber
    End Get
    Set(ByVal aiValue As Integer)
      miWeekdayNumber = aiValue
    End Set
  End Property
#End Region ' Properties
End Class

''' <summary>
''' Yearly recurrence in the single month SelectedMonth, stepping EveryYYears years. TypeOfPattern
''' chooses day, workday or ordinal weekday, using one Nth value, and Case 0 uses the GetLast
''' lookups.
''' </summary>
Public Class C_YearlyPattern
#Region "Member Variables"
  Private meOrdinalSelection As M_Enums.OrdinalSelection = M_Enums.OrdinalSelection.None
  Private mePatternType As M_Enums.TypeOfYearlyPattern = M_Enums.TypeOfYearlyPattern.None
  Private miEveryYYears As Integer = 0
  Private miNth As Integer = 0
  ''' <summary>
  ''' Month number compared with Date.Month. The start searches stop only on a match, so it must be
  ''' 1 to 12.
  ''' </summary>
  Private miSelectedMonth As Integer = 0
  Private mtErrorMsg As String = String.Empty
  Private maStartDate As Date
  Private maEndDate As Date
  Private maNextDate As Date
#End Region ' Member Variables
#Region "Methods"
  ''' <summary>
  ''' NthDay and NthWorkday return at once, and the ordinal case returns through loDates; the result
  ''' is the same either way.
  ''' </summary>
  Public Function GetDatesInRange(ByVal StartDate As Date, ByVal EndDate As Date) As List(Of String)
    maStartDate = StartDate
    maEndDate = EndDate
    Dim loDates As List(Of String)
    Select Case mePatternType
    Case M_Enums.TypeOfYearlyPattern.NthDay
      Return GetNthDay()
    Case M_Enums.TypeOfYearlyPattern.NthWorkday
      Return GetNthWorkday()
    Case M_Enums.TypeOfYearlyPattern.Ordinal
      loDates = GetOrdinalWeekday()
    Case Else
      loDates = New List(Of String)
    End Select
    Return loDates
  End Function
#End Region ' Methods
#Region "Properties"
  Public ReadOnly Property AnError() As Boolean
    Get
      Return mtErrorMsg.Length > 0
    End Get
  End Property
  ''' <summary>
  ''' Read-only here, unlike in the monthly pattern, so once EveryYYears writes a message it stays
  ''' for the life of the instance.
  ''' </summary>
  Public ReadOnly Property ErrorMsg() As String
    Get
      Return mtErrorMsg
    End Get
  End Property
  <XmlElement(ElementName:="EYY")>
  Public Property EveryYYears() As Integer
    Get
      Return miEveryYYears
    End Get
    Set(ByVal aiValue As Integer)
      miEveryYYears = aiValue
      If aiValue <= 0 Then
        mtErrorMsg = "Every Y Years must be greater than zero"
      End If
    End Set
  End Property
  <XmlElement(ElementName:="Nth")>
  Public Property NthValue() As Integer
    Get
      Return miNth
    End Get
    Set(ByVal aiValue As Integer)
      miNth = aiValue
    End Set
  End Property
  <XmlElement(ElementName:="OSP")>
  Public Property OrdinalSelectionPattern() As M_Enums.OrdinalSelection
    Get
      Return meOrdinalSelection
    End Get
    Set(ByVal aeValue As M_Enums.OrdinalSelection)
      meOrdinalSelection = aeValue
    End Set
  End Property
  <XmlElement(ElementName:="SMo")>
  Public Property SelectedMonth() As Integer
    Get
      Return miSelectedMonth
    End Get
    Set(ByVal aiValue As Integer)
      miSelectedMonth = aiValue
    End Set
  End Property
  <XmlElement(ElementName:="ToP")>
  Public Property TypeOfPattern() As M_Enums.TypeOfYearlyPattern
    Get
      Return mePatternType
    End Get
    Set(ByVal aeValue As M_Enums.TypeOfYearlyPattern)
      mePatternType = aeValue
    End Set
  End Property
#End Region ' Properties
#Region "Nth Day Pattern"
  ''' <summary>
  ''' Keeps the month and moves NbrYears years. Going through the first of the month avoids starting
  ''' AddYears from a day the target month lacks.
  ''' </summary>
  Private Sub AdvanceDay(ByVal NbrYears As Integer)
    Dim loDate As New C_DateMethods
    Select Case miNth
    Case 0 ' Last day of month
      maNextDate = loDate.GetFirstDateInMonth(maNextDate)
      maNextDate = loDate.GetLastDateInMonth(maNextDate.AddYears(NbrYears))
    Case Else
      ' The day is taken from the pattern each time, so 29 Feb falls on 28 Feb in a common year and
      ' on 29 Feb again in the next leap year.
      maNextDate = loDate.GetFirstDateInMonth(maNextDate).AddYears(NbrYears)
      ' With EveryYYears 2 and Nth 15, 15 Jun 2024 becomes 1 Jun 2024, then 1 Jun 2026, then 15
      ' Jun 2026.
      maNextDate = maNextDate.AddDays(Math.Min(miNth, Date.DaysInMonth(maNextDate.Year, maNextDate.Month)) - 1)
    End Select
  End Sub
  Private Function GetNthDay() As List(Of String)
    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth
      Case 0
        maNextDate = loDate.GetLastDateInMonth(maNextDate)
      Case Else
        maNextDate = loDate.GetNthDayInMonth(maNextDate, miNth)
      End Select
      ' Accepts the first candidate that is on or after the first of StartDate's month and lies in
      ' SelectedMonth. For a start of 15 Mar 2024 and SelectedMonth 2, March through January are
      ' skipped and the search ends in February 2025.
      If loDate(maNextDate) >= ltStartDate Then
        If maNextDate.Month = miSelectedMonth Then
          Exit Do
        End If
      End If
      liLoop += 1
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate(maEndDate)
    Dim ltNextDate As String = loDate(maNextDate)
    ' From here each step stays in SelectedMonth and jumps EveryYYears years, which must be above
    ' zero for the loop to end.
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      AdvanceDay(miEveryYYears)
      ltNextDate = loDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Nth Day Pattern
#Region "Nth Workday Pattern"
  ''' <summary>
  ''' Looks up the workday afresh in the same month NbrYears later, starting from its first day.
  ''' </summary>
  Private Sub AdvanceWorkday(ByVal NbrYears As Integer)
    Dim loDate As New C_DateMethods
    maNextDate = loDate.GetFirstDateInMonth(maNextDate)
    maNextDate = maNextDate.AddYears(NbrYears)
    Select Case miNth
    Case 0
      maNextDate = loDate.GetLastWorkdayInMonth(maNextDate)
    Case Else
      maNextDate = loDate.GetNthWorkdayInMonth(maNextDate, miNth)
    End Select
  End Sub
  ''' <summary>
  ''' Same month-by-month start search as GetNthDay, stopping only in SelectedMonth, then steps
  ''' yearly with AdvanceWorkday.
  ''' </summary>
  Private Function GetNthWorkday() As List(Of String)
    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate.ConvertToSortDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate.ConvertToSortDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth
      Case 0
        maNextDate = loDate.GetLastWorkdayInMonth(maNextDate)
      Case Else
        maNextDate = loDate.GetNthWorkdayInMonth(maNextDate, miNth)
      End Select
      If loDate.ConvertToSortDate(maNextDate) >= ltStartDate Then
        If maNextDate.Month = miSelectedMonth Then
          Exit Do
        End If
      End If
      liLoop += 1
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      AdvanceWorkday(miEveryYYears)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Nth Workday Pattern
#Region "Ordinal Pattern"
  ''' <summary>
  ''' Finds the Nth or last occurrence of Weekday in the same month NbrYears later.
  ''' </summary>
  Private Sub AdvanceOrdinalWeekday(ByVal NbrYears As Integer, ByVal Weekday As Integer)
    Dim loDate As New C_DateMethods
    maNextDate = loDate.GetFirstDateInMonth(maNextDate)
    maNextDate = maNextDate.AddYears(NbrYears)
    Select Case miNth
    Case 0
      maNextDate = loDate.GetLastWeekdayInMonth(maNextDate, Weekday)
    Case Else
      maNextDate = loDate.GetNthWeekdayInMonth(maNextDate, Weekday, miNth)
    End Select
  End Sub
  Private Function GetOrdinalWeekday() As List(Of String)
    Dim liWeekday As Integer
    Try
      ' OrdinalSelection minus 2 gives the weekday number (1 = Sunday), as in the monthly pattern.
      liWeekday = meOrdinalSelection - 2
    Catch exAll As Exception
      ' Returns an empty list before the start search. Unlike in the monthly version, no 1 to 7
      ' check follows.
      Return New List(Of String)
    End Try

    Dim loDate As New C_DateMethods
    Dim ldStart As Date = loDate.GetFirstDateInMonth(maStartDate)
    Dim ltStartDate As String = loDate.ConvertToSortDate(ldStart)

    maNextDate = ldStart
    Dim ltStartMsg As String = loDate.ConvertToSortDate(maStartDate)
    Dim liLoop As Integer = 0
    Do
      Select Case miNth
      Case 0
        maNextDate = loDate.GetLastWeekdayInMonth(maNextDate, liWeekday)
      Case Else
        maNextDate = loDate.GetNthWeekdayInMonth(maNextDate, liWeekday, miNth)
      End Select
      If loDate.ConvertToSortDate(maNextDate) >= ltStartDate Then
        If maNextDate.Month = miSelectedMonth Then
          Exit Do
        End If
      End If
      liLoop += 1
      maNextDate = ldStart.AddMonths(liLoop)
    Loop

    Dim loDates As New List(Of String)
    Dim ltEndDate As String = loDate.ConvertToSortDate(maEndDate)
    Dim ltNextDate As String = loDate.ConvertToSortDate(maNextDate)
    Do Until ltNextDate > ltEndDate
      loDates.Add(ltNextDate)
      ' Each yearly step keeps the weekday computed once above.
      AdvanceOrdinalWeekday(miEveryYYears, liWeekday)
      ltNextDate = loDate.ConvertToSortDate(maNextDate)
    Loop
    Return loDates
  End Function
#End Region ' Ordinal Pattern
End Class
