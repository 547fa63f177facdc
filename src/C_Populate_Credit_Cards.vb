''' <summary>
''' Refills the combo box with active credit cards, showing each card's name with its key as the
''' value. A card matching KeyExcluded is left out. Amortized cards appear only when
''' IncludeAmortized is set.
''' </summary>
Public Class C_Populate_Credit_Cards

    Sub New(ByRef CBox As ComboBox, Optional IncludeAmortized As Boolean = False, Optional ByVal KeyExcluded As String = "")

        Dim bIncludeCard As Boolean = True
        ' BeginUpdate and EndUpdate hold off redraws while the box is cleared and refilled.
        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCB As New C_ComboboxMethods
        For Each oCC As C_Credit_Card In oCreditCards.Items
            If oCC.Active Then
                bIncludeCard = True
                If KeyExcluded.Length > 0 Then
                    If oCC.Key = KeyExcluded Then
                        bIncludeCard = False
                    End If
                End If
                If bIncludeCard Then
                    If IncludeAmortized Then
                        oCB.AddComboboxItem(CBox, oCC.CardName, oCC.Key)
                    ElseIf Not oCC.Amortized Then
                        oCB.AddComboboxItem(CBox, oCC.CardName, oCC.Key)
                    End If
                End If
            End If
        Next

        CBox.EndUpdate()

    End Sub

End Class
