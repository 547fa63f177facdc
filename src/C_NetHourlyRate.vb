''' <summary>
''' Works out a net hourly pay rate once, in the constructor, by one of three methods picked by
''' calcType, and exposes it only as formatted text. Each method sets the rate only when all of its
''' own inputs are positive; the inputs of the other methods are ignored. If the inputs fail that
''' check, or an exception such as an overflow is thrown, the rate stays at zero and HourlyRate
''' returns an empty string.
''' </summary>
Public Class C_NetHourlyRate

    Enum calcType
        Paycheck
        DeductionPercent
        PaycheckWithNoOvertime
    End Enum

    Private mcNetHourlyRate As Decimal = 0D

    Public Sub New(ByVal CalculationType As calcType, ByVal PaycheckCalcGrossHourlyRate As Decimal, ByVal PaycheckCalcGrossAmt As Decimal, ByVal PaycheckCalcNetAmt As Decimal,
                   ByVal GrossHourlyRate As Decimal, ByVal PercentDeduction As Decimal, ByVal PaycheckAmount As Decimal, ByVal Hours As Decimal)

        mcNetHourlyRate = 0D

        Try

            Select Case CalculationType
                Case calcType.Paycheck
                    If PaycheckCalcNetAmt > 0 _
                        AndAlso PaycheckCalcGrossAmt > 0 _
                        AndAlso PaycheckCalcGrossHourlyRate > 0 Then
                        ' part1 is the share of gross withheld, so the result equals rate ×
                        ' net/gross; for example gross 1000, net 800 and rate 25 give part1 0.2
                        ' and a net rate of 20.
                        Dim part1 As Decimal = 1.0D - (PaycheckCalcNetAmt / PaycheckCalcGrossAmt)
                        mcNetHourlyRate = PaycheckCalcGrossHourlyRate - (PaycheckCalcGrossHourlyRate * part1)
                    End If

                Case calcType.DeductionPercent
                    If GrossHourlyRate > 0 _
                        AndAlso PercentDeduction > 0 Then
                        ' For example, 20 gross with 15 percent deducted gives 20 - 3 = 17.
                        mcNetHourlyRate = GrossHourlyRate - (GrossHourlyRate * (PercentDeduction / 100D))
                    End If

                Case calcType.PaycheckWithNoOvertime
                    If PaycheckAmount > 0 _
                        AndAlso Hours > 0 Then
                        ' For example, a 600 paycheck over 40 hours gives 15.
                        mcNetHourlyRate = PaycheckAmount / Hours
                    End If

            End Select

        Catch ex As Exception

        End Try
    End Sub


    Public ReadOnly Property HourlyRate() As String
        Get
            ' A zero or negative rate means nothing was calculated, so the caller gets blank text.
            If mcNetHourlyRate <= 0 Then
                Return String.Empty
            Else
                Dim string_methods As New C_StringMethods
                Return string_methods.MoneyFormat(mcNetHourlyRate, False, 2, False)
            End If
        End Get
    End Property

End Class
