''' <summary>
''' Strips a numeric string down to an optional leading minus sign, digits and the first decimal
''' separator, using the global gtDecimalPoint as the separator. CleaningProcess does the work and
''' records the cleaned text and two decimal-place counts in fields. The string constructor and
''' CleanString both run it, after which the read-only properties report the latest result. Each run
''' resets the fields, so one instance can be reused.
''' </summary>
Public Class C_CleanNumericString

    Public Sub New()

    End Sub

    Public Sub New(ByVal OriginalString As String, Optional ByVal OriginalDecimalPoint As String = "")
        CleaningProcess(OriginalString)
    End Sub

    Public Function CleanString(ByVal OriginalString As String, Optional ByVal RemoveMinus As Boolean = False) As String
        CleaningProcess(OriginalString)
        ' Drops only a leading minus: "-12.50" becomes "12.50".
        If RemoveMinus = True Then
            If mtCleanedString.StartsWith("-") = True Then
                mtCleanedString = mtCleanedString.Substring(1)
            End If
        End If
        Return mtCleanedString
    End Function

    Private miDecimalPlaces As Integer = 0
    Private miOriginalDecimalPlaces As Integer = 0
    Private mtCleanedString As String = ""

    Public ReadOnly Property CleanedString() As String
        Get
            Return mtCleanedString
        End Get
    End Property

    Public ReadOnly Property DecimalPlaces() As Integer
        Get
            Return miDecimalPlaces
        End Get
    End Property

    Public ReadOnly Property OriginalDecimalPlaces() As Integer
        Get
            Return miOriginalDecimalPlaces
        End Get
    End Property

    Private Sub CleaningProcess(ByVal OriginalString As String)
        ' In cases where the OriginalString has unwanted characters, this
        ' class is probably used to remove those unwanted characters.
        miDecimalPlaces = 0
        miOriginalDecimalPlaces = 0
        ' With "." as separator, "$1,234.5x6" has the point at index 6 and length 10, so
        ' OriginalDecimalPlaces is 3, counting every character after the point; the cleaned
        ' "1234.56" gives DecimalPlaces 2.
        Dim DecimalLocation As Integer = OriginalString.IndexOf(gtDecimalPoint)
        ' Stays zero when there is no decimal point.
        If DecimalLocation > -1 Then
            miOriginalDecimalPlaces = OriginalString.Length - DecimalLocation - 1
        End If
        Dim SignPrefix As String = ""
        Dim ColumnIndex As Integer = 0
        ' Below makes sure the sign stays in the correct position.
        If OriginalString.StartsWith("-") = True Then
            SignPrefix = "-"
            ColumnIndex += 1
        End If
        Dim FoundDecimal As Boolean = False
        Dim TemporaryString As String = ""
        Dim Character As String = ""
        For Letter As Integer = ColumnIndex To OriginalString.Length - 1
            Character = OriginalString.Substring(Letter, 1)
            Select Case Character
                ' Only ASCII digits are kept; grouping separators, currency symbols and spaces are
                ' discarded. An empty input yields "" and a lone "-" yields "-".
                Case Is = "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    TemporaryString &= Character
                Case Is = gtDecimalPoint
                    ' Later separators are dropped, so "1.2.3" becomes "1.23".
                    If FoundDecimal = False Then
                        TemporaryString &= gtDecimalPoint
                        FoundDecimal = True
                    End If
            End Select
        Next
        mtCleanedString = SignPrefix & TemporaryString
        DecimalLocation = mtCleanedString.IndexOf(gtDecimalPoint)
        If DecimalLocation > -1 Then
            miDecimalPlaces = mtCleanedString.Length - DecimalLocation - 1
        End If
    End Sub
End Class
