''' <summary>
''' Bill and ProjectionDates must be set before DoProjection, and the results are read from
''' ProjectionPayments. The payment builder is set to Nothing after one build, so each instance
''' projects once.
''' </summary>
Public Class C_Project_Payment_Yearly
#Region "Members"
   Private moBill As C_Bill
   Private moNewProjectionPayment As C_New_Projection_Payment = New C_New_Projection_Payment()
   Private moProjectionDates As C_Projection_Dates
   Private moProjectionPayments As C_Projection_Payments = New C_Projection_Payments()
   Private moProjectionHolidays As List(Of String) = New List(Of String)
#End Region

#Region "Methods"

   ''' <summary>
   ''' If the lifespan starts after the projection end, ProjectionPayments stays as the empty list.
   ''' </summary>
   Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

      ' Only project when the lifespan start date is on or before the projection end date
      If moBill.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate(-1).SortDateString Then

         ' Get the holidays for this projection
         Dim oGetHolidays As New C_Get_Holidays(moBill, moProjectionDates)
         moProjectionHolidays = oGetHolidays.ProjectionHolidays
         oGetHolidays = Nothing

         ' Setup the new projection payment so that it can be used
         With moNewProjectionPayment
            .Bill = moBill
            .ProjectionDates = moProjectionDates
            .ProjectionHolidays = moProjectionHolidays
         End With

         ' Build the Dates for yearly projection
         BuildDatesForYearly(SkipAdjustments)
         moNewProjectionPayment = Nothing

         ' Lead time is applied after the past-due filter, so the filter only ever sees the
         ' unshifted due dates.
         If moProjectionPayments.Count > 0 Then
            ' Remove all projection payments past the projection overdue date so that only the projection end date
            ' determines the list of projection payments.
            Dim oRemoveProjectionPaymentsPastDue As New C_Remove_Payments_Past_Due(moProjectionPayments, moProjectionDates.PaymentOverdueDate)
            moProjectionPayments = oRemoveProjectionPaymentsPastDue.ProjectionPayments
            oRemoveProjectionPaymentsPastDue = Nothing

            ' Does this bill get paid some time before the actual payment due date - i.e. is there a lead time on when
            ' there is a projected payment - lead time on a bill of 1 would mean that the payment date moves back by a day
            ' if a regular bill has a lead time then that bill must be adjusted here.
            If moBill.PaymentLeadTime > 0 Then
               ' A single C_Date is reused, and only its BaseDate is copied back to each payment.
               Dim oPaymentDate As New C_Date
               For Each oProjectionPayment As C_Projection_Payment In moProjectionPayments.Items
                  oPaymentDate.BaseDate = oProjectionPayment.PaymentDate
                  oPaymentDate.AddDays(CInt(-moBill.PaymentLeadTime), moProjectionHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
                  oProjectionPayment.PaymentDate = oPaymentDate.BaseDate
               Next
            End If
         End If


      End If

   End Sub

   Private Sub BuildDatesForYearly(ByVal SkipAdjustments As Boolean)

      Dim bHasPayDay As Boolean = True 'When true then project when ever a DATE falls inside the date range

      Dim oDateStrings As New List(Of String)

      ' The dates start at the lifespan start, not the projection start, so earlier occurrences
      ' still count toward OccursTimes.
      oDateStrings = moBill.YearlyPattern.GetDatesInRange(moBill.LifeSpan.StartDate, moProjectionDates.PaymentsEndDate(-1).BaseDate)

      ' Occurs N times counter
      Dim iCounter As Integer = 1

      Dim oDate As New C_Date

      ' A date equal to the stop date is already excluded.
      For Each sDate As String In oDateStrings

         ' Is the lifespan over.
         If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then    ' If ends on stop date
            ' Is the DateString past the STOP DATE
            If (sDate >= moBill.LifeSpan.StopDateSortString) Then Exit For
         End If
         ' Is there a payment on that date.
         oDate.SortDateString = sDate

         ' Is the date in the projection range
         If moProjectionDates.DateInPaymentRange(oDate) = bHasPayDay Then
            ' A date in range that produces no payment does not advance the counter.
            If moNewProjectionPayment.GetProjectionPayment(oDate.BaseDate, SkipAdjustments) Then
               moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)
               ' Update the occurs N times counter.
               iCounter += 1
            End If
         Else
            ' Only increment the counter if the date is before the first date of the projection
            iCounter += 1
         End If
         ' Is the bill-payment number past the OCCURS N TIMES
         If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then    ' If ends after N times
            ' For example, with OccursTimes of 3 and two dates before the range, the counter
            ' reaches 3 before the range. One payment in range brings it to 4, so only one payment
            ' is projected.
            If (iCounter > moBill.LifeSpan.OccursTimes) Then Exit For
         End If
      Next

   End Sub



#End Region

#Region "Accessors"

   Public WriteOnly Property Bill() As C_Bill
      Set(ByVal value As C_Bill)
         moBill = value
      End Set
   End Property
   Public WriteOnly Property ProjectionDates() As C_Projection_Dates
      Set(ByVal value As C_Projection_Dates)
         moProjectionDates = value
      End Set
   End Property
   Public ReadOnly Property ProjectionPayments() As C_Projection_Payments
      Get
         Return moProjectionPayments
      End Get
   End Property

#End Region

End Class
