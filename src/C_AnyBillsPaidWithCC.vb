''' <summary>
''' Checks the bills file for the given card key through C_Bills' default member. If it matches, it
''' shows an error naming the card and the blocked Action and returns True. Otherwise it returns
''' False and shows nothing.
''' </summary>
Public Class C_AnyBillsPaidWithCC

    Public Function AnyBillsArePaidWithCreditCard(ByVal CreditCardKey As String, ByVal CreditCardName As String, ByVal Action As String) As Boolean

        Dim bReturn As Boolean = False
        Dim oBills As New C_Bills(gtApp_Bills_Path)


        If oBills(CreditCardKey) Then
            Dim oString As New C_StringBuilder
            oString.AppendString("The ")
            oString.AppendString(CreditCardName)
            oString.AppendString(" card is used to pay one or more bills ")
            oString.AppendString(vbCrLf)
            oString.AppendString(vbCrLf)
            oString.AppendString("Unable to " & Action & " this credit card")
            Dim oError As New C_DisplayError(oString.FullText)
            oString = Nothing
            bReturn = True
        End If

        Return bReturn

    End Function

End Class
