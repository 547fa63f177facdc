' Projects a yearly income into receipts for the projection's income date range. After Income and
' ProjectionDates are set, DoProjection gathers holidays, hands the income, dates and holidays to
' a shared C_New_Projection_Income, and runs BuildDatesForYearly. That method walks each pattern
' date from the lifespan start, applies the paycheck delay, and adds a receipt to
' ProjectionIncomes for each in-range date the helper accepts. Stop-date and occurrence-count
' limits end the walk early.
#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


Public Class C_Project_Income_Yearly

#Region " P R I V A T E   V A R S "

	Private moIncome As C_Income
	Private moNewProjectionIncome As New C_New_Projection_Income
	Private moProjectionDates As C_Projection_Dates
	Private moProjectionIncomes As New C_Projection_Incomes
	Private moProjectionHolidays As New List(Of String)

#End Region


#Region " P U B L I C   M E T H O D S "

	''' <summary>
	''' Does nothing when the lifespan starts after the income end date; the two sort strings are
	''' compared as text.
	''' </summary>
	Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

		'------------------------------------------------------------------------
		'   Projects the Yearly Incomes for the given income.
		'------------------------------------------------------------------------
		If moIncome.LifeSpan.StartDateSortString <= moProjectionDates.IncomeEndDate.SortDateString Then

			'--------------------------------------------------------------------
			'   Get the holidays that might fall within the projection dates
			'--------------------------------------------------------------------
			With New C_Get_Holidays(moIncome, moProjectionDates)
				moProjectionHolidays = .ProjectionHolidays
			End With

			With moNewProjectionIncome
				.Income = moIncome
				.ProjectionDates = moProjectionDates
				.ProjectionHolidays = moProjectionHolidays
			End With

			BuildDatesForYearly()
			moNewProjectionIncome = Nothing

		End If

	End Sub

	Public WriteOnly Property Income() As C_Income
		Set(ByVal Value As C_Income)
			moIncome = Value
		End Set
	End Property

	Public WriteOnly Property ProjectionDates() As C_Projection_Dates
		Set(ByVal Value As C_Projection_Dates)
			moProjectionDates = Value
		End Set
	End Property

	Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
		Get
			Return moProjectionIncomes
		End Get
	End Property

#End Region


#Region " P R I V A T E   M E T H O D S "

	Private Sub BuildDatesForYearly()

		Dim blnTrue As Boolean = True

		'------------------------------------------------------------------------
		'   Create the collection of dates based on the payment pattern given
		'------------------------------------------------------------------------
		Dim olDates As New List(Of String)
		' Dates run from the lifespan start, not the projection start, so earlier payments still
		' count toward an occurrence limit.
		olDates = moIncome.YearlyPattern.GetDatesInRange(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeEndDate.BaseDate)

		'------------------------------------------------------------------------
		'   Create the individual projections for each of the dates
		'------------------------------------------------------------------------
		Dim intArrayIndex As Integer = 1
		Dim clsDate As New C_Date
		For Each strDate As String In olDates
			clsDate.SortDateString = strDate

			With New C_Add_Paycheck_Delay(clsDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				' A delayed date on or after the stop date ends the walk, so a payment landing on
				' the stop date itself is not projected.
				If clsDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit For
			End If

			Select Case moProjectionDates.DateInIncomeRange(clsDate)
				Case blnTrue
					'------------------------------------------------------------------------
					'   The income would be paid out on this date
					'------------------------------------------------------------------------
					If moNewProjectionIncome.GetProjectionIncome(clsDate.BaseDate) Then
						moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
						' A date the helper rejects adds no receipt and leaves the counter as is,
						' so it does not use up an occurrence.
						intArrayIndex += 1
					End If

				Case Else
					'------------------------------------------------------------------------
					'   The income was not projected out. Don't increment our payment amount.
					'------------------------------------------------------------------------
					intArrayIndex += 1
			End Select

			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				' Example with OccursTimes 3: one date before the range raises the index to 2, two
				' in-range dates raise it to 3 and then 4, and the walk ends after three
				' occurrences.
				If intArrayIndex > moIncome.LifeSpan.OccursTimes Then Exit For
			End If

		Next strDate


	End Sub

#End Region


End Class
