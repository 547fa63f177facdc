''' <summary>
''' Builds the spending-money column totals and future payments for a projection of NumberMonths.
''' Shown, ColumnTotals, FutureGets and ProjectionDates are the outputs.
''' </summary>
Public Class C_Get_Projection_Spending_Money

#Region "Members"
   Private mbShown As Boolean = True
   Private mcColumnTotals As Decimal()
   Private moFutureGets As C_Projection_Payments
   Private moProjectionDates As C_Projection_Dates
#End Region

#Region "Constructors"
   ''' <summary>
   ''' When the spending money is not shown, this exits early. ColumnTotals is then the empty array,
   ''' FutureGets is empty and ProjectionDates is Nothing, so callers should check Shown first.
   ''' </summary>
   Public Sub New(ByVal NumberMonths As Integer)

      'An array to hold totals of each date column.
      ReDim mcColumnTotals(-1)

      moFutureGets = New C_Projection_Payments()

      ' Get the spending money information
      ' The spending money id is always 1 when there is a spending money record
      Dim oSMs As C_Spending_Moneys = New C_Spending_Moneys(M_Members.gtApp_Spending_Money_Path)

      ' If the count is less than one then the file could be damaged so delete it and create a new one
      If oSMs.Count <= 0 Then
         ' A count of zero or less means the file is deleted and rebuilt by InitializeDataSet,
         ' then read again before Item(0) is used.
         oSMs.Delete()
         oSMs = Nothing
         ' Create a new spending money XML file.
         M_Members.moF_MDIMain.InitializeDataSet()
         ' Add the spending money to the collection of spending moneys
         oSMs = New C_Spending_Moneys(M_Members.gtApp_Spending_Money_Path)
      End If

      ' Only the first record is used.
      Dim oSpendingMoney As C_Spending_Money = oSMs.Item(0)
      oSMs = Nothing

      ' If the spending money is not to be shown in the projections then exit.
      If Not oSpendingMoney.Shown Then
         mbShown = False
         Exit Sub
      End If

      ' Create the TEMPORARY spending money bill
      Dim oSMBill As New C_Bill()
      With oSMBill
         .Name = M_Members.gtSpendingMoneyName
         ' The amounts come only from the amount-change items added below.
         .NormalAmount = 0
         .TypeOfPattern = M_Enums.PatternType.Weekly
         .WeeklyPattern = New C_Build_Weekly_Pattern(oSpendingMoney.Weeks, oSpendingMoney.PayWeekday).WeeklyPattern
         .OnWeekend = M_Enums.OnWeekendAction.ThatDay
         .Active = True

         ' Get the amount change information
         Dim oSMCI As New C_Spending_Moneys_Change
         Dim oStartDate As New C_Date
         For iCount As Integer = 0 To oSpendingMoney.AmountChangeItems.Count - 1
            oSMCI = oSpendingMoney.AmountChangeItem(iCount)
            If iCount = 0 Then
               ' Initialize the start date
               oStartDate.BaseDate = oSMCI.StartDate
            End If
            If iCount = oSpendingMoney.AmountChangeItems.Count - 1 Then
               .AddAmountChange(oSMCI, True)
            Else
               .AddAmountChange(oSMCI, False)
            End If
         Next

         ' Find the first pay date that follow the last payment date
         Do Until oStartDate.BaseDate.DayOfWeek = oSpendingMoney.PayWeekday
            ' This runs at most six times, moving the start forward to the pay weekday.
            oStartDate.AddDays(1)
         Loop

         ' Add the lifespan of the bill.
         .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, oStartDate.BaseDate, 0, #12:00:00 AM#)
      End With

      ' Get the projection dates
      Dim oCPD As New C_Calculate_Projection_Dates(NumberMonths)
      moProjectionDates = oCPD.ProjectionDates
      oCPD = Nothing

      ' Get the projection payments from above dates
      Dim oProjectionPayments As C_Projection_Payments = New C_Get_Projection_Payments(oSMBill, moProjectionDates, False).ProjectionPayments
      ' Are there any amount changes
      If oProjectionPayments.Count > 0 AndAlso oSMBill.AmountChangeCount > 0 Then
         ' Adjust the amounts on all the projection payments
         oProjectionPayments = New C_Apply_Bill_Adjustments(oSMBill, oProjectionPayments, moProjectionDates).ProjectionPayments
      End If

      ' Set it again so that all the changed payments are captured
      If oProjectionPayments.Count > 0 AndAlso oSMBill.AmountChangeCount > 0 Then
         oProjectionPayments = New C_Apply_Bill_Adjustments(oSMBill, oProjectionPayments, moProjectionDates).ProjectionPayments
      End If


      ' Redimension the column totals so we can save the money pay totals for each column of dates.
      Dim iU As Integer = moProjectionDates.UBound - 3
      ' The array has one element fewer than moProjectionDates.UBound. For example, a UBound of 10
      ' gives indices 0 to 8.
      ReDim mcColumnTotals(iU + 1)

      ' Accumulate column totals

      Dim oCurrentAmounts As C_Projection_Payment
      Dim iDate As Integer

      ' A payment that falls in no column is neither totalled nor kept.
      For Each oCurrentAmounts In oProjectionPayments.Items
         For iDate = 0 To moProjectionDates.UBound - 1
            If iDate > 0 Then
               ' If payment date (day and month) between the dates columns (day and month) then this may not be
               ' the correct date column for this payment item if the payment day and the first day of the next
               ' month are not in the same year. So must compare by year as well
               If (oCurrentAmounts.PaymentSortDate >= moProjectionDates.SortDateString(iDate) AndAlso _
                   oCurrentAmounts.PaymentSortDate < moProjectionDates.SortDateString(iDate + 1)) Then
                  ' Accumulate the total for this date column
                  mcColumnTotals(iDate - 1) += oCurrentAmounts.PaymentAmount
                  If iDate < moProjectionDates.UBound - 1 Then
                     ' Remember the payment for every column but the last
                     moFutureGets.Items.Add(oCurrentAmounts)
                  End If
                  ' Each payment is counted in at most one column.
                  Exit For
               End If
            Else ' Get all payments up to the first column
               ' If payment date (day and month) less than the first date column then put in the future money list.
               If oCurrentAmounts.PaymentSortDate <= moProjectionDates.SortDateString(iDate) Then
                  ' Get the future gets
                  moFutureGets.Items.Add(oCurrentAmounts)
               End If
            End If
         Next
      Next

      ' Any other FundedOn value leaves the totals as accumulated.
      Select Case oSpendingMoney.FundedOn
         Case M_Enums.FundedOn.First    ' Funded First

            ' The start day decides whether the pairing of columns begins at column 0 or column 1.
            ' Start days 29 to 31 match neither range below, so the totals are left unpaired.
            Dim iProjectionDay As Integer = moProjectionDates.PaymentsStartDate.BaseDate.Day

            ' If Spending date is  1 then  3, 5, ... goes to 16
            If iProjectionDay >= 1 AndAlso iProjectionDay <= 14 Then
               ' Each odd column is folded into the column before it and then zeroed. For example,
               ' [a,b,c,d,e] becomes [a+b,0,c+d,0,e]. The loop stops at the upper bound minus one,
               ' so iIndex + 1 never leaves the array.
               For iIndex As Integer = 0 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                  mcColumnTotals(iIndex) += mcColumnTotals(iIndex + 1)
                  mcColumnTotals(iIndex + 1) = 0
               Next

               ' If Spending date is 15 then 17, 19, ... goes to 31
            ElseIf iProjectionDay >= 15 AndAlso iProjectionDay <= 28 Then
               ' Column 0 is dropped, and pairs then start at column 1. For example, [a,b,c,d,e]
               ' becomes [0,b+c,0,d+e,0].
               mcColumnTotals(0) = 0
               For iIndex As Integer = 1 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                  mcColumnTotals(iIndex) += mcColumnTotals(iIndex + 1)
                  mcColumnTotals(iIndex + 1) = 0
               Next
            End If

         Case M_Enums.FundedOn.Fifteenth    ' Funded Fifteenth
            Dim iProjectionDay As Integer = moProjectionDates.PaymentsStartDate.BaseDate.Day

            ' If Spending date is  1 then  2, 4, ... goes to 15
            If iProjectionDay >= 1 AndAlso iProjectionDay <= 14 Then
               mcColumnTotals(0) = 0
               For iIndex As Integer = 1 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                  mcColumnTotals(iIndex) += mcColumnTotals(iIndex + 1)
                  mcColumnTotals(iIndex + 1) = 0
               Next

               ' If Spending date is 15 then 16, 18, ... goes to 28 to the end of the month
            ElseIf iProjectionDay >= 15 AndAlso iProjectionDay <= 28 Then
               For iIndex As Integer = 0 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                  mcColumnTotals(iIndex) += mcColumnTotals(iIndex + 1)
                  mcColumnTotals(iIndex + 1) = 0
               Next
            End If

      End Select

   End Sub
#End Region

#Region "Accessors"

   Public ReadOnly Property ColumnTotals As Decimal()
      Get
         Return mcColumnTotals
      End Get
   End Property
   Public ReadOnly Property FutureGets As C_Projection_Payments
      Get
         Return moFutureGets
      End Get
   End Property
   Public ReadOnly Property ProjectionDates As C_Projection_Dates
      Get
         Return moProjectionDates
      End Get
   End Property
   ' Determined if the spending money is shown in the reports and grids - should project
   Public ReadOnly Property Shown As Boolean
      Get
         Return mbShown
      End Get
   End Property

#End Region


End Class
