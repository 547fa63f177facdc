#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


''' <summary>
''' Projects one income on a daily pattern. Set Income and ProjectionDates, call DoProjection, then
''' read ProjectionIncomes. Results are only ever appended to.
''' </summary>
Public Class C_Project_Income_Daily

#Region " P R I V A T E   V A R S "

	Private moIncome As C_Income
	Private moNewProjectionIncome As New C_New_Projection_Income
	Private moProjectionDates As C_Projection_Dates
	Private moProjectionIncomes As New C_Projection_Incomes
	Private moProjectionHolidays As New List(Of String)

#End Region


#Region " P U B L I C   M E T H O D S "

	''' <summary>
	''' An income that starts after the projection's income end date adds nothing. The helper is
	''' released at the end, so each instance handles one projection.
	''' </summary>
	Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

		'------------------------------------------------------------------------
		'   Projects the daily incomes for the given income.
		'------------------------------------------------------------------------
		If moIncome.LifeSpan.StartDateSortString <= moProjectionDates.IncomeEndDate.SortDateString Then

			'--------------------------------------------------------------------
			'   Get the holidays that might fall within the projection dates
			'--------------------------------------------------------------------
			With New C_Get_Holidays(moIncome, moProjectionDates)
				' The same holiday list goes to the helper and to every paycheck delay below, so
				' all of them treat holidays the same way.
				moProjectionHolidays = .ProjectionHolidays
			End With

			'--------------------------------------------------------------------
			'   Load our "income adjusting class"
			'--------------------------------------------------------------------
			With moNewProjectionIncome
				.Income = moIncome
				.ProjectionDates = moProjectionDates
				.ProjectionHolidays = moProjectionHolidays
			End With

			' A pattern type other than these two adds nothing.
			Select Case moIncome.DailyPattern.TypeOfPattern

				Case M_Enums.TypeOfDailyPattern.EveryNDays

					BuildDatesForEveryNDays()

				Case M_Enums.TypeOfDailyPattern.OnDaysOfWeek

					BuildDatesForOnDaysOfWeek()

			End Select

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

	Private Sub BuildDatesForEveryNDays()

		Dim clsCurrentDate As C_Date
		Dim intArrayIndex As Integer

		clsCurrentDate = New C_Date
		intArrayIndex = 1

		'------------------------------------------------------------------------
		'   If the income's start date comes before our projection date starts
		'		then move the date ahead to the proper number of days
		'------------------------------------------------------------------------
		If moIncome.LifeSpan.StartDateSortString < moProjectionDates.IncomeStartDate.SortDateString Then

			Dim clsDateMethods As New C_DateMethods
			Dim clsSpan As New C_DateSpan
			' Worked number: with a span of 30 days and a pattern of every 7 days, (30 - 1) \ 7 =
			' 4. The date below then moves (4 - 1) * 7 = 21 days past the income start, three
			' whole periods in.
			clsSpan = clsDateMethods.CalculateSpan(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeStartDate.BaseDate)

			'----------------------------------------------------------------------------
			'   Get the array index so that we can skip the proper number of days
			'----------------------------------------------------------------------------
			intArrayIndex = (clsSpan.TotalDays - 1) \ moIncome.DailyPattern.EveryNDays

			'----------------------------------------------------------------------------
			'   If there is only a limited number of occurences, then make
			'	    sure that our array index is not greater than the number
			'		of possible occurences.
			'----------------------------------------------------------------------------
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				If intArrayIndex > moIncome.LifeSpan.OccursTimes Then Exit Sub
			End If

			'----------------------------------------------------------------------------
			'   Get the date and then move to the array index
			'----------------------------------------------------------------------------
			clsCurrentDate.BaseDate = moIncome.LifeSpan.StartDate
			' Every move is a whole multiple of EveryNDays, so the pattern keeps its phase. The
			' landing date can fall short of the projection start; the loop below walks forward
			' from it.
			clsCurrentDate.AddDays(((intArrayIndex - 1) * moIncome.DailyPattern.EveryNDays))

			'----------------------------------------------------------------------------
			'   Loop until we find a date inside of our date range
			'----------------------------------------------------------------------------
			Do Until moProjectionDates.DateInIncomeRange(clsCurrentDate) = True

				clsCurrentDate.AddDays(moIncome.DailyPattern.EveryNDays)
				intArrayIndex += 1

				' The range was passed without a date falling inside it, so this income has
				' nothing to project.
				If clsCurrentDate.SortDateString > moProjectionDates.IncomeEndDate.SortDateString Then Exit Sub
				If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
					If intArrayIndex > moIncome.LifeSpan.OccursTimes Then Exit Sub
				End If

			Loop

		Else
			clsCurrentDate.BaseDate = moIncome.LifeSpan.StartDate
		End If

		'------------------------------------------------------------------------
		'   We have our date. Now let's loop through and build the others.
		'   Build the base date for each income.
		'------------------------------------------------------------------------
		Dim clsDate As New C_Date
		Do

			' Work on a copy so the paycheck delay moves only the receipt date. The pattern keeps
			' stepping from the undelayed date.
			clsDate.BaseDate = clsCurrentDate.BaseDate

			'------------------------------------------------------------------------
			'	apply any pay period delay specified
			'------------------------------------------------------------------------
			With New C_Add_Paycheck_Delay(clsDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With

			'------------------------------------------------------------------------
			'   Stop if we are past our date
			'------------------------------------------------------------------------
			If moProjectionDates.DateInIncomeRange(clsDate) = False Then Exit Do
			' This uses >, so a receipt that falls on the stop date itself is still included.
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				If clsDate.SortDateString > moIncome.LifeSpan.StopDateSortString Then Exit Do
			End If

			'------------------------------------------------------------------------
			'   Add the income to our collection of incomes (after checking for
			'	 changing receipt dates, if the paycheck lands on a weekend or an
			'	 unwanted holiday)
			'------------------------------------------------------------------------
			If moNewProjectionIncome.GetProjectionIncome(clsDate.BaseDate) Then
				' Only dates the helper accepts count toward OccursTimes. A rejected date is
				' skipped and the walk goes on.
				moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)

				intArrayIndex += 1
				If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
					If intArrayIndex > moIncome.LifeSpan.OccursTimes Then Exit Do
				End If

			End If

			'--------------------------------------------------------------------
			'   Move ahead to the next date in the every N days pattern
			'--------------------------------------------------------------------
			clsCurrentDate.AddDays(moIncome.DailyPattern.EveryNDays)

		Loop

	End Sub

	Private Sub BuildDatesForOnDaysOfWeek()

		Dim olSelectedDays As List(Of Integer)
		Dim clsCurrentDate As C_Date
		Dim intArrayIndex As Integer

		' Day numbers that are compared against the DayInWeek of each walked date.
		olSelectedDays = moIncome.DailyPattern.SelectedDays
		intArrayIndex = 0

		'------------------------------------------------------------------------
		'		If the income's start date comes before our projection date starts
		'		then move the date ahead to the proper number of days
		'------------------------------------------------------------------------
		If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
			If moIncome.LifeSpan.StartDate < moProjectionDates.IncomeStartDate.BaseDate Then

				Dim clsDateMethods As New C_DateMethods
				' Counts the selected weekdays from the income start through the day before the
				' projection starts; these occurrences are already spent. If none remain, nothing
				' is projected.
				intArrayIndex = clsDateMethods.GetNumberDaysInSpan(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeStartDate.BaseDate.AddDays(-1), olSelectedDays)
				If intArrayIndex >= moIncome.LifeSpan.OccursTimes Then Exit Sub

			End If
		End If

		'--------------------------------------------------------------------
		'		Now, if the Projection's date is before the income's lifespan start
		'		date, then update the projection dates so that we start at the
		'		projection's start date.
		'--------------------------------------------------------------------
		clsCurrentDate = New C_Date
		If moIncome.LifeSpan.StartDateSortString <= moProjectionDates.IncomeStartDate.SortDateString Then
			clsCurrentDate = moProjectionDates.IncomeStartDate
		Else
			clsCurrentDate.BaseDate = moIncome.LifeSpan.StartDate
		End If

		'		Right now, we have the correct projection start date.
		'		Now, loop through until we get the right corresponding DaysInWeek
		'		that matches the income's days.
		'--------------------------------------------------------------------
		Dim clsDate As New C_Date

		' Walks one day at a time. The weekday match uses the undelayed date, while the range and
		' stop checks use the delayed one.
		Do

			clsDate.BaseDate = clsCurrentDate.BaseDate

			'--------------------------------------------------------------------
			'		apply any pay period delay specified
			'--------------------------------------------------------------------
			With New C_Add_Paycheck_Delay(clsDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With

			'--------------------------------------------------------------------
			'		If we've passed the Projection's end date, then there is
			'		not point in continuing. We've already found the ending
			'		dates for the income.
			'--------------------------------------------------------------------
			If moProjectionDates.DateInIncomeRange(clsDate) = False Then Exit Do
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				' This uses >=, so a receipt on the stop date itself is left out.
				If clsDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit Do
			End If

			'--------------------------------------------------------------------
			'		If we can find a weekday that matches our DailyPattern, then
			'		add the income to our collection of incomes.
			'--------------------------------------------------------------------
			If olSelectedDays.Contains(clsCurrentDate.DayInWeek) Then
				If moNewProjectionIncome.GetProjectionIncome(clsDate.BaseDate) Then
					moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)

					intArrayIndex += 1
					If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
						If intArrayIndex >= moIncome.LifeSpan.OccursTimes Then Exit Do
					End If

				End If
			End If

			clsCurrentDate.AddDays(1)

		Loop


	End Sub

#End Region


End Class
