''' <summary>
''' Picks the projector that matches the bill's pattern type, runs it on the bill and projection
''' dates, and keeps the resulting collection. The daily, weekly, monthly and yearly projectors
''' follow the same sequence: set Bill, set ProjectionDates, call DoProjection, and forward
''' SkipAdjustments. The unpredictable projector does its work in its constructor and is not given
''' the flag. Callers such as the amount-adjustment pass pass False here so adjustments are applied.
''' </summary>
Public Class C_Get_Projection_Payments

    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionDates As C_Projection_Dates _
                    , Optional ByVal SkipAdjustments As Boolean = False)

        ' A pattern type that matches no case leaves moProjectionPayments as Nothing, and
        ' ProjectionPayments then returns Nothing.
        Select Case Bill.TypeOfPattern
            Case M_Enums.PatternType.Daily
                Dim loDailyPayments As New C_Project_Payment_Daily
                loDailyPayments.Bill = Bill
                loDailyPayments.ProjectionDates = ProjectionDates
                ' DoProjection reads the bill and dates at once, so both setters must run before
                ' it.
                loDailyPayments.DoProjection(SkipAdjustments)
                moProjectionPayments = loDailyPayments.ProjectionPayments
            Case M_Enums.PatternType.Weekly
                Dim loWeeklyPayments As New C_Project_Payment_Weekly
                loWeeklyPayments.Bill = Bill
                loWeeklyPayments.ProjectionDates = ProjectionDates
                loWeeklyPayments.DoProjection(SkipAdjustments)
                moProjectionPayments = loWeeklyPayments.ProjectionPayments
            Case M_Enums.PatternType.Monthly
                Dim loMonthlyPayments As New C_Project_Payment_Monthly
                loMonthlyPayments.Bill = Bill
                loMonthlyPayments.ProjectionDates = ProjectionDates
                loMonthlyPayments.DoProjection(SkipAdjustments)
                moProjectionPayments = loMonthlyPayments.ProjectionPayments
            Case M_Enums.PatternType.Yearly
                Dim loYearlyPayments As New C_Project_Payment_Yearly
                loYearlyPayments.Bill = Bill
                loYearlyPayments.ProjectionDates = ProjectionDates
                loYearlyPayments.DoProjection(SkipAdjustments)
                moProjectionPayments = loYearlyPayments.ProjectionPayments
            Case M_Enums.PatternType.Unpredictable
                Dim loUnscheduledPayments As New C_Project_Payment_Unscheduled(Bill, ProjectionDates)
                moProjectionPayments = loUnscheduledPayments.ProjectionPayments
        End Select

    End Sub
    ReadOnly Property ProjectionPayments As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property
End Class
