''' <summary>
''' Fetches a bill's unscheduled payments between a projection's payment start and end dates once,
''' at construction, and exposes them read-only.
''' </summary>
Public Class C_Project_Payment_Unscheduled

    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionDates As C_Projection_Dates)

        ' Irregular bills get no holiday, lead-time or past-due handling here.
        moProjectionPayments = Bill.UnscheduledPaymentsInDateRange(ProjectionDates.PaymentsStartDate, ProjectionDates.PaymentsEndDate)

    End Sub
    ''' <summary>
    ''' Always returns the collection built in the constructor; nothing recomputes it.
    ''' </summary>
    ReadOnly Property ProjectionPayments As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property
End Class
