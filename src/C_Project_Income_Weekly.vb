#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


''' <summary>
''' Projects one income on an every-N-weeks pattern. Paychecks go through the shared helper; hourly
''' incomes are priced from weekly schedules and HoursPerDay.
''' </summary>
Public Class C_Project_Income_Weekly

#Region " P R I V A T E   V A R S "

	Private moIncome As C_Income
	Private moNewProjectionIncome As New C_New_Projection_Income
	Private moProjectionDates As C_Projection_Dates
	Private moProjectionIncomes As New C_Projection_Incomes
	Private moProjectionHolidays As New List(Of String)

#End Region

#Region " P U B L I C   M E T H O D S "

	''' <summary>
	''' The helper is loaded for both income types but is used only by the paycheck path. Any other
	''' income type adds nothing. The helper is released at the end, so each instance handles one
	''' projection.
	''' </summary>
	Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

		'------------------------------------------------------------------------
		'   Projects the weekly incomes for the given income.
		'------------------------------------------------------------------------

		'--------------------------------------------------------------------
		'	Weekly incomes can be either paychecks or hourly incomes.
		'	These require slightly different processing. 
		'
		'	For paychecks, get the dates for the N-th week value and week value.
		'	Make sure that if the paycheck run into a holiday, or a 
		'	weekend date, it adjusts the paycheck based on the income's "OnWeekend" setting.
		'--------------------------------------------------------------------

		'------------------------------------------------------------------------
		'	if the start date is after the given date, then get out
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

			Select Case moIncome.TypeOfIncome

				Case M_Enums.IncomeType.Paycheck
					'--------------------------------------------------------------------
					'   Otherwise, we need to add all of the payments for our projection
					'		by determining if we fall within our schedule pattern.
					'--------------------------------------------------------------------
					BuildDatesForWeekly()

				Case M_Enums.IncomeType.Hourly
					BuildDatesForHourlyWeekly()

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

	Private Sub BuildDatesForHourlyWeekly()

		Dim blnTrue As Boolean = True

		'------------------------------------------------------------------------
		'	This procedure will build the date scehdule for a weekly projection
		'	but only for an hourly income (and the hours needed to be taken from the
		'	weekly schedule)
		'------------------------------------------------------------------------
		Dim clsGetHolidays As New C_Get_HolidaysNotPaid(moIncome, moProjectionDates)
		Dim intCounter As Integer
		Dim eDayOfWeek As DayOfWeek = moIncome.WeeklyPattern.WeekDay
		Dim intNthWeek As Integer = moIncome.WeeklyPattern.EveryNthWeek

		'------------------------------------------------------------------------
		'   Get the start date and move forward to the right day of the week
		'------------------------------------------------------------------------
		Dim clsStartDate As New C_Date
		clsStartDate.BaseDate = moIncome.LifeSpan.StartDate
		' Moves forward to the first matching weekday on or after the lifespan start, which takes
		' at most six steps.
		Do Until clsStartDate.DayInWeek = eDayOfWeek
			clsStartDate.AddDays(1)
		Loop

		'------------------------------------------------------------------------
		'		Now move forward in the pattern until we come upon the projection start date
		'------------------------------------------------------------------------
		Dim clsCurrentDate As New C_Date
		intCounter = 1
		If clsStartDate.SortDateString < moProjectionDates.IncomeStartDate.SortDateString Then

			Dim clsDateMethods As New C_DateMethods
			Dim clsSpan As New C_DateSpan
			' Worked number: with a span of 10 weeks and N = 2, (10 - 1) \ 2 = 4. The date below
			' then moves (4 - 1) * 2 = 6 weeks, staying on the pattern's phase.
			clsSpan = clsDateMethods.CalculateSpan(clsStartDate.BaseDate, moProjectionDates.IncomeStartDate.BaseDate)

			'------------------------------------------------------------------------
			'		Get the array index so that we can skip past all non-needed values
			'------------------------------------------------------------------------
			intCounter = (clsSpan.Weeks - 1) \ intNthWeek

			'----------------------------------------------------------------------------
			'		If there is only a limited number of occurences, then make
			'			sure that our array index is not greater than the number
			'			of possible occurences.
			'----------------------------------------------------------------------------
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Sub
			End If

			'----------------------------------------------------------------------------
			'		Now, since we know the array index, let's find an existing array 
			'		date within the projection date range.  Once we find a date in
			'		the range, start adding dates to our projection from there.
			'----------------------------------------------------------------------------
			clsCurrentDate.BaseDate = clsStartDate.BaseDate
			' A small span can place this date before the projection start or even before the
			' income start. The loop below walks forward N weeks at a time.
			clsCurrentDate.AddWeeks(((intCounter - 1) * intNthWeek))

			'----------------------------------------------------------------------------
			'		Loop until we find an array date that falls inside of our projection dates
			'----------------------------------------------------------------------------
			Do Until moProjectionDates.DateInIncomeRange(clsCurrentDate) = True

				clsCurrentDate.AddWeeks(intNthWeek)
				intCounter += 1

				' The range was passed without a date falling inside it, so this income has
				' nothing to project.
				If clsCurrentDate.SortDateString > moProjectionDates.IncomeEndDate.SortDateString Then Exit Sub
				If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
					If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Sub
				End If

			Loop

		Else
			clsCurrentDate.BaseDate = clsStartDate.BaseDate
		End If

		'------------------------------------------------------------------------
		'	Read in the hours for each day of the week into an array so that
		'	I get the fastest access possible
		'------------------------------------------------------------------------
		Dim olDayHours As New Hashtable	'	array containing hours for each day of the week
		Dim intDayCounter As Integer = -1

		' HoursPerDay position 0 maps to DayOfWeek.Sunday. A weekday with no entry is read as 0
		' hours.
		For Each decHours As Decimal In moIncome.HoursPerDay
			intDayCounter += 1
			olDayHours.Add(CType(intDayCounter, DayOfWeek), decHours)
		Next decHours

		'------------------------------------------------------------------------
		'	Load the list of weekly hours.  From this list I will know what
		'	hours to place just before a paycheck and if there is overtime.
		'------------------------------------------------------------------------
		Dim clsSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)	'	Load the list of weekly schedules
		Dim olSchedules As Hashtable			'	hours worked for the week

		moProjectionIncomes.SetDateRange()

		clsStartDate = moProjectionDates.IncomeStartDate	'	bring the start date back a bit so that I can find all hours worked before the paycheck but just after the previous paycheck
		' Schedules are loaded from three pay periods before the projection start to three after
		' its end. Worked number: N = 2 widens the window by 6 weeks on each side.
		clsStartDate.AddWeeks(-(intNthWeek * 3))
		Dim clsEndSchedule As C_Date = moProjectionDates.IncomeEndDate
		clsEndSchedule.AddWeeks(intNthWeek * 3)

		'------------------------------------------------------------------------
		'	I need hours for all days a few pay periods before the income's
		'	startdate to a few pay periods after whatever the enddate is
		'------------------------------------------------------------------------
		olSchedules = clsSchedules.SchedulesInDateRange(moIncome.Key, clsStartDate.BaseDate, clsEndSchedule.BaseDate)

		'------------------------------------------------------------------------
		'	Loop through each of the dates
		'------------------------------------------------------------------------
		Dim clsProjectionIncome As C_Projection_Income = Nothing
		Dim clsPreviousDate As New C_Date
		Dim dblHours As Decimal
		Dim decAmount, decHourlyAmount As Decimal


		' The counter carries on from the occurrences passed above, so the limit below counts
		' every pay date since the lifespan start.

		'------------------------------------------------------------------------
		'	Create the individual projections for each of the dates
		'------------------------------------------------------------------------
		Dim clsPayDate As New C_Date
		Do

			decAmount = 0	'	total amount for the given pay period
			dblHours = 0	'	total amount of hours for the given pay period

			'------------------------------------------------------------------------
			'	Generate the receipt date for the current pay date (if any)
			'------------------------------------------------------------------------
			clsPayDate.SortDateString = clsCurrentDate.SortDateString

			With New C_Add_Paycheck_Delay(clsPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With
			If moProjectionDates.DateInIncomeRange(clsPayDate) = False Then Exit Do
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				' The stop date itself is excluded.
				If clsPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit Do
			End If

			'------------------------------------------------------------------------
			'	I have my date, so get out if I am too far ahead
			'------------------------------------------------------------------------
			Select Case moProjectionDates.DateInIncomeRange(clsPayDate)
				Case blnTrue

					'------------------------------------------------------------------------
					'	so find all of the hours between the dates that i have (if any)
					'------------------------------------------------------------------------
					clsPreviousDate.BaseDate = clsPayDate.BaseDate
					' The period is the N weeks ending on the delayed receipt date. Worked number:
					' with N = 2, a Friday receipt covers the 14 days from the Saturday two weeks
					' earlier through that Friday.
					clsPreviousDate.AddWeeks(intNthWeek * -1)
					clsPreviousDate.AddDays(1)

					'------------------------------------------------------------------------
					'	if the week exists then calculate the value
					'------------------------------------------------------------------------
					Do Until clsPreviousDate.SortDateString > clsPayDate.SortDateString
						Select Case olSchedules.ContainsKey(clsPreviousDate.SortDateString)
							Case blnTrue
								'------------------------------------------------------------------------
								'	i have a record for this date that contains the hours worked for that week
								'------------------------------------------------------------------------
								Dim clsHours As C_Weeks_Hours = CType(olSchedules.Item(clsPreviousDate.SortDateString), C_Weeks_Hours)
								'------------------------------------------------------------------------
								'	before figuring out the hours, First make sure that this guy is
								'	not an unpaid holiday
								'------------------------------------------------------------------------
								If clsGetHolidays.DateIsUnpaidHoliday(clsPreviousDate.SortDateString) = False Then

									' An unpaid holiday drops only the regular hours; overtime in
									' the record is still paid. Hours counts overtime at its
									' multiplier, so 5 hours at 1.5 adds 7.5.
									decAmount += (moIncome.NormalAmount * clsHours.RegularHours)
									dblHours += clsHours.RegularHours

								End If
								'------------------------------------------------------------------------
								'	update the amount and hours if there are overtime hours 
								'------------------------------------------------------------------------
								If clsHours.OvertimeHours > 0D Then
									decAmount += (moIncome.NormalAmount * (clsHours.OvertimeHours * clsHours.OvertimeMultiplier))
									dblHours += (clsHours.OvertimeHours * clsHours.OvertimeMultiplier)
								End If
							Case Else
								'------------------------------------------------------------------------
								'	I don't have a record for this date that contains the hours worked for that week
								'	so do it a different way
								'------------------------------------------------------------------------

								'------------------------------------------------------------------------
								'	before figuring out the hours, First make sure that this guy is
								'	not an unpaid holiday
								'------------------------------------------------------------------------
								If clsGetHolidays.DateIsUnpaidHoliday(clsPreviousDate.SortDateString) = False Then

									' Convert.ToDecimal keeps fractional hours, so 7.5 stays 7.5.
									decHourlyAmount = Convert.ToDecimal(olDayHours.Item(CType(clsPreviousDate.BaseDate.DayOfWeek, Object)))
									decAmount += (moIncome.NormalAmount * decHourlyAmount)
									dblHours += decHourlyAmount
								End If
						End Select
						clsPreviousDate.AddDays(1)
					Loop

					clsProjectionIncome = New C_Projection_Income
					clsProjectionIncome.ReceiptDate = clsPayDate.BaseDate
					clsProjectionIncome.ReceiptAmount = decAmount
					clsProjectionIncome.Hours = dblHours
					clsProjectionIncome.IncomeKey = moIncome.Key
					clsProjectionIncome.Description = moIncome.Name
					moProjectionIncomes.Add(clsProjectionIncome)
					intCounter += 1

				Case Else
					intCounter += 1
			End Select

			'------------------------------------------
			'	are we tracking how often we want to do this?
			'------------------------------------------
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				' The counter includes earlier occurrences, so the loop ends after OccursTimes pay dates in all.
				If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Do
			End If

			clsCurrentDate.AddWeeks(intNthWeek)
		Loop


	End Sub

	''' <summary>
	''' Builds paycheck dates every N weeks on the pattern's weekday, beginning with the first one
	''' on or after the lifespan start.
	''' </summary>
	Private Sub BuildDatesForWeekly()

		Dim intCounter As Integer
		Dim eDayOfWeek As DayOfWeek = moIncome.WeeklyPattern.WeekDay
		Dim intNthWeek As Integer = moIncome.WeeklyPattern.EveryNthWeek

		'------------------------------------------------------------------------
		'   Get the start date and move forward to the right day of the week
		'------------------------------------------------------------------------
		Dim clsStartDate As New C_Date
		clsStartDate.BaseDate = moIncome.LifeSpan.StartDate
		Do Until clsStartDate.DayInWeek = eDayOfWeek
			clsStartDate.AddDays(1)
		Loop

		'------------------------------------------------------------------------
		'		Now move forward in the pattern until we come upon the projection start date
		'------------------------------------------------------------------------
		Dim clsCurrentDate As New C_Date
		intCounter = 1
		If clsStartDate.SortDateString < moProjectionDates.IncomeStartDate.SortDateString Then

			Dim clsDateMethods As New C_DateMethods
			Dim clsSpan As New C_DateSpan
			clsSpan = clsDateMethods.CalculateSpan(clsStartDate.BaseDate, moProjectionDates.IncomeStartDate.BaseDate)

			'------------------------------------------------------------------------
			'		Get the array index so that we can skip past all non-needed values
			'------------------------------------------------------------------------
			intCounter = (clsSpan.Weeks - 1) \ intNthWeek

			'----------------------------------------------------------------------------
			'		If there is only a limited number of occurences, then make
			'			sure that our array index is not greater than the number
			'			of possible occurences.
			'----------------------------------------------------------------------------
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Sub
			End If

			'----------------------------------------------------------------------------
			'		Now, since we know the array index, let's find an existing array 
			'		date within the projection date range.  Once we find a date in
			'		the range, start adding dates to our projection from there.
			'----------------------------------------------------------------------------
			clsCurrentDate.BaseDate = clsStartDate.BaseDate
			' Stays on the pattern's phase: every move is a whole multiple of N weeks from the
			' aligned start date.
			clsCurrentDate.AddWeeks(((intCounter - 1) * intNthWeek))

			'----------------------------------------------------------------------------
			'		Loop until we find an array date that falls inside of our projection dates
			'----------------------------------------------------------------------------
			Do Until moProjectionDates.DateInIncomeRange(clsCurrentDate) = True

				clsCurrentDate.AddWeeks(intNthWeek)
				intCounter += 1

				If clsCurrentDate.SortDateString > moProjectionDates.IncomeEndDate.SortDateString Then Exit Sub
				If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
					If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Sub
				End If

			Loop

		Else
			clsCurrentDate.BaseDate = clsStartDate.BaseDate
		End If

		'------------------------------------------------------------------------
		'		When I get here, I have a date that needs to be added to the list of
		'		incomes. Now loop through and create the others
		'------------------------------------------------------------------------
		Dim clsPayDate As New C_Date
		Do

			' Copy the cursor so the delay moves only the receipt date.
			clsPayDate.SortDateString = clsCurrentDate.SortDateString

			With New C_Add_Paycheck_Delay(clsPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With
			If moProjectionDates.DateInIncomeRange(clsPayDate) = False Then Exit Do
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				' The stop date itself is excluded.
				If clsPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit Do
			End If

			' Only dates the helper accepts count toward OccursTimes. A rejected date is skipped
			' and the walk goes on.
			If moNewProjectionIncome.GetProjectionIncome(clsPayDate.BaseDate) Then
				moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
				intCounter += 1
				If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
					If intCounter > moIncome.LifeSpan.OccursTimes Then Exit Do
				End If
			End If

			clsCurrentDate.AddWeeks(intNthWeek)

		Loop


	End Sub

#End Region

End Class
