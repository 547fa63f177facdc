#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


''' <summary>
''' Projects one income on a monthly pattern. Paychecks go through the shared helper; hourly incomes
''' are priced from weekly schedules and HoursPerDay.
''' </summary>
Public Class C_Project_Income_Monthly

#Region " P R I V A T E   V A R S "

	Private moIncome As C_Income
	Private moNewProjectionIncome As New C_New_Projection_Income
	Private moProjectionDates As C_Projection_Dates
	Private moProjectionIncomes As New C_Projection_Incomes
	Private moProjectionHolidays As New List(Of String)

#End Region


#Region " P U B L I C   M E T H O D S "

	''' <summary>
	''' The helper is loaded only for paychecks, because the hourly path builds its incomes
	''' directly. Any other income type adds nothing.
	''' </summary>
	Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

		'------------------------------------------------------------------------
		'   Projects the Monthly Incomes for the given income.
		'------------------------------------------------------------------------

		'--------------------------------------------------------------------
		'	Monthly incomes can be either paychecks or hourly incomes.
		'	These require slightly different processing. 
		'
		'	For paychecks, get the dates for the N-th value and day values.
		'	Make sure that if the paycheck run into a holiday, or a
		'	weekend date, it adjusts the paycheck based on the income's "OnWeekend" setting.
		'--------------------------------------------------------------------

		If moIncome.LifeSpan.StartDateSortString <= moProjectionDates.IncomeEndDate.SortDateString Then

			'--------------------------------------------------------------------
			'   Get the holidays that might fall within the projection dates
			'--------------------------------------------------------------------
			With New C_Get_Holidays(moIncome, moProjectionDates)
				moProjectionHolidays = .ProjectionHolidays
			End With

			Select Case moIncome.TypeOfIncome

				Case M_Enums.IncomeType.Paycheck

					'-------------------------------------------------------------------
					'   For paycheck's, project the income based on the Date-methods
					'-------------------------------------------------------------------
					With moNewProjectionIncome
						.Income = moIncome
						.ProjectionDates = moProjectionDates
						.ProjectionHolidays = moProjectionHolidays
					End With

					BuildDatesForMonthly()
					moNewProjectionIncome = Nothing

				Case M_Enums.IncomeType.Hourly

					BuildDatesForHourly()

			End Select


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

	Private Sub BuildDatesForHourly()

		Dim blnTrue As Boolean = True

		'------------------------------------------------------------------------
		'	This procedure builds all of the incomes based on Hours worked everyDay
		'------------------------------------------------------------------------
		Dim clsGetHolidays As New C_Get_HolidaysNotPaid(moIncome, moProjectionDates)
		Dim clsDateMethods As New C_DateMethods
		Dim clsStartDate As New C_Date
		' Start one month before the first of the start month. Each pay date then has an earlier
		' date in the list to mark the start of its pay period, because the loop below begins at
		' index 1.
		clsStartDate.BaseDate = clsDateMethods.GetFirstDateInMonth(moIncome.LifeSpan.StartDate)
		clsStartDate.AddMonths(-1)

		'------------------------------------------------------------------------
		'	Loop through and get all of the dates
		'------------------------------------------------------------------------
		Dim olDates As New List(Of String)
		With moIncome.MonthlyPattern
			' One GetDatesInRange call is made per Nth value and the results are merged. The sort
			' relies on SortDateString order matching date order.
			For intNthIndex As Integer = 0 To CInt(.NthValue.GetUpperBound(0))
				olDates.AddRange(CType(.GetDatesInRange(clsStartDate.BaseDate, moProjectionDates.IncomeEndDate.BaseDate, intNthIndex), IEnumerable(Of String)))
			Next intNthIndex

			olDates.Sort()
		End With

		'------------------------------------------------------------------------
		'	Now loop through the dates and get the information from each
		'	week assuming that I don't currently have a paycheck between this
		'	date and the previous date.
		'------------------------------------------------------------------------
		Dim olDayHours As New Hashtable	'	array containing hours for each day of the week
		' HoursPerDay is read in order, so position 0 maps to DayOfWeek.Sunday and position 6 to
		' Saturday. A weekday with no entry is read as 0 hours later.
		Dim intDayCounter As Integer = -1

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

		Dim clsStartSchedule As New C_Date
		' Schedules are loaded from six months before the projection start to six months after its
		' end. This window covers the days of the pay period that leads up to the first projected
		' pay date.
		clsStartSchedule = moProjectionDates.IncomeStartDate	'	bring the start date back a bit so that I can find all hours worked before the paycheck but just after the previous paycheck
		clsStartSchedule.AddMonths(-6)
		Dim clsEndSchedule As C_Date = moProjectionDates.IncomeEndDate
		clsEndSchedule.AddMonths(6)

		'------------------------------------------------------------------------
		'	I need hours for all days well before the income's startdate
		'	to well after whatever the enddate is
		'------------------------------------------------------------------------
		olSchedules = clsSchedules.SchedulesInDateRange(moIncome.Key, clsStartSchedule.BaseDate, clsEndSchedule.BaseDate)
		Dim intCounter As Integer = 1
		Dim clsCurrentDate As New C_Date
		Dim clsPreviousDate As New C_Date
		Dim clsPeriodEndDate As New C_Date

		'------------------------------------------------------------------------
		'	Loop through each of the dates
		'------------------------------------------------------------------------
		Dim dblHours As Decimal
		Dim decAmount, decHourlyAmount As Decimal
		Dim clsProjectionIncome As C_Projection_Income = Nothing
		Dim clsHours As New C_Weeks_Hours

		' The pay period for date i runs from the day after date i - 1 through date i. A list with
		' fewer than two dates produces no incomes.
		For intCounter2 As Integer = 1 To olDates.Count - 1

			decAmount = 0	'	total amount for the given pay period
			dblHours = 0	'	total amount of hours for the given pay period

			'------------------------------------------------------------------------
			'	Generate the receipt date for the current pay date (if any)
			'------------------------------------------------------------------------
			clsCurrentDate.SortDateString = olDates.Item(intCounter2)
			' Keeps the undelayed pay date as the end of the period. Hours are counted up to it,
			' while the receipt date takes the delay.
			clsPeriodEndDate.BaseDate = clsCurrentDate.BaseDate

			'------------------------------------------------------------------------
			'	Now make sure that the guy is not just before the enddate
			'	of my extend projection.
			'------------------------------------------------------------------------
			With New C_Add_Paycheck_Delay(clsCurrentDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				' The dates are ascending, so the first receipt that reaches the stop date ends
				' the projection. The stop date itself is excluded.
				If clsCurrentDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit For
			End If

			'------------------------------------------------------------------------
			'	make sure that I do want this income projected
			'------------------------------------------------------------------------
			Select Case moProjectionDates.DateInIncomeRange(clsCurrentDate)
				Case blnTrue

					'------------------------------------------------------------------------
					'	so find all of the hours between the previous pay date and
					'	this one (if any)
					'------------------------------------------------------------------------
					clsPreviousDate.SortDateString = olDates.Item(intCounter2 - 1)
					clsPreviousDate.AddDays(1)

					'------------------------------------------------------------------------
					'	if the week exists then calculate the value
					'------------------------------------------------------------------------
					Do Until clsPreviousDate.SortDateString > clsPeriodEndDate.SortDateString
						' A day with a schedule record takes its hours from that record. A day
						' without one falls back to HoursPerDay for its weekday.
						Select Case olSchedules.ContainsKey(clsPreviousDate.SortDateString)
							Case blnTrue
								'------------------------------------------------------------------------
								'	i have a record for this date that contains the hours worked for that week
								'------------------------------------------------------------------------
								clsHours = CType(olSchedules.Item(clsPreviousDate.SortDateString), C_Weeks_Hours)
								'------------------------------------------------------------------------
								'	before figuring out the date, First make sure that this guy is
								'	not an unpaid holiday
								'------------------------------------------------------------------------
								If clsGetHolidays.DateIsUnpaidHoliday(clsPreviousDate.SortDateString) = False Then

									' An unpaid holiday drops only the regular hours; overtime in
									' the record is still paid. Worked number: rate 20, 40 regular
									' hours, 5 overtime hours at 1.5 gives 800 + 150 = 950, and
									' Hours = 47.5.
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

									' Convert.ToDecimal keeps fractional hours, so 7.5 stays
									' 7.5. A missing weekday entry gives 0.
									decHourlyAmount = Convert.ToDecimal(olDayHours.Item(CType(clsPreviousDate.BaseDate.DayOfWeek, Object)))
									decAmount += moIncome.NormalAmount * decHourlyAmount
									dblHours += decHourlyAmount

								End If
						End Select
						clsPreviousDate.AddDays(1)
					Loop

					clsProjectionIncome = New C_Projection_Income
					clsProjectionIncome.ReceiptDate = clsCurrentDate.BaseDate
					clsProjectionIncome.ReceiptAmount = decAmount
					clsProjectionIncome.Hours = dblHours
					clsProjectionIncome.IncomeKey = moIncome.Key
					clsProjectionIncome.Description = moIncome.Name
					moProjectionIncomes.Add(clsProjectionIncome)
					intCounter += 1

				Case Else
					' Pay dates outside the range still count toward OccursTimes. The counter
					' starts at 1, so exactly OccursTimes dates are processed before the loop
					' ends.
					intCounter += 1
			End Select

			'------------------------------------------
			'	are we tracking how often we want to do this?
			'------------------------------------------
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				If intCounter > moIncome.LifeSpan.OccursTimes Then Exit For
			End If

		Next intCounter2

	End Sub

	Private Sub BuildDatesForMonthly()

		Dim blnTrue As Boolean = True

		'------------------------------------------------------------------------
		'   Create the collection of dates based on the payment pattern given
		'------------------------------------------------------------------------
		Dim olDates As New List(Of String)
		With moIncome.MonthlyPattern
			' If any GetDatesInRange call fails, collection stops quietly. Whatever dates were
			' gathered before the failure are used, and that may be none.
			Try
				For intCounter As Integer = 0 To CInt(.NthValue.GetUpperBound(0))
					olDates.AddRange(CType(.GetDatesInRange(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeEndDate.BaseDate, intCounter), IEnumerable(Of String)))
				Next intCounter
			Catch ex As Exception

			End Try
		End With

		If olDates.Count > 1 Then olDates.Sort()

		'------------------------------------------------------------------------
		'   Create the individual projections for each of the dates
		'------------------------------------------------------------------------
		Dim intArrayIndex As Integer = 1
		Dim clsDate As New C_Date
		For Each strDate As String In olDates
			clsDate.SortDateString = strDate

			'------------------------------------------------------------------------
			'	apply any pay period delay specified
			'------------------------------------------------------------------------
			With New C_Add_Paycheck_Delay(clsDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
			End With
			' The dates are ascending, so the first delayed date that reaches the stop date ends
			' the loop. The stop date itself is excluded.
			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
				If clsDate.SortDateString >= moIncome.LifeSpan.StopDateSortString Then Exit For
			End If

			Select Case moProjectionDates.DateInIncomeRange(clsDate)
				Case blnTrue
					'------------------------------------------------------------------------
					'   The income would be paid out on this date
					'------------------------------------------------------------------------
					If moNewProjectionIncome.GetProjectionIncome(clsDate.BaseDate) Then
						moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
						' Only in-range dates that the helper accepts are counted here.
						intArrayIndex += 1
					End If

				Case Else
					'------------------------------------------------------------------------
					'   The income was not projected out. Don't increment our payment amount.
					'------------------------------------------------------------------------
					intArrayIndex += 1
			End Select

			If moIncome.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
				If intArrayIndex > moIncome.LifeSpan.OccursTimes Then Exit For
			End If

		Next strDate

	End Sub

#End Region


End Class
