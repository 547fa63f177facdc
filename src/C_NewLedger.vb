''' <summary>
''' Builds a new ledger of the given type, dated from the current base date, with a parent key only
''' when one is given.
''' </summary>
Public Class C_NewLedger

    Public Function NewLedger(ByVal Type As LedgerType, Optional ByVal ParentKey As String = "") As C_Ledger

        Dim oLedger As New C_Ledger

        If ParentKey.Length > 0 Then oLedger.ParentKey = ParentKey
        oLedger.TypeOfLedger = Type
        oLedger.BeginningBalanceDate = goCurrentDate.BaseDate

        Return oLedger

    End Function

End Class
