''' <summary>
''' Projects a bill with a daily pattern into payments inside the projection window. The pattern
''' either repeats every N days or falls on chosen weekdays. DoProjection loads the holidays, hands
''' the bill, dates and holidays to a shared payment builder, and runs the builder that matches the
''' pattern. It then drops payments on or before the overdue date. Both build routines keep an
''' occurrence count so that an OccursNTimes lifespan also counts occurrences that fell before the
''' window. Bill and ProjectionDates must be set before DoProjection.
''' </summary>
Public Class C_Project_Payment_Daily

    Private moPayment As C_Bill
    Private moNewProjectionPayment As New C_New_Projection_Payment
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionPayments As New C_Projection_Payments
    Private moProjectionHolidays As New List(Of String)

    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

        ' A bill whose lifespan starts after the window's last payment date produces an empty
        ' collection.
        If moPayment.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate.SortDateString Then

            Dim loCalculateHolidays As New C_Get_Holidays(moPayment, moProjectionDates)
            moProjectionHolidays = loCalculateHolidays.ProjectionHolidays
            loCalculateHolidays = Nothing

            With moNewProjectionPayment
                .Bill = moPayment
                .ProjectionDates = moProjectionDates
                .ProjectionHolidays = moProjectionHolidays
            End With


            ' A daily pattern type other than these two adds no payments.
            Select Case moPayment.DailyPattern.TypeOfPattern
                Case M_Enums.TypeOfDailyPattern.EveryNDays
                    Me.BuildDatesForEveryNDays(SkipAdjustments)
                Case M_Enums.TypeOfDailyPattern.OnDaysOfWeek
                    Me.BuildDatesForOnDaysOfWeek(SkipAdjustments)
            End Select

            ' The builder is released here, so each instance supports only one DoProjection run.
            moNewProjectionPayment = Nothing
            If moProjectionPayments.Count > 0 Then
                ' Removal happens only after all dates are built, so the occurrence counts above
                ' still include payments that are later dropped as past due.
                Dim loPayments As New C_Remove_Payments_Past_Due(moProjectionPayments, moProjectionDates.PaymentOverdueDate)
                moProjectionPayments = loPayments.ProjectionPayments
                loPayments = Nothing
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

    Private Sub BuildDatesForEveryNDays(ByVal SkipAdjustments)

        Dim loDate As New C_Date
        Dim lnOccursCount As Integer = 1
        Dim loCalc As C_DateMethods

        ' When the bill started before the window, lnOccursCount becomes the ordinal of the last
        ' occurrence assumed to precede the window. For example, if the span's TotalDays is 10 and
        ' N is 3, the count is (10-1)\3 = 3, and loDate is set to start + (3-1)*3 = day 6 of the
        ' lifespan.
        If moPayment.LifeSpan.StartDateSortString < moProjectionDates.PaymentsStartDate.SortDateString Then

            loCalc = New C_DateMethods

            Dim loSpan As New C_DateSpan

            lnOccursCount = loCalc.CalculateSpan(moPayment.LifeSpan.StartDate, moProjectionDates.PaymentsStartDate.BaseDate).TotalDays - 1
            lnOccursCount = lnOccursCount \ moPayment.DailyPattern.EveryNDays

            ' The catch-up count already exceeds the allowed occurrences, so no payment can fall
            ' in the window.
            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                Exit Sub
            End If

            loDate.BaseDate = moPayment.LifeSpan.StartDate
            loDate.AddDays((lnOccursCount - 1) * moPayment.DailyPattern.EveryNDays)
            ' Steps forward one interval at a time until a date lands in the window, keeping the
            ' ordinal in step with loDate.
            Do Until moProjectionDates.DateInPaymentRange(loDate)
                loDate.AddDays(moPayment.DailyPattern.EveryNDays)
                lnOccursCount = lnOccursCount + 1
                ' AndAlso binds tighter than OrElse, so the loop exits when the date passes the
                ' window end, or when an OccursNTimes lifespan runs out.
                If loDate.SortDateString > moProjectionDates.PaymentsEndDate.SortDateString _
                    OrElse moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            Loop
        Else
            ' A start on or after the window start begins at occurrence 1, matching the initial
            ' count.
            loDate.BaseDate = moPayment.LifeSpan.StartDate
        End If

        ' The body runs at least once before the range test. The stop date is inclusive here and
        ' is checked both before and after each step.
        Do


            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate _
                AndAlso loDate.SortDateString > moPayment.LifeSpan.StopDateSortString Then
                Exit Do
            End If

            If moNewProjectionPayment.GetProjectionPayment(loDate.BaseDate, SkipAdjustments) Then
                moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)

                ' The ordinal advances only when the builder produced a payment. With OccursTimes
                ' 5, the fifth payment raises the count to 6 and ends the loop.
                lnOccursCount = lnOccursCount + 1
                If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moPayment.LifeSpan.OccursTimes Then
                    Exit Do
                End If

            End If

            loDate.AddDays(moPayment.DailyPattern.EveryNDays)

            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate _
                AndAlso loDate.SortDateString > moPayment.LifeSpan.StopDateSortString Then
                Exit Do
            End If

        Loop Until Not moProjectionDates.DateInPaymentRange(loDate)

    End Sub
    Private Sub BuildDatesForOnDaysOfWeek(ByVal SkipAdjustments As Boolean)

        Dim loDays As List(Of Integer) = moPayment.DailyPattern.SelectedDays
        Dim loDate As New C_Date


        Dim lnOccurs As Integer = 0
        Dim loDateMethods As C_DateMethods

        ' For an OccursNTimes lifespan, matching weekdays between the bill start and the day
        ' before the window are counted first. If that already reaches the limit, nothing is
        ' projected.
        If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
            If moPayment.LifeSpan.StartDate < moProjectionDates.PaymentsStartDate.BaseDate Then
                loDateMethods = New C_DateMethods
                lnOccurs = loDateMethods.GetNumberDaysInSpan(moPayment.LifeSpan.StartDate _
                                                                   , moProjectionDates.PaymentsStartDate.BaseDate.AddDays(-1), loDays)
                If lnOccurs >= moPayment.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            End If
        End If

        ' Walking starts at whichever is later, the window start or the bill start.
        If moPayment.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsStartDate.SortDateString Then
            loDate = moProjectionDates.PaymentsStartDate
        Else
            loDate.BaseDate = moPayment.LifeSpan.StartDate
        End If

        Do

            ' The stop date is exclusive here: a payment falling on the stop date itself is not
            ' produced.
            If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate _
                AndAlso loDate.SortDateString >= moPayment.LifeSpan.StopDateSortString Then
                Exit Do
            End If
            If loDays.Contains(loDate.DayInWeek) Then
                If moNewProjectionPayment.GetProjectionPayment(loDate.BaseDate, SkipAdjustments) Then
                    moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)
                    ' lnOccurs starts from the number of earlier occurrences, so it is compared
                    ' with >= rather than the > used by the every-N-days builder.
                    lnOccurs = lnOccurs + 1

                    If moPayment.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                        AndAlso lnOccurs >= moPayment.LifeSpan.OccursTimes Then
                        Exit Sub
                    End If

                End If
            End If

            loDate.AddDays(1)

        Loop Until Not moProjectionDates.DateInPaymentRange(loDate)


    End Sub
End Class
