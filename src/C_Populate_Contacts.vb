''' <summary>
''' Fills a combo box with contact names tagged by contact key, favourites first and then the rest.
''' It selects the first entry when there is one.
''' </summary>
Public Class C_Populate_Contacts

    Sub New(ByRef CBox As ComboBox)
        Dim lMe As New C_ComboboxMethods
        ' Repainting is suspended while the list is cleared and rebuilt.
        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim lContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)
        For Each lContact As C_Contact In lContacts.ItemsFav
            lMe.AddComboboxItem(CBox, lContact.Name, lContact.Key)
        Next
        For Each lContact As C_Contact In lContacts.ItemsNonFav
            lMe.AddComboboxItem(CBox, lContact.Name, lContact.Key)
        Next
        lContacts = Nothing

        If CBox.Items.Count > 0 Then
            CBox.SelectedIndex = 0
        End If

        CBox.EndUpdate()

    End Sub

End Class
