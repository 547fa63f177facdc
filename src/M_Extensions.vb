' Extension that selects the first combo box item whose ToString text exactly equals the given
' text; with no match the selection is left unchanged.
Partial Module M_Extensions

    <System.Runtime.CompilerServices.Extension>
    Public Sub SelectItemByText(ByVal pCombo As ComboBox, ByVal ptText As String)

        For liIndex As Integer = 0 To pCombo.Items.Count - 1
            If pCombo.Items(liIndex).ToString() = ptText Then
                pCombo.SelectedIndex = liIndex
                Exit Sub
            End If
        Next

    End Sub

End Module
