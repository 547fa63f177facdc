''' <summary>
''' Checks the shared text and date helpers by round trips: money amounts are formatted and read
''' back, typed text that is not a number reads as zero, and sort-date strings order like dates and
''' rebuild the same date even under a day-first culture.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub MoneyTextReadsBackToTheSameAmount()
        Dim o As New C_StringMethods
        ' Each amount, including zero and a negative, must survive MoneyFormat and then read back
        ' unchanged through both Convert.ToDecimal and DecimalFromText.
        For Each lcAmount As Decimal In {1234567.5D, -1234.56D, 0.5D, 0D}
            Dim ltText As String = o.MoneyFormat(lcAmount)
            Assert.Equal(lcAmount, Convert.ToDecimal(ltText))
            Assert.Equal(lcAmount, o.DecimalFromText(ltText))
        Next
        ' 1234.565 rounds up at two places to 1,234.57, and -0.001 rounds to zero and shows no
        ' minus sign.
        Assert.Equal("1,234.57", o.MoneyFormat(1234.565D))
        Assert.Equal("-1,234.50", o.MoneyFormat(-1234.5D))
        Assert.Equal("0.00", o.MoneyFormat(-0.001D))
        Assert.Equal(".50", o.MoneyFormat(0.5D, False))
        ' With True as the fourth argument a negative is shown in parentheses, which
        ' DecimalFromText reads back as negative.
        Assert.Equal("(3.25)", o.MoneyFormat(-3.25D, True, 2, True))
        Assert.Equal(-3.25D, o.DecimalFromText("(3.25)"))
    End Sub

    <Fact>
    Public Sub TypedAmountsThatAreNotNumbersReadAsZero()
        Dim o As New C_StringMethods
        Assert.Equal(0D, o.DecimalFromText(""))
        Assert.Equal(0D, o.DecimalFromText(Nothing))
        Assert.Equal(0D, o.DecimalFromText("abc"))
        Assert.Equal(0D, o.DecimalFromText("-"))
        Assert.Equal(1234.5D, o.DecimalFromText(" $1,234.50 "))
    End Sub

    <Fact>
    Public Sub SortDatesOrderAsDatesAndReadBack()
        Dim o As New C_DateMethods
        Assert.Equal("20260305", o(New Date(2026, 3, 5, 23, 59, 0)))
        Assert.True(String.Compare(o(New Date(2026, 2, 28)), o(New Date(2026, 12, 1))) < 0)
        Assert.Equal(New Date(2026, 3, 5), o.BuildDate("20260305"))
        ' A user whose dates are written day first (en-GB) reads the same date back.
        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is restored in Finally, so a failed assertion cannot leave en-GB set for
        ' later tests.
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Assert.Equal(New Date(2026, 3, 5), o.BuildDate("20260305"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
        End Try
        Dim oRange As New C_DateProperties
        Assert.True(oRange(New Date(2026, 3, 5, 18, 0, 0), New Date(2026, 3, 1), New Date(2026, 3, 5)))
        Assert.False(oRange(New Date(2026, 3, 6), New Date(2026, 3, 1), New Date(2026, 3, 5)))
    End Sub

End Class
