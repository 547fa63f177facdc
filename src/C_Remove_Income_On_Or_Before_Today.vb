Public Class C_Remove_Income_On_Or_Before_Today


    Private moProjectionIncomes As C_Projection_Incomes


    ''' <summary>
    ''' Receipts up to the date from New C_Date go to the shared past-due list, which is appended to
    ''' and never cleared here. Later receipts up to IncomeEndDate are kept, and anything after that
    ''' is dropped.
    ''' </summary>
    Sub New(ProjectionIncomes As C_Projection_Incomes, IncomeEndDate As C_Date)

        moProjectionIncomes = New C_Projection_Incomes

        ' Remove all incomes up to and including today, placing them in a past due incomes list
        ' Remove all incomes after the end of projection date range
        Dim todayDateString As String = New C_Date().SortDateString
        Dim endDateString As String = IncomeEndDate.SortDateString

        For Each incomeItem In ProjectionIncomes.Items
            Select Case incomeItem.ReceiptSortDate
                ' The past-due test must come first, so that early dates are not kept as
                ' projection receipts.
                Case Is <= todayDateString
                    ' Payment Due
                    moF_MDIMain.moPastDueIncomes.Add(incomeItem)
                Case Is <= endDateString
                    moProjectionIncomes.Items.Add(incomeItem)
            End Select
        Next


    End Sub

    ReadOnly Property ProjectionIncomes As C_Projection_Incomes
        Get
            Return moProjectionIncomes
        End Get
    End Property


End Class
