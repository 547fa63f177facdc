''' <summary>
''' Blanks the contact and logon details of every bill and credit card record in the app's data
''' files. It first copies each original file to the path the caller passes in. Each section runs
''' only when its source file exists. Records are changed in place through the collection's indexer
''' and written back with one Save per file.
''' </summary>
Public Class C_Clear_Contact_Info

    Sub New()

    End Sub

    Public Sub ClearTheInfo(BillsFileCopy As String, CreditCardsFileCopy As String)
        'bills
        If System.IO.File.Exists(M_Members.gtApp_Bills_Path) Then
            ' File.Copy without overwrite fails if the destination exists, so any old copy is
            ' deleted first. File.Delete does nothing when the file is absent.
            System.IO.File.Delete(BillsFileCopy)
            System.IO.File.Copy(M_Members.gtApp_Bills_Path, BillsFileCopy)
            Dim lBills As New C_Bills(M_Members.gtApp_Bills_Path)
            For i = 0 To lBills.Items.Count - 1
                Dim lBill As C_Bill = lBills.Items.Item(i)
                ' The write-back position comes from looking up the record's Key, not from the
                ' loop counter i.
                Dim lIndex As Integer = lBills.IndexOf(lBill.Key)

                lBill.AccountNumber = String.Empty
                lBill.Address = String.Empty
                lBill.Contact = String.Empty
                lBill.Email = String.Empty
                lBill.Telephone = String.Empty
                lBill.URL = String.Empty
                lBill.LogonID = String.Empty
                lBill.Password = String.Empty
                lBill.Notes = String.Empty

                lBills.Item(lIndex) = lBill
            Next i

            lBills.Save()
            lBills = Nothing
        End If

        '-------------------------------------------------------------------------------------------
        'credit cards
        If System.IO.File.Exists(M_Members.gtApp_Credit_Card_Path) Then
            System.IO.File.Delete(CreditCardsFileCopy)
            System.IO.File.Copy(M_Members.gtApp_Credit_Card_Path, CreditCardsFileCopy)
            Dim lCCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
            For j = 0 To lCCards.Items.Count - 1
                Dim lCCard As C_Credit_Card = lCCards.Items.Item(j)
                Dim lIndex As Integer = lCCards.IndexOf(lCCard.Key)

                lCCard.CompanyName = String.Empty
                lCCard.DisputeAddress = String.Empty
                lCCard.EmergencyContact = String.Empty
                lCCard.Email = String.Empty
                lCCard.Telephone = String.Empty
                lCCard.URL = String.Empty
                lCCard.LogonID = String.Empty
                lCCard.Password = String.Empty
                lCCard.Notes = String.Empty
                ' Credit cards also lose their whole CardItems list, which bills have no
                ' counterpart for.
                lCCard.CardItems.Clear()

                lCCards.Item(lIndex) = lCCard
            Next
            lCCards.Save()
            lCCards = Nothing
        End If

    End Sub

End Class
