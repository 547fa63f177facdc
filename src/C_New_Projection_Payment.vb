#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


''' <summary>
''' Turns a bill's due date into a projected payment. Set Bill, ProjectionDates and
''' ProjectionHolidays before calling GetProjectionPayment.
''' </summary>
Public Class C_New_Projection_Payment

#Region " P R I V A T E   V A R S "

	Private moBill As C_Bill
	Private moProjectionDates As C_Projection_Dates
	Private moProjectionHolidays As New List(Of String)
	Private moProjectionPayment As C_Projection_Payment = Nothing

#End Region

#Region " P U B L I C   M E T H O D S "

	''' <summary>
	''' Returns False when the bill is not received on a weekend or holiday, or when a moved date
	''' leaves the payment range. On False, NewProjectionPayment still holds the previous payment,
	''' so read it only after True.
	''' </summary>
	Public Function GetProjectionPayment( _
		ByVal NextPaymentDate As Date, _
		Optional ByVal SkipAdjustments As Boolean = False) As Boolean

		'------------------------------------------------------------------------
		'   Calculates the given NextPaymentDate and returns the new payment date and
		'   amount back. If the new payment date does not fall within the projection
		'   schedule, then false is returned.
		'------------------------------------------------------------------------
		Dim blnIsOK As Boolean = False
		Dim blnWasAdjusted As Boolean = False

		'------------------------------------------------------------------------
		'   First, adjust for a weekend or holiday, unless adjustments are skipped
		'------------------------------------------------------------------------
		Dim clsNextPaymentDate As New C_Date
		clsNextPaymentDate.BaseDate = NextPaymentDate

		' Holidays are matched by SortDateString, so the list must hold dates in that same form.
		Select Case clsNextPaymentDate.IsOnSaturday OrElse clsNextPaymentDate.IsOnSunday OrElse moProjectionHolidays.Contains(clsNextPaymentDate.SortDateString)

			Case True

				'	Adjust things according to the OnWeekend setting, otherwise there
				'   is no adjustment needed

				Select Case moBill.OnWeekend

					Case M_Enums.OnWeekendAction.ThatDay
						'   Do nothing here on purpose

					Case M_Enums.OnWeekendAction.NotReceived
						' Leaves with blnIsOK still False, so no payment is created.
						Exit Function

					Case M_Enums.OnWeekendAction.WorkdayAfter
						' When adjustments are skipped, the weekend or holiday date is kept and
						' accepted without a range check.
						If SkipAdjustments = False Then
							clsNextPaymentDate = AdjustForHoliday(clsNextPaymentDate, 1)
							blnWasAdjusted = True
						End If

					Case M_Enums.OnWeekendAction.WorkdayBefore
						If SkipAdjustments = False Then
							clsNextPaymentDate = AdjustForHoliday(clsNextPaymentDate, -1)
							blnWasAdjusted = True
						End If

				End Select

		End Select

		'------------------------------------------------------------------------
		'   Create the object and set the new projection date and amount
		'------------------------------------------------------------------------
		If blnWasAdjusted = False OrElse moProjectionDates.DateInPaymentRange(clsNextPaymentDate) = True Then

			moProjectionPayment = New C_Projection_Payment
			With moProjectionPayment
				.PaymentDate = clsNextPaymentDate.BaseDate
				' The amount is always the bill's NormalAmount, whether or not the date moved.
				.PaymentAmount = moBill.NormalAmount
			End With

			blnIsOK = True

		End If

		Return blnIsOK

	End Function

	Public WriteOnly Property Bill() As C_Bill
		Set(ByVal Value As C_Bill)
			moBill = Value
		End Set
	End Property

	Public ReadOnly Property NewProjectionPayment() As C_Projection_Payment
		Get
			Return moProjectionPayment
		End Get
	End Property

	Public WriteOnly Property ProjectionDates() As C_Projection_Dates
		Set(ByVal Value As C_Projection_Dates)
			moProjectionDates = Value
		End Set
	End Property

	Public WriteOnly Property ProjectionHolidays() As List(Of String)
		Set(ByVal Value As List(Of String))
			moProjectionHolidays = Value
		End Set
	End Property

#End Region

#Region " P R I V A T E   M E T H O D S "

	''' <summary>
	''' Moves the given C_Date object itself, one day at a time in the direction of AdjAmount, and
	''' always at least one day. Worked number: a Saturday with -1 lands on Friday, unless Friday is
	''' a holiday.
	''' </summary>
	Private Function AdjustForHoliday( _
		ByVal PaymentDate As C_Date, _
		ByVal AdjAmount As Integer) As C_Date
		'------------------------------------------------------------------------
		'   Adjust the date by adding the amount to the date, while looking at
		'   holidays and only counting workdays.
		'------------------------------------------------------------------------

		'------------------------------------------------------------------------
		'   Adjust the date, one day at a time
		'------------------------------------------------------------------------
		Do

			PaymentDate.AddDays(AdjAmount)

			'-------------------------------------------------------------------------
			'   If this date is a holiday or not a workday, then keep adjusting
			'   the date. For example, the date falls on a saturday and the
			'   following Monday is a holiday as well, so the date keeps moving
			'   until it lands on a workday that is not a holiday.
			'-------------------------------------------------------------------------
		Loop Until moProjectionHolidays.Contains(PaymentDate.SortDateString) = False AndAlso PaymentDate.IsWorkday

		Return PaymentDate

	End Function

#End Region

End Class
