''' <summary>
''' Turns form controls or plain values into weekly, yearly and daily pattern objects, and turns
''' those patterns back into readable "happens on" text. The two builder classes read radio buttons,
''' combo box tags and numeric inputs, copy them into a new pattern object, and expose that object
''' along with any error it reports. C_Pattern_Interpreter keeps its text in one field that each
''' Interpret call rebuilds or extends. When InterpretYearly is asked for a holiday, it also works
''' out the actual date or dates for a given year and keeps them for the HolidayDates properties.
''' C_DailyPattern checks its values as they are set and records the last failure as an error
''' message.
''' </summary>
Public Class C_Build_Weekly_Pattern
    Private moWP As C_WeeklyPattern

    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal GrpWeekly As GroupBox)
        moWP = New C_WeeklyPattern
        With moWP
            .EveryNthWeek = EveryNWeeks
            ' Only the group box's direct RadioButton children are read, in tab order, so a
            ' button's place in that order becomes its weekday number. For example, if the third
            ' button by TabIndex is checked, WeekdayNumber becomes 3. If none is checked,
            ' WeekdayNumber keeps whatever C_WeeklyPattern set it to.
            Dim LRdoButtonsOrder = From rBtn As RadioButton In GrpWeekly.Controls.OfType(Of RadioButton)() Order By rBtn.TabIndex
            Dim lWeekNbr As Integer = 0
            For Each lRadBtn As RadioButton In LRdoButtonsOrder
                lWeekNbr += 1
                If lRadBtn.Checked Then
                    .WeekdayNumber = lWeekNbr
                    Exit For
                End If
            Next
        End With
    End Sub

    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal TabWeekly As TabPage)
        moWP = New C_WeeklyPattern
        With moWP
            .EveryNthWeek = EveryNWeeks
            ' Same tab-order numbering as the GroupBox overload, but it reads the radio buttons
            ' placed directly on a tab page.
            Dim LRdoButtonsOrder = From rBtn As RadioButton In TabWeekly.Controls.OfType(Of RadioButton)() Order By rBtn.TabIndex
            Dim lWeekNbr As Integer = 0
            For Each lRadBtn As RadioButton In LRdoButtonsOrder
                lWeekNbr += 1
                If lRadBtn.Checked Then
                    .WeekdayNumber = lWeekNbr
                    Exit For
                End If
            Next
        End With
    End Sub

    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal Weekday As DayOfWeek)
        moWP = New C_WeeklyPattern
        With moWP
            .EveryNthWeek = EveryNWeeks
            ' DayOfWeek counts Sunday as 0 through Saturday as 6, so adding 1 gives the 1-based
            ' number the other overloads produce. For example, DayOfWeek.Wednesday (3) becomes 4.
            .WeekdayNumber = Weekday + 1
        End With
    End Sub
    ''' <summary>
    ''' Hands back the builder's own pattern object, so any change made through it changes the
    ''' object the builder holds.
    ''' </summary>
    Public ReadOnly Property WeeklyPattern As C_WeeklyPattern
        Get
            WeeklyPattern = moWP
        End Get
    End Property
End Class
Public Class C_Build_Yearly_Pattern
    Private moYP As C_YearlyPattern
    Public Sub New(ByRef rdoDayInTheMonth As RadioButton, ByRef rdoWorkdayInTheMonth As RadioButton, ByRef cmbDayInMonth As ComboBox, ByRef cmbWorkdayInMonth As ComboBox, ByRef cmbWeekInTheMonth As ComboBox, ByRef cmbDayOfWeek As ComboBox, ByRef cmbMonth As ComboBox, ByRef nudEveryYYears As NumericUpDown)
        moYP = New C_YearlyPattern
        Dim lCmbMethods As New C_ComboboxMethods
        ' The first checked radio button decides the pattern type; if neither is checked, the
        ' pattern is treated as Ordinal. Every value comes from the selected combo item's tag, not
        ' its text.
        If rdoDayInTheMonth.Checked Then
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.NthDay
            moYP.NthValue = lCmbMethods.ComboboxItemTagAsInteger(cmbDayInMonth)
        ElseIf rdoWorkdayInTheMonth.Checked Then
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.NthWorkday
            moYP.NthValue = lCmbMethods.ComboboxItemTagAsInteger(cmbWorkdayInMonth)
        Else
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.Ordinal
            moYP.NthValue = lCmbMethods.ComboboxItemTagAsInteger(cmbWeekInTheMonth)
            Dim liDayOfWeek As Integer = lCmbMethods.ComboboxItemTagAsInteger(cmbDayOfWeek)
            ' The day-of-week tag is stored as the ordinal selection. The interpreter reads it
            ' either as Day, Weekday or WeekendDay, or as a value two above a weekday number.
            moYP.OrdinalSelectionPattern = liDayOfWeek
        End If
        ' Month and year interval are set in every branch, after the type-specific values.
        moYP.SelectedMonth = lCmbMethods.ComboboxItemTagAsInteger(cmbMonth)
        ' The NumericUpDown value is a Decimal and is converted on assignment to EveryYYears.
        moYP.EveryYYears = nudEveryYYears.Value
    End Sub
    ''' <summary>
    ''' Callers should check this after construction, because the yearly pattern records any problem
    ''' with the values it was given.
    ''' </summary>
    Public ReadOnly Property AnError As Boolean
        Get
            AnError = moYP.AnError
        End Get
    End Property
    Public ReadOnly Property ErrorMsg As String
        Get
            ErrorMsg = moYP.ErrorMsg
        End Get
    End Property
    Public ReadOnly Property YearlyPattern As C_YearlyPattern
        Get
            YearlyPattern = moYP
        End Get
    End Property
End Class
Public Class C_Pattern_Interpreter
    'Created to carve up the Application's pattern interpreting into more manageable sections. 
    Private mtHappensOn As String
    ''' <summary>
    ''' Filled only by InterpretYearly when Holiday is True. Until then it holds no array, so the
    ''' HolidayDates properties rely on that call having been made first.
    ''' </summary>
    Private maHolidayDates() As Date
    Public Sub New()
        mtHappensOn = String.Empty
    End Sub
    ''' <summary>
    ''' Replaces the current text entirely. If the pattern type is neither case below, the text is
    ''' left as it was.
    ''' </summary>
    Public Sub InterpretDaily(ByVal Pattern As C_DailyPattern)
        Dim liCount As Integer
        Select Case Pattern.TypeOfPattern
            Case M_Enums.TypeOfDailyPattern.EveryNDays
                mtHappensOn = "Every "
                Select Case Pattern.EveryNDays
                    Case 1
                        mtHappensOn &= "day"
                    Case Else
                        mtHappensOn &= Pattern.EveryNDays.ToString & " days"
                End Select

            Case M_Enums.TypeOfDailyPattern.OnDaysOfWeek
                mtHappensOn = "Occurs weekly on "
                Dim lDateMethods As New C_DateProperties
                ' Index i of DaysOfWeek is shown as weekday abbreviation i + 1. For example, if
                ' only indexes 1 and 3 are set, this gives abbreviations 2 and 4, each followed by
                ' ", ".
                For liCount = 0 To Pattern.DaysOfWeek.GetUpperBound(0)
                    If Pattern.DaysOfWeek(liCount) Then
                        mtHappensOn &= lDateMethods.WeekdayNameAbbrev(liCount + 1) & ", "
                    End If
                Next
                ' Strips the trailing ", " left after the last selected day.
                mtHappensOn = mtHappensOn.Substring(0, mtHappensOn.Length - 2)
        End Select
    End Sub
    Public Sub InterpretWeekly(ByVal Pattern As C_WeeklyPattern)
        mtHappensOn = "Every "
        ' For example, 2 weeks with WeekdayNumber 3 gives "Every 2 weeks on " followed by
        ' WeekdayName(3).
        Select Case Pattern.EveryNthWeek
            Case 1
                mtHappensOn &= "week"
            Case Else
                mtHappensOn &= Pattern.EveryNthWeek.ToString & " weeks"
        End Select
        Dim lDateProperties As New C_DateProperties
        mtHappensOn &= " on " & lDateProperties.WeekdayName(Pattern.WeekdayNumber)
    End Sub
    ''' <summary>
    ''' DayIndex selects which NthValue entry to describe. An NthValue of 0 means "last".
    ''' </summary>
    Public Sub InterpretMonthly(ByVal Pattern As C_MonthlyPattern, ByVal DayIndex As Integer)
        Dim lDateProperties As New C_DateProperties
        Dim lsNthString As String
        Dim liNthValue As Integer, liCount As Integer
        Select Case Pattern.TypeOfPattern
            ' Unlike the other cases, NthDay adds to any text already present. It puts ", "
            ' between entries and writes "last" in lower case when it is not first. For example, a
            ' second call with 0 turns "1st day " into "1st day , last day ".
            Case M_Enums.TypeOfMonthlyPattern.NthDay
                lsNthString = String.Empty
                liNthValue = Pattern.NthValue(DayIndex)
                If liNthValue = 0 Then
                    If mtHappensOn.Length <= 0 Then
                        lsNthString = "Last "
                    Else
                        lsNthString = "last "
                    End If
                Else
                    lsNthString = lDateProperties.OrdinalNumber(Pattern.NthValue(DayIndex)) & " "
                End If
                lsNthString &= "day"
                If mtHappensOn.Length <= 0 Then
                    mtHappensOn = lsNthString
                Else
                    mtHappensOn &= ", " & lsNthString
                End If
                mtHappensOn &= " "
            ' NthWorkday and Ordinal replace the text instead of adding to it.
            Case M_Enums.TypeOfMonthlyPattern.NthWorkday
                liNthValue = Pattern.NthValue(DayIndex)
                If liNthValue = 0 Then
                    mtHappensOn = "Last "
                Else
                    mtHappensOn = lDateProperties.OrdinalNumber(Pattern.NthValue(DayIndex)) & " "
                End If
                mtHappensOn &= "workday "
            Case M_Enums.TypeOfMonthlyPattern.Ordinal
                liNthValue = Pattern.NthValue(DayIndex)
                If liNthValue = 0 Then
                    mtHappensOn = "Last "
                Else
                    mtHappensOn = lDateProperties.OrdinalNumber(Pattern.NthValue(DayIndex)) & " "
                End If
                Select Case Pattern.OrdinalSelectionPattern
                    Case M_Enums.OrdinalSelection.Day
                        mtHappensOn &= "day "
                    Case M_Enums.OrdinalSelection.Weekday
                        mtHappensOn &= "weekday "
                    Case M_Enums.OrdinalSelection.WeekendDay
                        mtHappensOn &= "weekend day "
                    Case Else
                        ' Values other than Day, Weekday and WeekendDay are taken as two above the
                        ' weekday number WeekdayName expects.
                        mtHappensOn &= lDateProperties.WeekdayName(Pattern.OrdinalSelectionPattern - 2) & " "
                End Select
        End Select
        ' The month part is added on every call, whichever day case ran.
        Select Case Pattern.MonthlyProgressionPattern
            Case M_Enums.MonthlyProgression.EveryNMonths
                mtHappensOn &= "every "
                Select Case Pattern.EveryMMonths
                    Case 1
                        mtHappensOn &= "month"
                    Case Else
                        mtHappensOn &= Pattern.EveryMMonths.ToString & " months"
                End Select
            Case M_Enums.MonthlyProgression.InOneOrMoreMonths
                mtHappensOn &= "in "
                For liCount = 0 To Pattern.Months.GetUpperBound(0)
                    If Pattern.Months(liCount) Then
                        mtHappensOn &= lDateProperties.MonthNameAbbrev(liCount + 1) & ", "
                    End If
                Next
                ' Strips the trailing ", " after the last selected month abbreviation.
                mtHappensOn = mtHappensOn.Substring(0, mtHappensOn.Length - 2)
        End Select
    End Sub
    ''' <summary>
    ''' Always rebuilds the description from scratch. With Holiday set, it also finds the day in
    ''' SelectedMonth for ForYear. It then moves that year forward to a year that lines up with
    ''' BaseHolidayYear's cycle, and finally fills maHolidayDates with NumberDays dates. These are
    ''' moved off weekends when OKOnWeekend is False.
    ''' </summary>
    Public Sub InterpretYearly(ByVal Pattern As C_YearlyPattern, Optional ByVal Holiday As Boolean = False, Optional ByVal NumberDays As Integer = 1, Optional ByVal OKOnWeekend As Boolean = True, Optional ByVal ForYear As Integer = 0, Optional ByVal BaseHolidayYear As Integer = 0)
        'BaseHolidayYear is the year in which the RecurringHolidayDatapoint was created.
        'While ForYear is the year for which the "holiday" date is being requested.
        Dim lDateProperties As New C_DateProperties, liTemp As Integer
        Dim lDateMethods As New C_DateMethods
        Dim lDate As New C_Date
        Dim liMonthNbr As Integer = Pattern.SelectedMonth
        ' liDay starts as the month's last day, which is what the "Last" cases keep.
        ' Date.DaysInMonth accepts only years 1 to 9999, so when ForYear is left at 0 the current
        ' year stands in.
        Dim liDay As Integer = Date.DaysInMonth(If(ForYear > 0, ForYear, Date.Today.Year), liMonthNbr)
        Select Case Pattern.TypeOfPattern
            Case M_Enums.TypeOfYearlyPattern.NthDay
                Select Case Pattern.NthValue
                    Case 0
                        mtHappensOn = "Last "
                    Case Else
                        mtHappensOn = lDateProperties.OrdinalNumber(Pattern.NthValue) & " "
                        If Holiday Then
                            ' For a plain "Nth day", the day of the month is simply N; "Last"
                            ' keeps the month-end value set above.
                            liDay = Pattern.NthValue
                        End If
                End Select
                mtHappensOn &= "day "

            Case M_Enums.TypeOfYearlyPattern.NthWorkday
                Select Case Pattern.NthValue
                    Case 0
                        mtHappensOn = "Last "
                        If Holiday Then
                            ' Starts at the month's last day and steps back one day at a time
                            ' until C_Date reports a workday.
                            lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, liDay.ToString, ForYear.ToString)
                            Do Until lDate.IsWorkday
                                lDate.AddDays(-1 * 1)
                            Loop
                            liDay = lDate.BaseDate.Day
                        End If
                    Case Else
                        mtHappensOn = lDateProperties.OrdinalNumber(Pattern.NthValue) & " "
                        If Holiday Then
                            ' Counts workdays from the 1st until the Nth one is reached. For
                            ' example, with N = 2 and the 1st and 2nd both workdays, the count
                            ' drops to 1 on the 1st, the date moves on, and the count drops to 0
                            ' on the 2nd, so the day is 2.
                            lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, "1", ForYear.ToString)
                            liTemp = Pattern.NthValue
                            Do
                                If lDate.IsWorkday Then
                                    liTemp -= 1
                                End If
                                ' The date moves only while workdays are still owed, so the loop
                                ' ends sitting on the Nth workday itself.
                                If liTemp > 0 Then lDate.AddDays(1)
                            Loop Until liTemp <= 0
                            liDay = lDate.BaseDate.Day
                        End If
                End Select
                mtHappensOn &= "workday "

            Case M_Enums.TypeOfYearlyPattern.Ordinal
                Select Case Pattern.NthValue
                    Case 0
                        mtHappensOn = "Last "
                    Case Else
                        mtHappensOn = lDateProperties.OrdinalNumber(Pattern.NthValue) & " "
                End Select
                Select Case Pattern.OrdinalSelectionPattern
                    Case M_Enums.OrdinalSelection.Day
                        mtHappensOn &= "day "
                        If Holiday Then
                            If Pattern.NthValue > 0 Then
                                ' With "last day", liDay already holds the month's final day.
                                liDay = Pattern.NthValue
                            End If
                        End If
                    Case M_Enums.OrdinalSelection.Weekday
                        mtHappensOn &= "weekday "
                        If Holiday Then
                            If Pattern.NthValue > 0 Then
                                ' Same forward count of workdays as the NthWorkday case. Exit Do
                                ' comes before AddDays so the Nth workday is not passed.
                                lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, "1", ForYear.ToString)
                                liTemp = Pattern.NthValue
                                Do
                                    If lDate.IsWorkday Then liTemp -= 1
                                    If liTemp <= 0 Then Exit Do
                                    lDate.AddDays(1)
                                Loop
                            Else
                                lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, liDay.ToString, ForYear.ToString)
                                Do Until lDate.IsWorkday
                                    lDate.AddDays(-1 * 1)
                                Loop
                            End If
                            liDay = lDate.BaseDate.Day
                        End If
                    Case M_Enums.OrdinalSelection.WeekendDay
                        mtHappensOn &= "weekend day "
                        If Holiday Then
                            liTemp = Pattern.NthValue
                            If liTemp = 0 Then
                                lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, liDay.ToString, ForYear.ToString)
                                ' The reverse of the workday search: steps back from month end
                                ' while the date is a workday, stopping on the last non-workday.
                                Do While lDate.IsWorkday
                                    lDate.AddDays(-1 * 1)
                                Loop
                                liDay = lDate.BaseDate.Day
                            Else
                                lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, "1", ForYear.ToString)
                                ' Counts days that are not workdays from the 1st until the Nth
                                ' such day.
                                Dim liCount As Integer = Pattern.NthValue
                                Do
                                    If Not lDate.IsWorkday Then liCount -= 1
                                    If liCount <= 0 Then Exit Do
                                    lDate.AddDays(1)
                                Loop
                                liDay = lDate.BaseDate.Day
                            End If
                        End If
                    Case Else
                        ' Turns the stored selection into a weekday number, used both for the name
                        ' and for the Nth-weekday lookup.
                        liTemp = Pattern.OrdinalSelectionPattern - 2
                        mtHappensOn &= lDateProperties.WeekdayName(liTemp) & " "
                        If Holiday Then
                            lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, "1", ForYear.ToString)
                            ' NthValue is passed as given, including 0 for "last", and its
                            ' handling is left to GetNthWeekdayInMonth.
                            liDay = lDateMethods.GetNthWeekdayInMonth(lDate.BaseDate, liTemp, Pattern.NthValue).Day
                        End If
                End Select

        End Select

        mtHappensOn &= "in " & lDateProperties.MonthName(Pattern.SelectedMonth) & " "

        mtHappensOn &= "every "
        Select Case Pattern.EveryYYears
            Case 1
                mtHappensOn &= "year"
            Case Else
                mtHappensOn &= Pattern.EveryYYears.ToString & " years"
                ' Moves ForYear to the nearest cycle year at or after it when it follows the base
                ' year. When it precedes the base year, ForYear is moved forward by the remainder
                ' instead. For example, with every 3 years, base year B and ForYear B + 5, the
                ' remainder 2 moves ForYear to B + 6. With ForYear B − 5, the remainder 2 moves it
                ' to B − 3.
                If Holiday AndAlso BaseHolidayYear <> ForYear Then
                    Dim liDiff As Integer = 0
                    If ForYear < BaseHolidayYear Then
                        liDiff = (BaseHolidayYear - ForYear) Mod Pattern.EveryYYears
                        ForYear += liDiff
                    Else
                        liDiff = (ForYear - BaseHolidayYear) Mod Pattern.EveryYYears
                        If liDiff > 0 Then ForYear += (Pattern.EveryYYears - liDiff)
                    End If
                    If liDiff > 0 Then
                        ' The day found above belongs to the requested year, so the whole pattern
                        ' is worked out again for the shifted year.
                        InterpretYearly(Pattern, Holiday, NumberDays, OKOnWeekend, ForYear, ForYear)
                        Exit Sub
                    End If
                End If
        End Select

        If Holiday Then
            ' liDay was found for the original ForYear and the month's own length, and is reused
            ' here with the possibly shifted year.
            lDate.BaseDate = lDateMethods.BuildDate(liMonthNbr.ToString, liDay.ToString, ForYear.ToString)
            Select Case NumberDays
                Case 1
                    ' For a single day, a Saturday moves back to Friday and a Sunday forward to
                    ' Monday.
                    If Not OKOnWeekend Then
                        mtHappensOn &= " (Friday or Monday also for weekends)"
                        If lDate.IsOnSaturday Then
                            lDate.AddDays(-1)
                        ElseIf lDate.IsOnSunday Then
                            lDate.AddDays(1)
                        End If
                    End If
                    ReDim maHolidayDates(0)
                    maHolidayDates(0) = lDate.BaseDate
                Case Else
                    'lasts more than 1 day. Assuming it only goes to weekend days. Nothing else really makes sense.
                    mtHappensOn &= " (Lasts " & NumberDays.ToString & " days"
                    If Not OKOnWeekend Then mtHappensOn &= ". Friday or Monday also for weekends."
                    mtHappensOn &= ")"
                    ' One slot per day. With NumberDays 0 the array is empty and the loop below
                    ' does not run.
                    ReDim maHolidayDates(NumberDays - 1)
                    Dim liCount As Integer
                    For liCount = 1 To NumberDays
                        If OKOnWeekend Then
                            maHolidayDates(liCount - 1) = lDate.BaseDate
                            lDate.AddDays(1)
                        Else
                            ' Weekend days are replaced as the loop goes. For example, two days
                            ' starting on a Saturday store Friday. The date then jumps to Sunday,
                            ' which is stored as Monday, giving Friday and Monday.
                            If lDate.IsOnSunday Then
                                lDate.AddDays(1)
                                maHolidayDates(liCount - 1) = lDate.BaseDate
                                lDate.AddDays(1)
                            ElseIf lDate.IsOnSaturday Then
                                ' Only a Saturday on the first day moves back to Friday. A later
                                ' Saturday skips ahead to Monday.
                                If liCount = 1 Then
                                    lDate.AddDays(-1)
                                    maHolidayDates(liCount - 1) = lDate.BaseDate
                                    lDate.AddDays(2)
                                Else
                                    lDate.AddDays(2)
                                    maHolidayDates(liCount - 1) = lDate.BaseDate
                                    lDate.AddDays(1)
                                End If
                            Else
                                maHolidayDates(liCount - 1) = lDate.BaseDate
                                lDate.AddDays(1)
                            End If
                        End If
                    Next
            End Select
        End If
    End Sub
    Public ReadOnly Property HolidayDates As Date()
        Get
            HolidayDates = maHolidayDates
        End Get
    End Property
    Public ReadOnly Property HolidayDates(ByVal StartDate As Date, ByVal EndDate As Date) As Date()
        Get
            Dim lDate As New C_Date
            ' Starts empty with upper bound −1, so the first ReDim Preserve makes index 0. It
            ' grows by one slot for each kept date, and dates stay in their stored order.
            Dim laHolDate() As Date = {}
            For Each ldtDate As Date In maHolidayDates
                lDate.BaseDate = ldtDate
                ' A date is kept when C_Date's default property returns True for the given start
                ' and end dates.
                If lDate(StartDate, EndDate) Then
                    ReDim Preserve laHolDate(laHolDate.GetUpperBound(0) + 1)
                    laHolDate(laHolDate.GetUpperBound(0)) = ldtDate
                End If
            Next
            HolidayDates = laHolDate
        End Get
    End Property

    Public ReadOnly Property HappensOn As String
        Get
            HappensOn = mtHappensOn
        End Get
    End Property
End Class
Public Class C_BlankPattern
    Private mtDummy As String
    Public Sub New()
        mtDummy = String.Empty
    End Sub
    Public Property Dummy As String
        Get
            Dummy = mtDummy
        End Get
        Set(value As String)
            mtDummy = value
        End Set
    End Property
End Class
''' <summary>
''' Holds a daily pattern, either every N days or a set of weekdays, with the short XML element
''' names used when it is serialized.
''' </summary>
Public Class C_DailyPattern
    Private miEveryNDays As Integer
    Private mbDaysOfWeek() As Boolean
    Private mePatternType As M_Enums.TypeOfDailyPattern
    Private mtErrorMsg As String
    Public Sub New()
        miEveryNDays = 0
        mePatternType = M_Enums.TypeOfDailyPattern.None
        mtErrorMsg = String.Empty
        ' Seven slots, indexes 0 to 6, all starting unselected. SelectedDays returns these same
        ' 0-based indexes.
        ReDim mbDaysOfWeek(6)
        For liCount As Integer = 0 To 6
            mbDaysOfWeek(liCount) = False
        Next
    End Sub
    Public ReadOnly Property AnError As Boolean
        Get
            ' True whenever a message has been recorded. Setting a valid value later does not
            ' clear it; only the ErrorMsg setter can.
            AnError = mtErrorMsg.Length > 0
        End Get
    End Property
    <Xml.Serialization.XmlElement(ElementName:="DoW")> Public Property DaysOfWeek As Boolean()
        Get
            DaysOfWeek = mbDaysOfWeek
        End Get
        Set(value As Boolean())
            ' Copies into the existing seven-slot array rather than taking over the caller's
            ' array. The incoming array therefore must fit within seven entries.
            value.CopyTo(mbDaysOfWeek, 0)
            ' The "no weekday chosen" check applies only while EveryNDays is zero or less. Setting
            ' a positive EveryNDays first therefore skips it.
            If miEveryNDays <= 0 Then
                Dim lbSomethingSet As Boolean = False
                For Each lbValue As Boolean In mbDaysOfWeek
                    If lbValue Then
                        lbSomethingSet = True
                        Exit For
                    End If
                Next
                If Not lbSomethingSet Then
                    mtErrorMsg = "At least one weekday must be selected"
                End If
            End If
        End Set
    End Property
    Public Property ErrorMsg As String
        Get
            ErrorMsg = mtErrorMsg
        End Get
        Set(value As String)
            mtErrorMsg = value
        End Set
    End Property
    <Xml.Serialization.XmlElement(ElementName:="NDy")> Public Property EveryNDays As Integer
        Get
            EveryNDays = miEveryNDays
        End Get
        Set(value As Integer)
            miEveryNDays = value
            ' Zero or a negative value is still stored, but an error message is recorded alongside
            ' it.
            If value <= 0 Then
                mtErrorMsg = "Every N Days must be greater than zero"
            End If
        End Set
    End Property
    Public ReadOnly Property SelectedDays As List(Of Integer)
        Get
            Dim lDays As New List(Of Integer)
            For liCount As Integer = 0 To mbDaysOfWeek.GetUpperBound(0)
                If mbDaysOfWeek(liCount) Then lDays.Add(liCount)
            Next
            Return lDays
        End Get
    End Property
    <Xml.Serialization.XmlElement(ElementName:="ToP")> Public Property TypeOfPattern As M_Enums.TypeOfDailyPattern
        Get
            TypeOfPattern = mePatternType
        End Get
        Set(value As M_Enums.TypeOfDailyPattern)
            mePatternType = value
        End Set
    End Property
End Class
