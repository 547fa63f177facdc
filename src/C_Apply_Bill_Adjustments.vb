''' <summary>
''' Replaces payment amounts in an existing projection with the amounts from the bill's
''' amount-change items. For each item, the bill's lifespan is set to that item's lifespan and the
''' bill is projected again with adjustments applied. The first and last dates of that projection
''' bound which original payments take the item's amount. Items are applied in order, so where their
''' spans overlap, the later item's amount wins. The adjusted collection is the same object that was
''' passed in.
''' </summary>
Public Class C_Apply_Bill_Adjustments

    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionPayments As C_Projection_Payments _
                   , ByVal ProjectionDates As C_Projection_Dates)
        moProjectionPayments = ProjectionPayments
        If Bill.AmountChangeItems.Count > 0 Then
            ' Dates and keys are captured once, in the same order as the original items, before
            ' any re-projection runs.
            Dim loPaymentDateList As New List(Of String)
            Dim loPaymentKeyList As New List(Of String)
            For Each PaymentItem In ProjectionPayments.Items
                loPaymentDateList.Add(PaymentItem.PaymentSortDate)
                loPaymentKeyList.Add(PaymentItem.Key)
            Next
            Dim loProjectionPayments As C_Projection_Payments = Nothing
            Dim loStartDate As New C_Date
            Dim loEndDate As New C_Date
            Dim lnPaymentIndex As Integer = 0
            Dim loCompDate As New C_DateProperties
            For Each AmountChangeItem In Bill.AmountChangeItems
                ' Each pass re-projects only the current item's span, because the projectors read
                ' the lifespan from the bill itself.
                Bill.LifeSpan = AmountChangeItem.LifeSpan
                loProjectionPayments = New C_Get_Projection_Payments(Bill, ProjectionDates, False).ProjectionPayments
                If loProjectionPayments.Count > 0 Then
                    loStartDate.BaseDate = loProjectionPayments.Items(0).PaymentDate
                    loEndDate.BaseDate = loProjectionPayments.Items(loProjectionPayments.Count - 1).PaymentDate
                    For Index = 0 To loPaymentDateList.Count - 1
                        ' The default member of loCompDate receives the payment's sort date with
                        ' the first and last sort dates of the sub-projection; a True result
                        ' selects the payment for this item's amount.
                        If loCompDate(loPaymentDateList(Index) _
                        , loStartDate.SortDateString, loEndDate.SortDateString) Then
                            ' The payment is found again by its key in the live collection, and
                            ' its amount is overwritten in place.
                            lnPaymentIndex = moProjectionPayments.IndexOf(loPaymentKeyList(Index))
                            moProjectionPayments.Item(lnPaymentIndex).PaymentAmount = AmountChangeItem.Amount
                        End If
                    Next
                End If
                loProjectionPayments = Nothing
            Next

        End If

    End Sub
    ReadOnly Property ProjectionPayments As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property
End Class
