' Produces a run of dates one pay interval apart, starting with FirstDate. The interval is given
' as a yearly count: 1, 2, 4, 6, 12, 24, 26, 52 or 365. The constructor sets the base one interval
' before FirstDate, so the first read of NextDate returns FirstDate itself. Each later read moves
' the stored base forward, so every read changes the object's state. Monthly steps snap to month
' end, or back to the original day, through CheckForEOM.
Option Strict On

Public Class C_AdvanceDate

    Private Enum IntervalType
        Days
        Months
        Years
        SemiMonthly         '   (24 - semi-monthly)
        None
    End Enum

    Private mbEndOfMonth As Boolean = False
    Private mbUseBaseDate As Boolean = True
    ''' <summary>
    ''' Running base date: one interval before the next result, or for semi-monthly runs the anchor
    ''' the other half-month date is taken from.
    ''' </summary>
    Private mdBaseDate As Date
    Private mdNewDate As Date
    ''' <summary>
    ''' Day of FirstDate. Monthly steps return to it after a short month clamps the date, for
    ''' example Jan 30, Feb 28, Mar 30.
    ''' </summary>
    Private miEOM_Day As Integer = 0
    Private miIntervalAmount As Integer = 0
    Private miInterval As Integer = 0
    Private moIntervalType As IntervalType = IntervalType.None

    Sub New(FirstDate As Date, Interval As Single)

        miInterval = CInt(Interval)

        ' Semi-monthly setup. For day 10, the base is the 10th of the previous month and the month
        ' branch runs first. For day 20, the base is the 5th and the 15-day branch runs first. For
        ' day 31, the base is the 15th, and the first step lands on the 30th before the month-end
        ' snap.
        If miInterval = 24 Then
            Select Case FirstDate.Day
                Case 1 To 15
                    mdBaseDate = FirstDate.AddMonths(-1)
                    mbUseBaseDate = True
                Case 16 To 30
                    mdBaseDate = FirstDate.AddDays(-15)
                    mbUseBaseDate = False
                Case Else
                    mdBaseDate = FirstDate.AddDays(-16)
                    mbUseBaseDate = False
            End Select

        Else
            mdBaseDate = FirstDate
        End If

        ' Codes not listed here leave the type as None, and NextDate then changes no state.
        Select Case miInterval      '   Subtract so can use the first date
            Case 1              '   (1 - annually)
                moIntervalType = IntervalType.Years
                miIntervalAmount = 1
            Case 2              '   (2 - semi-annually)
                moIntervalType = IntervalType.Months
                miIntervalAmount = 6
            Case 4              '   (4 - quarterly)
                moIntervalType = IntervalType.Months
                miIntervalAmount = 3
            Case 6              '   (6 - bi-monthly)
                moIntervalType = IntervalType.Months
                miIntervalAmount = 2
            Case 12             '   (12 - monthly)
                moIntervalType = IntervalType.Months
                miIntervalAmount = 1
            Case 24             '   (24 - semi-monthly)
                moIntervalType = IntervalType.SemiMonthly
                miIntervalAmount = 15
            Case 26             '   (26 - bi-weekly)
                moIntervalType = IntervalType.Days
                miIntervalAmount = 14
            Case 52             '   (52 - weekly)
                moIntervalType = IntervalType.Days
                miIntervalAmount = 7
            Case 365            '   (365 - daily)
                moIntervalType = IntervalType.Days
                miIntervalAmount = 1
        End Select

        ' Semi-monthly is skipped here because its base was already set back above.
        Select Case moIntervalType
            Case IntervalType.Days
                mdBaseDate = mdBaseDate.AddDays(-miIntervalAmount)
            Case IntervalType.Months
                mdBaseDate = mdBaseDate.AddMonths(-miIntervalAmount)
            Case IntervalType.Years
                mdBaseDate = mdBaseDate.AddYears(-miIntervalAmount)
        End Select

        Dim oDateMethods As New C_DateMethods
        Dim dLastDate As Date = oDateMethods.GetLastDateInMonth(FirstDate)
        miEOM_Day = FirstDate.Day
        ' A FirstDate on the last day of its month makes every monthly step land on month end: Jan
        ' 31, Feb 28, Mar 31.
        If miEOM_Day = dLastDate.Day Then mbEndOfMonth = True

    End Sub

    Public ReadOnly Property NextDate() As Date
        Get
            Select Case moIntervalType
                Case IntervalType.Days
                    mdNewDate = mdBaseDate.AddDays(miIntervalAmount)
                    mdBaseDate = mdNewDate
                Case IntervalType.Months
                    mdNewDate = mdBaseDate.AddMonths(miIntervalAmount)
                    mdNewDate = CheckForEOM(mdNewDate)
                    mdBaseDate = mdNewDate
                Case IntervalType.Years
                    mdNewDate = mdBaseDate.AddYears(miIntervalAmount)
                    mdBaseDate = mdNewDate
                ' Alternates between two branches. One adds a month to the base and returns it.
                ' The other returns base plus 15 days, pulled back to month end if it spills into
                ' the next month, and does not move the base. Example: Jan 10 gives Jan 10, Jan
                ' 25, Feb 10, Feb 25.
                Case IntervalType.SemiMonthly
                    Select Case mbUseBaseDate
                        Case True
                            mdBaseDate = mdBaseDate.AddMonths(1)
                            mdNewDate = mdBaseDate
                        Case False
                            Dim iMonth As Integer = mdBaseDate.Month
                            mdNewDate = mdBaseDate.AddDays(miIntervalAmount)
                            If mdNewDate.Month > iMonth Then
                                While mdNewDate.Month <> iMonth
                                    mdNewDate = mdNewDate.AddDays(-1)
                                End While
                            ElseIf miEOM_Day > 15 Then
                                ' Only a remembered day from the second half applies here.
                                mdNewDate = CheckForEOM(mdNewDate)
                            End If
                    End Select
                    mbUseBaseDate = Not (mbUseBaseDate)
            End Select
            Return mdNewDate
        End Get
    End Property

    ''' <summary>
    ''' Month end wins when mbEndOfMonth is set. Otherwise the remembered day is rebuilt only if it
    ''' fits in NewDate's month, so a 30th stays clamped to Feb 28.
    ''' </summary>
    Private Function CheckForEOM(NewDate As Date) As Date

        Dim bClassProc As Boolean = True
        Dim oDates As New C_DateMethods
        Dim dLastDate As Date = oDates.GetLastDateInMonth(NewDate)

        Select Case mbEndOfMonth
            Case bClassProc
                NewDate = dLastDate
            Case Else
                If miEOM_Day > 0 AndAlso miEOM_Day <= dLastDate.Day Then
                    NewDate = oDates.BuildDate(NewDate.Month.ToString, miEOM_Day.ToString, NewDate.Year.ToString)
                End If
        End Select

        Return NewDate

    End Function

End Class
