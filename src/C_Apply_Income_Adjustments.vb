Public Class C_Apply_Income_Adjustments
    ' Align the Baseline and Adjusted projections by aligning every income.
    ' Apply the adjustments by adding the adjustment amount to the baseline amount
    ' Do not dispose of the new Income instance, used to get the Adjusted information.
    ' The adjusted values needed to be stored in instance variables

    Private moProjectionIncomes As New C_Projection_Incomes

    Sub New(Income As C_Income, ProjectionIncomes As C_Projection_Incomes, ProjectionDates As C_Projection_Dates)
        ' Two phases:
        ' 1.    Align the Baseline and Adjusted projections by adding every income to the projected incomes.
        '       Add the adjustment amount to the baseline amount
        ' 2.    Remove adjustments with 0 amount

        ' Align the two lists

        For Each item In ProjectionIncomes.Items
            ' Copies references only, so amount changes below also change the receipts held by the
            ' ProjectionIncomes argument.
            moProjectionIncomes.Items.Add(item)
        Next

        If Income.AmountChangeItems.Count > 0 Then
            ' Complete the projection with the Adjusted values since the Amount Change Items do not appear in the
            ' Baseline projection.

            Dim baselineDates As New List(Of String)
            Dim baselineKeys As New List(Of String)
            Dim startDate As New C_Date
            Dim endDate As New C_Date
            Dim dateProperty As New C_DateProperties
            Dim baselineProjectionIncomeIndex As Integer
            Dim adjustedProjectionIIncomeindex As Integer


            ' Get the Baseline projection values to be overwritten with the Adjusted values
            For Each item In ProjectionIncomes.Items
                baselineDates.Add(item.ReceiptSortDate)
                baselineKeys.Add(item.Key)
            Next

            ' Get the Adjusted projection values

            For Each item In Income.AmountChangeItems
                ' Income is changed in place. After the loop, LifeSpan and, for hourly incomes,
                ' NormalAmount hold the last change item's values.
                Income.LifeSpan = item.LifeSpan
                If Income.TypeOfIncome = M_Enums.IncomeType.Hourly Then
                    Income.NormalAmount = item.Amount
                End If

                Dim adjustedProjectionIncomes As New C_Get_Projection_Incomes(Income, ProjectionDates, False)
                If adjustedProjectionIncomes.ProjectionIncomes.Count > 0 Then
                    ' The first and last items are taken as the range limits, which relies on the
                    ' adjusted list being in date order.
                    startDate.BaseDate = adjustedProjectionIncomes.ProjectionIncomes.Items(0).ReceiptDate
                    endDate.BaseDate = adjustedProjectionIncomes.ProjectionIncomes.Items(adjustedProjectionIncomes.ProjectionIncomes.Count - 1).ReceiptDate


                    ' Where change-item ranges overlap, the later item's amount overwrites the
                    ' earlier one.
                    For i = 0 To baselineDates.Count - 1
                        ' Overwrite the baseline projection Adjusted Amount values with only those in the Adjusted Income date range 
                        If dateProperty.DateWithinRange(baselineDates(i), startDate.SortDateString, endDate.SortDateString) Then
                            ' Adjusted projection is within Baseline
                            baselineProjectionIncomeIndex = moProjectionIncomes.IndexOf(baselineKeys(i))

                            ' Baseline receipts are found by key, so receipts that share a date
                            ' each keep their own entry.
                            adjustedProjectionIIncomeindex = adjustedProjectionIncomes.ProjectionIncomes.IndexOfDate(baselineDates(i))

                            ' Only one-off and hourly incomes have their amounts replaced; other
                            ' types keep the baseline amount.
                            Select Case Income.TypeOfIncome
                                Case M_Enums.IncomeType.Paycheck
                                    moProjectionIncomes.Item(baselineProjectionIncomeIndex).ReceiptAmount = item.Amount
                                Case M_Enums.IncomeType.Hourly
                                    If adjustedProjectionIIncomeindex >= 0 Then
                                        moProjectionIncomes.Item(baselineProjectionIncomeIndex).ReceiptAmount = adjustedProjectionIncomes.ProjectionIncomes.Items(adjustedProjectionIIncomeindex).ReceiptAmount
                                    End If

                            End Select

                        End If
                    Next

                End If

            Next

        End If

    End Sub

    ReadOnly Property ProjectionIncomes As C_Projection_Incomes
        Get
            Return Me.moProjectionIncomes
        End Get
    End Property



End Class
