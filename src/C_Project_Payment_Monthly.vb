''' <summary>
''' Projects a bill with a monthly pattern into payments inside the projection window. Candidate
''' dates come from the monthly pattern for each Nth value, from the bill start to the window end.
''' They are walked in order, and payments are built through a shared builder that also receives the
''' holidays. After past-due payments are removed, optional per-month amounts replace the default
''' amounts. A payment lead time then moves each date earlier. Bill and ProjectionDates must be set
''' before DoProjection.
''' </summary>
Public Class C_Project_Payment_Monthly

    Private moBill As C_Bill
    Private moNewProjectionPayment As New C_New_Projection_Payment
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionPayments As New C_Projection_Payments
    Private moProjectionHolidays As New List(Of String)

    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

        If moBill.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate.SortDateString Then

            Dim loCalculateHolidays As New C_Get_Holidays(moBill, moProjectionDates)
            moProjectionHolidays = loCalculateHolidays.ProjectionHolidays
            loCalculateHolidays = Nothing

            With moNewProjectionPayment
                .Bill = moBill
                .ProjectionDates = moProjectionDates
                .ProjectionHolidays = moProjectionHolidays
            End With

            BuildDatesForMonthly(SkipAdjustments)

            moNewProjectionPayment = Nothing

            If moProjectionPayments.Count > 0 Then

                Dim loPayments As New C_Remove_Payments_Past_Due(moProjectionPayments, moProjectionDates.PaymentOverdueDate)
                moProjectionPayments = loPayments.ProjectionPayments
                loPayments = Nothing

                ' MonthlyPatternPayments is indexed 0 to 11 by calendar month. For a payment on 15
                ' March with MonthlyPatternPayments(2) = 120, the amount becomes 120. A negative
                ' entry keeps the amount the builder produced.
                If moBill.HasMonthlyPatternPayments _
                    Then
                    Dim lnMonth As Integer = 0
                    For Each projected_payment As C_Projection_Payment In moProjectionPayments.Items
                        lnMonth = projected_payment.PaymentDate.Month - 1
                        If moBill.MonthlyPatternPayments(lnMonth) >= 0 Then
                            projected_payment.PaymentAmount = moBill.MonthlyPatternPayments(lnMonth)
                        End If
                    Next
                End If

                ' Dates are moved back by the lead time using the holiday list, and a weekend
                ' landing shifts to the workday before. This runs after the past-due removal, so a
                ' shifted date is not checked against the overdue date again.
                If moBill.PaymentLeadTime > 0 Then
                    Dim loProjectionDate As New C_Date
                    For Each projected_Payment In moProjectionPayments.Items
                        loProjectionDate.BaseDate = projected_Payment.PaymentDate
                        loProjectionDate.AddDays(Convert.ToInt32(-moBill.PaymentLeadTime), moProjectionHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
                        projected_Payment.PaymentDate = loProjectionDate.BaseDate
                    Next
                End If

            End If

        End If
    End Sub
    WriteOnly Property Bill As C_Bill
        Set(value As C_Bill)
            moBill = value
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
    Private Sub BuildDatesForMonthly(ByVal SkipAdjustments As Boolean)

        '   If the Type Of Date is Day In Week to start, the list will contain dates that are not paid
        '   in the month and should be removed

        Dim lbTypeOfDate As Boolean = True

        '   loDates list contains the Nth or Absolute dates

        Dim loDates As New List(Of String)

        With moBill.MonthlyPattern
            ' Each Nth value contributes its own dates across the whole lifespan-to-window-end
            ' span, so the combined list must be sorted before walking.
            For NthValueCount As Integer = 0 To .NthValue.GetUpperBound(0)
                loDates.AddRange(.GetDatesInRange(moBill.LifeSpan.StartDate _
                       , moProjectionDates.PaymentsEndDate.BaseDate, NthValueCount))
            Next
        End With

        ' Sorting the sort-date strings orders the dates chronologically, which the stop-date and
        ' occurrence checks rely on.
        loDates.Sort()

        Dim loOccursDate As New C_Date
        Dim lnOccursCount As Integer = 1

        For Each DateString As String In loDates
            If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate _
            AndAlso DateString >= moBill.LifeSpan.StopDateSortString Then
                Exit For
            End If

            loOccursDate.SortDateString = DateString
            Dim lbDateInRange As Boolean = moProjectionDates.DateInPaymentRange(loOccursDate)

            ' lbTypeOfDate is always True here, so only dates inside the window are built. Earlier
            ' dates still advance lnOccursCount, so an OccursNTimes limit counts occurrences
            ' before the window.
            If lbDateInRange = lbTypeOfDate Then
                If moNewProjectionPayment.GetProjectionPayment(loOccursDate.BaseDate, SkipAdjustments) Then
                    moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)
                    lnOccursCount = lnOccursCount + 1
                End If
            Else
                ' Dates outside the window advance the count without producing a payment.
                lnOccursCount = lnOccursCount + 1
            End If

            ' The count starts at 1, so with OccursTimes 3 the walk ends once the third occurrence
            ' has been counted.
            If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes _
                    AndAlso lnOccursCount > moBill.LifeSpan.OccursTimes Then
                Exit For

            End If
        Next
    End Sub
End Class
