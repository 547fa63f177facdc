''' <summary>
''' Turns one candidate pay date of an income into a projection item, moving or dropping dates that
''' fall on a weekend or a listed holiday according to the income's OnWeekend setting. Income is set
''' first, along with ProjectionDates and ProjectionHolidays where they are needed. Each
''' GetProjectionIncome call then reports success and, when it returns True, leaves the new item in
''' NewProjectionIncome.
''' </summary>
Public Class C_New_Projection_Income

    Dim moIncome As C_Income
    Dim moProjectionDates As C_Projection_Dates
    Dim moProjectionHolidays As New List(Of String)
    ''' <summary>
    ''' Not cleared when a call returns False, so it can still hold the item from an earlier call.
    ''' </summary>
    Dim moProjectionIncome As C_Projection_Income = Nothing


    Function GetProjectionIncome(ByVal NextPayDate As Date) As Boolean
        Dim [cDate] As New C_Date
        Dim bResult As Boolean = False
        Dim bTryWorkDay As Boolean = False


        [cDate].BaseDate = NextPayDate

        If [cDate].IsOnSaturday OrElse [cDate].IsOnSunday OrElse moProjectionHolidays.Contains([cDate].SortDateString) Then
            Select Case moIncome.OnWeekend
                Case M_Enums.OnWeekendAction.ThatDay
                    ' No adjustment, default is to proceed with projection
                Case M_Enums.OnWeekendAction.NotReceived
                    ' Income adjustments do not apply
                    Exit Function
                Case M_Enums.OnWeekendAction.WorkdayAfter
                    [cDate] = AdjustForHoliday([cDate], 1)
                    bTryWorkDay = True
                Case M_Enums.OnWeekendAction.WorkdayBefore
                    [cDate] = AdjustForHoliday([cDate], -1)
                    bTryWorkDay = True
                Case Else
            End Select
        End If

        ' Only a date that was moved to a workday is checked against the income range; a date kept
        ' as it is goes through unchecked.
        If bTryWorkDay = False OrElse moProjectionDates.DateInIncomeRange([cDate]) Then
            moProjectionIncome = New C_Projection_Income
            moProjectionIncome.ReceiptDate = [cDate].BaseDate
            moProjectionIncome.ReceiptAmount = moIncome.NormalAmount
            moProjectionIncome.IncomeKey = moIncome.Key
            moProjectionIncome.Description = moIncome.Name
            bResult = True
        End If


        Return bResult
    End Function

    WriteOnly Property Income As C_Income
        Set(value As C_Income)
            moIncome = value
        End Set
    End Property

    ReadOnly Property NewProjectionIncome As C_Projection_Income
        Get
            Return moProjectionIncome
        End Get
    End Property

    WriteOnly Property ProjectionDates As C_Projection_Dates
        Set(value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property

    WriteOnly Property ProjectionHolidays As List(Of String)
        Set(value As List(Of String))
            moProjectionHolidays = value
        End Set
    End Property

    ''' <summary>
    ''' Steps at least one day in the given direction and keeps stepping while the day is a listed
    ''' holiday or not a workday, changing the C_Date it was given. For example, a Saturday with +1
    ''' moves past Sunday to Monday, or on to Tuesday if Monday is a holiday.
    ''' </summary>
    Private Function AdjustForHoliday(IncomeDate As C_Date, AdjAmount As Integer) As C_Date
        ' This function does not belong in this class
        Do
            IncomeDate.AddDays(AdjAmount)
        Loop While moProjectionHolidays.Contains(IncomeDate.SortDateString) OrElse IncomeDate.IsWorkday = False

        Return IncomeDate

    End Function

End Class
