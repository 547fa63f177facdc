''' <summary>
''' Plain field holder that defaults to a Bill with an empty name and zero amount.
''' </summary>
Public Class C_Bill_And_CC_Balances
    ' Object to store information about utilization of bills and credit cards
    ' for the period that best fits within the display.
    Public Type As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Bill
    Public Name As String = String.Empty
    Public ColNbr As Integer = 0
    Public Amount As Decimal = 0
End Class
