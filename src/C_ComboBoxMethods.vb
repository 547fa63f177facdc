''' <summary>
''' Adds and selects ComboBox entries that are C_ComboboxItemWithTag objects, each pairing display
''' text with a hidden tag string. The selection helpers walk the items by setting SelectedIndex one
''' at a time between BeginUpdate and EndUpdate, and restore the previous index when nothing
''' matches. Every item in the box must be a C_ComboboxItemWithTag, or the casts throw
''' InvalidCastException.
''' </summary>
Public Class C_ComboboxMethods

  Public Sub AddComboboxItem(ByRef CBox As ComboBox, ByVal ItemText As String, ByVal TagText As String)
    Dim ComboItem As New C_ComboboxItemWithTag
    ComboItem.DisplayText = ItemText
    ComboItem.ItemTag = TagText
    CBox.Items.Add(ComboItem)
  End Sub

  Public Function ComboboxItemTagAsInteger(ByRef CBox As ComboBox) As Integer
    ' No selection or a non-numeric tag throws here; unlike the string version there is no
    ' fallback.
    Return Convert.ToInt32(CType(CBox.SelectedItem, C_ComboboxItemWithTag).ItemTag)
  End Function

  Public Function ComboboxItemTagAsString(ByRef CBox As ComboBox) As String
    Try
      Return CType(CBox.SelectedItem, C_ComboboxItemWithTag).ItemTag
    Catch ex As Exception
      ' A missing selection gives an empty string instead of an exception.
      Return String.Empty
    End Try
  End Function

  Public Sub SelectComboBoxItem(ByRef CBox As ComboBox, ByVal ItemText As String)
    Dim bFound As Boolean = False
    If CBox.Items.Count > 0 Then
      Dim CurrentEntry As Integer = CBox.SelectedIndex
      CBox.BeginUpdate()
      For LP As Integer = 0 To CBox.Items.Count - 1
        ' Because SelectedIndex changes for each item tried, SelectedIndexChanged handlers on the
        ' box can run once per step, not only for the final choice.
        CBox.SelectedIndex = LP
        If CType(CBox.SelectedItem, C_ComboboxItemWithTag).DisplayText = ItemText Then
          CBox.SelectedIndex = LP
          bFound = True
          Exit For
        End If
      Next
      If bFound = False Then
        ' CurrentEntry may be -1, in which case the selection is cleared again.
        CBox.SelectedIndex = CurrentEntry
      End If
      CBox.EndUpdate()
    End If
  End Sub

  Public Sub SelectComboboxItemByTag(ByRef CBox As ComboBox, ByVal TagItem As String)
    ' Selects by the value in the tag.
    Dim bFound As Boolean = False
    ' There is no item-count check here; with an empty box the loop does nothing and the index is
    ' set back to its current value.
    Dim CurrentEntry As Integer = CBox.SelectedIndex
    CBox.BeginUpdate()
    For LP As Integer = 0 To CBox.Items.Count - 1
      CBox.SelectedIndex = LP
      If CType(CBox.SelectedItem, C_ComboboxItemWithTag).ItemTag = TagItem Then
        bFound = True
        Exit For
      End If
    Next
    If bFound = False Then
      CBox.SelectedIndex = CurrentEntry
    End If
    CBox.EndUpdate()
  End Sub

End Class
