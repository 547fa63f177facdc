''' <summary>
''' Fills the combo box with the HowPaid names split into words. Each value is the name's position
''' as a string, not the enum's own value. With AddAll, an "All" entry with an empty value comes
''' first.
''' </summary>
Public Class C_Populate_How_Paid

    Sub New(ByRef CBox As ComboBox, Optional AddAll As Boolean = False)

        Dim oCB As New C_ComboboxMethods
        Dim oString As New C_StringMethods

        CBox.BeginUpdate()
        CBox.Items.Clear()

        If AddAll Then oCB.AddComboboxItem(CBox, "All", "")

        Dim EnumClass() As String = [Enum].GetNames(GetType(HowPaid))
        For i As Integer = 0 To EnumClass.GetUpperBound(0)
            oCB.AddComboboxItem(CBox, oString.SplitEnumName(EnumClass(i), False), i.ToString())
        Next
        ' Index 1 is the first enum name when "All" was added, otherwise the second.
        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 1

        CBox.EndUpdate()

    End Sub

End Class
