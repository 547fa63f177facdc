''' <summary>
''' Selects a projector by the income's pattern type and runs it once, in the constructor, so the
''' result is ready as soon as the object exists. For daily, weekly, monthly and yearly patterns the
''' projector is given the income and the projection dates, DoProjection runs with the
''' SkipAdjustments flag, and the projector's ProjectionIncomes list is kept. The unpredictable
''' projector takes both through its own constructor instead. ProjectionIncomes then hands back that
''' list.
''' </summary>
Public Class C_Get_Projection_Incomes

    Private moProjectionIncomes As C_Projection_Incomes

    Sub New(Income As C_Income, ProjectionDates As C_Projection_Dates, Optional SkipAdjustments As Boolean = False)

        ' A pattern type outside these five cases leaves moProjectionIncomes as Nothing, so
        ' ProjectionIncomes returns Nothing.
        Select Case Income.TypeOfPattern
            Case M_Enums.PatternType.Daily
                Dim cProjectIncomeDaily As New C_Project_Income_Daily

                cProjectIncomeDaily.Income = Income
                cProjectIncomeDaily.ProjectionDates = ProjectionDates
                cProjectIncomeDaily.DoProjection(SkipAdjustments)
                moProjectionIncomes = cProjectIncomeDaily.ProjectionIncomes
            Case M_Enums.PatternType.Weekly
                Dim cProjectIncomeWeekly As New C_Project_Income_Weekly

                cProjectIncomeWeekly.Income = Income
                cProjectIncomeWeekly.ProjectionDates = ProjectionDates
                cProjectIncomeWeekly.DoProjection(SkipAdjustments)
                moProjectionIncomes = cProjectIncomeWeekly.ProjectionIncomes
            Case M_Enums.PatternType.Monthly
                Dim cProjectIncomeMonthly As New C_Project_Income_Monthly

                cProjectIncomeMonthly.Income = Income
                cProjectIncomeMonthly.ProjectionDates = ProjectionDates
                cProjectIncomeMonthly.DoProjection(SkipAdjustments)
                moProjectionIncomes = cProjectIncomeMonthly.ProjectionIncomes
            Case M_Enums.PatternType.Yearly
                Dim cProjectIncomeYearly As New C_Project_Income_Yearly

                cProjectIncomeYearly.Income = Income
                cProjectIncomeYearly.ProjectionDates = ProjectionDates
                cProjectIncomeYearly.DoProjection(SkipAdjustments)
                moProjectionIncomes = cProjectIncomeYearly.ProjectionIncomes
            Case M_Enums.PatternType.Unpredictable
                ' SkipAdjustments is not passed on for unpredictable incomes.
                Dim cProjectIncomeUnpredictable As New C_Project_Income_Unpredictable(Income, ProjectionDates)

                moProjectionIncomes = cProjectIncomeUnpredictable.ProjectionIncomes
        End Select

    End Sub

    ReadOnly Property ProjectionIncomes As C_Projection_Incomes
        Get
            Return moProjectionIncomes
        End Get
    End Property


End Class
