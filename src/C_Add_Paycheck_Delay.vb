' Moves the pay period end date in place by the paycheck delay. A negative delay passes its size
' to AddWorkdays, zero leaves the date alone, and a positive delay goes to AddDays with the
' weekend rule.
Option Strict On

Public Class C_Add_Paycheck_Delay

    Sub New(ByRef PayPeriodEndDate As C_Date, PaycheckDelay As Decimal, HolidaySortDates As List(Of String), OnWeekend As OnWeekendAction)


        Select Case PaycheckDelay
            Case Is < 0
                PayPeriodEndDate.AddWorkdays(CInt(PaycheckDelay) * -1, HolidaySortDates)
            Case 0
            Case Else
                PayPeriodEndDate.AddDays(CInt(PaycheckDelay), HolidaySortDates, OnWeekend)
        End Select

    End Sub

End Class
