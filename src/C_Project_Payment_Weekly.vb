''' <summary>
''' Projects a bill with a weekly pattern, paid on one weekday every N weeks, into payments inside
''' the projection window. The first payment weekday on or after the bill start anchors the series.
''' If that anchor is before the window, an estimated occurrence count lets the walk jump near the
''' window and still honour an OccursNTimes limit. After building, past-due payments are removed and
''' an optional lead time shifts dates earlier. Bill and ProjectionDates must be set before
''' DoProjection.
''' </summary>
Public Class C_Project_Payment_Weekly

    Private moPayment As C_Bill
    Private moNewProjectionPayment As New C_New_Projection_Payment
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionPayments As New C_Projection_Payments
    Private moProjectionHolidays As New List(Of String)

    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

        If moPayment.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate.SortDateString Then

            Dim loCalculateHolidays As New C_Get_Holidays(moPayment, moProjectionDates)
            moProjectionHolidays = loCalculateHolidays.ProjectionHolidays
            loCalculateHolidays = Nothing

            With moNewProjectionPayment
                .Bill = moPayment
                .ProjectionDates = moProjectionDates
                .ProjectionHolidays = moProjectionHolidays
            End With

            BuildDatesForWeekly(SkipAdjustments)

            moNewProjectionPayment = Nothing

            If moProjectionPayments.Count > 0 Then
                Dim loPayments As New C_Remove_Payments_Past_Due(moProjectionPayments, moProjectionDates.PaymentOverdueDate)
                moProjectionPayments = loPayments.ProjectionPayments
                loPayments = Nothing

                ' The lead time is applied after the past-due removal, so shifted dates are not
                ' checked against the overdue date again. Weekend landings move to the workday
                ' before, with the holiday list taken into account.
                If moPayment.PaymentLeadTime > 0 Then
                    Dim loProjectionDate As New C_Date
                    For Each ProjectedPayment In moProjectionPayments.Items
                        loProjectionDate.BaseDate = ProjectedPayment.PaymentDate
                        loProjectionDate.AddDays(Convert.ToInt32(-moPayment.PaymentLeadTime), moProjectionHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
                        ProjectedPayment.PaymentDate = loProjectionDate.BaseDate
                    Next
                End If

            End If
        End If

    End Sub
    WriteOnly Property Bill As C_Bill
        Set(value As C_Bill)
            moPayment = value
        End Set
    End Property
    WriteOnly Property ProjectionDates As C_Projection_Dates
        Set(value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property
    ReadOnly Property ProjectionPayments As C_Projection_Payments
        Get
            Return moProjectionPayments

        End Get
    End Property
    Private Sub BuildDatesForWeekly(ByVal SkipAdjustments As Boolean)

        Dim loWeekDay As System.DayOfWeek = moPayment.WeeklyPattern.WeekDay
        Dim lnEveryNthWeek As Integer = moPayment.WeeklyPattern.EveryNthWeek
        Dim loTypeDate As New C_Date

        loTypeDate.BaseDate = moPayment.LifeSpan.StartDate

        ' Advances from the lifespan start to the first day matching the payment weekday. A start
        ' on that weekday is kept as is.
        Do Until loTypeDate.DayInWeek = loWeekDay
            loTypeDate.AddDays(1)
        Loop


        Dim loDate As New C_Date
        Dim lnOccursCount As Integer = 1
        Dim loCalc As C_DateMethods


        ' With an anchor before the window, the count becomes the estimated ordinal of the last
        ' occurrence before the window. For example, a span of 9 weeks with N = 2 gives (9-1)\2 =
        ' 4, and loDate is set to anchor + (4-1)*2 = 6 weeks.
        If loTypeDate.SortDateString < moProjectionDates.PaymentsStartDate.SortDateString Then

            loCalc = New C_DateMethods
            Dim loSpan As New C_DateSpan

            lnOccursCount = loCalc.CalculateSpan(loTypeDate.BaseDate, moProjectionDates.PaymentsStartDate.BaseDate).Weeks - 1
            lnOccursCount = lnOccursCount \ lnEveryNthWeek

            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                Exit Sub
            End If

            loDate.BaseDate = loTypeDate.BaseDate
            loDate.AddWeeks((lnOccursCount - 1) * lnEveryNthWeek)
            ' Moves forward one interval at a time until the date is in the window. It exits if
            ' the date passes the window end, or if the OccursNTimes limit is exceeded; AndAlso
            ' binds tighter than OrElse.
            Do Until moProjectionDates.DateInPaymentRange(loDate)
                loDate.AddWeeks(lnEveryNthWeek)

                lnOccursCount = lnOccursCount + 1
                If loDate.SortDateString > moProjectionDates.PaymentsEndDate.SortDateString _
                    OrElse moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            Loop
        Else
            ' An anchor inside the window is occurrence 1, matching the initial count.
            loDate.BaseDate = loTypeDate.BaseDate
        End If

        ' The range is tested before each pass, so an anchor outside the window produces no
        ' payments.
        Do While moProjectionDates.DateInPaymentRange(loDate)

            ' The stop date is exclusive: a payment on the stop date itself is not produced.
            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate _
                AndAlso loDate.SortDateString >= moPayment.LifeSpan.StopDateSortString Then
                Exit Do
            End If

            If moNewProjectionPayment.GetProjectionPayment(loDate.BaseDate, SkipAdjustments) Then
                moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)
                ' The count advances only when the builder returned a payment.
                lnOccursCount = lnOccursCount + 1

                If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                    Exit Do
                End If
            End If

            loDate.AddWeeks(lnEveryNthWeek)

        Loop

    End Sub

End Class
