''' <summary>
''' Removes every payment dated on or before the overdue date. It changes the passed collection in
''' place and returns that same object.
''' </summary>
Public Class C_Remove_Payments_Past_Due
    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal ProjectionPayments As C_Projection_Payments, ByVal OverdueDate As C_Date)
        moProjectionPayments = ProjectionPayments

        Dim loPayment As C_Projection_Payment

        ' Walking backwards keeps the positions of payments not yet visited unchanged as items are
        ' removed.
        For Index As Integer = moProjectionPayments.Count - 1 To 0 Step -1
            loPayment = moProjectionPayments.Item(Index)
            If loPayment.PaymentSortDate <= OverdueDate.SortDateString Then
                moProjectionPayments.Remove(loPayment)
            End If
        Next
    End Sub
    ReadOnly Property ProjectionPayments As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property
End Class
