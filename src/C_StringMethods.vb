Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class C_StringMethods

    ''' <summary>
    ''' Amount rounded to DecimalPlaces with group separators, in the current culture's number
    ''' format, so Convert.ToDecimal reads it back. Negatives get a leading "-", or parentheses
    ''' when UseParensForNegatives is True. IncludeLeadingDigit False drops the 0 before the
    ''' decimal point, so 0.5 gives ".50" and 0 gives ".00".
    ''' </summary>
    Public Function MoneyFormat(ByVal Amount As Decimal, _
                                Optional ByVal IncludeLeadingDigit As Boolean = True, _
                                Optional ByVal DecimalPlaces As Integer = 2, _
                                Optional ByVal UseParensForNegatives As Boolean = False) As String
        Dim lcAmount As Decimal = Math.Round(Amount, DecimalPlaces, MidpointRounding.AwayFromZero)
        ' A negative amount that rounds to zero is shown as a plain zero.
        If lcAmount = 0D Then lcAmount = 0D

        Dim ltPattern As String = "#,##0"
        If DecimalPlaces > 0 Then
            If IncludeLeadingDigit = False Then ltPattern = "#,###"
            ltPattern &= "." & New String("0"c, DecimalPlaces)
        End If
        If UseParensForNegatives = True Then
            ltPattern = ltPattern & ";(" & ltPattern & ")"
        End If
        Return lcAmount.ToString(ltPattern, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Reads an amount from text as typed or as MoneyFormat wrote it: everything but the digits,
    ''' a leading "-" and the first decimal point is ignored, and text in parentheses is
    ''' negative. Empty or unreadable text gives 0.
    ''' </summary>
    Public Function DecimalFromText(ByVal Text As String) As Decimal
        Dim lcValue As Decimal = 0D
        If String.IsNullOrEmpty(Text) Then Return lcValue

        Dim ltText As String = Text.Trim
        Dim lbParens As Boolean = ltText.StartsWith("(") AndAlso ltText.EndsWith(")")
        If lbParens = True Then ltText = ltText.Substring(1, ltText.Length - 2).Trim

        Dim ltCleaned As String = New C_CleanNumericString().CleanString(ltText)
        Dim loFormat As NumberFormatInfo = CType(CultureInfo.InvariantCulture.NumberFormat.Clone, NumberFormatInfo)
        loFormat.NumberDecimalSeparator = gtDecimalPoint
        If Decimal.TryParse(ltCleaned, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, loFormat, lcValue) = False Then
            lcValue = 0D
        End If
        If lbParens = True Then lcValue = -lcValue
        Return lcValue
    End Function

    ''' <summary>
    ''' Puts Text on the clipboard; a non-empty Message is then shown to the user.
    ''' </summary>
    Public Sub CopyToClipboard(ByVal Text As String, ByVal Message As String)
        Clipboard.Clear()
        Clipboard.SetText(Text)
        If Message.Length > 0 Then
            MsgBox(Message, MsgBoxStyle.OkOnly, "You Need A Cash Plan")
        End If
    End Sub

    ''' <summary>
    ''' "BillPayments" gives "Bill Payments"; underscores become spaces too.
    ''' </summary>
    Public Function SplitEnumName(ByVal EnumName As String, Optional ByVal LowerCase As Boolean = False) As String
        Return InsertSpacesInEnumName(EnumName.Replace("_", " "), False, LowerCase)
    End Function

    ''' <summary>
    ''' Separates the words of an enum name: "CreditCardActivity" gives "Credit Card Activity", or
    ''' "Credit_Card_Activity" with UseUnderscores, and a run of capitals stays one word ("DTIRatio"
    ''' gives "DTI Ratio"). LowerCase turns the result to lower case.
    ''' </summary>
    Public Function InsertSpacesInEnumName(ByVal EnumName As String, ByVal UseUnderscores As Boolean, ByVal LowerCase As Boolean) As String
        Dim ltSeparator As String = " "
        If UseUnderscores = True Then ltSeparator = "_"
        Dim ltName As String = Regex.Replace(EnumName, "(?<=[a-z0-9])(?=[A-Z])|(?<=[A-Z])(?=[A-Z][a-z])", ltSeparator)
        If LowerCase = True Then ltName = ltName.ToLower
        Return ltName
    End Function

    ''' <summary>
    ''' Appends Character to Text unless Text already ends with it.
    ''' </summary>
    Public Function AddChar(ByVal Text As String, ByVal Character As String) As String
        If Text.EndsWith(Character) Then Return Text
        Return Text & Character
    End Function

End Class
