''' <summary>
''' Fills the combo box with three funding choices: the first day, the fifteenth, and both. Both
''' days are shifted by ColumnAdjustment before being turned into ordinal text, and the first choice
''' is selected.
''' </summary>
Public Class C_Populate_Funded_On

    Sub New(ByRef CBox As ComboBox)

        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim iFirstDay As Integer = 1 + CInt(LocalINIValues.ColumnAdjustment)
        Dim iSecondDay As Integer = 15 + CInt(LocalINIValues.ColumnAdjustment)
        Dim oDate As New C_DateProperties
        Dim FirstDay As String = oDate.OrdinalNumber(iFirstDay)
        Dim SecondDay As String = oDate.OrdinalNumber(iSecondDay)

        CBox.Items.Add(FirstDay)
        CBox.Items.Add(SecondDay)
        CBox.Items.Add(FirstDay & " & " & SecondDay)
        CBox.SelectedIndex = 0
        CBox.EndUpdate()

    End Sub

End Class
