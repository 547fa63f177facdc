''' <summary>
''' Holds charge and refund totals for one card, each starting at zero.
''' </summary>
Public Class C_Credit_Cards_New_Activity
    Public NewCharges As Decimal = 0
    Public Refunds As Decimal = 0
    Public RefundsLastStmt As Decimal = 0
    Public RefundsNextStmt As Decimal = 0
End Class
