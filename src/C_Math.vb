''' <summary>
''' Small numeric helpers for rounding a Single and turning a ratio into a formatted percentage
''' string.
''' </summary>
Public Class C_Math

    Public Sub New()

    End Sub

    Public Function RoundSingle(ByVal Value As Single, ByVal DecimalPlaces As Integer) As Single
        ' The value is converted to Decimal before rounding, so 2.345 at two places rounds away
        ' from zero to 2.35.
        RoundSingle = Math.Round(CDec(Value), DecimalPlaces, MidpointRounding.AwayFromZero)
    End Function

    Public Function PercentValue(ByVal Numerator As Decimal, ByVal Denominator As Decimal, _
                                 Optional ByVal DecPlaces As Short = 1 _
                                 ) As String
        Dim lpercent As Decimal = 0
        Try
            ' A zero Denominator makes Decimal division throw, and the catch leaves the percentage
            ' at 0.
            lpercent = (Numerator / Denominator) * 100
        Catch ex As Exception
            'ignore
        End Try

        Dim lMe As New C_StringMethods
        Return lMe.MoneyFormat(lpercent, True, DecPlaces, False)

    End Function

End Class
