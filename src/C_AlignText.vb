''' <summary>
''' Fits a piece of text to a fixed width. Set Text, Width and TextAlign, then read AlignedText.
''' </summary>
Public Class C_AlignText

    Private miWidth As Integer = 0
    Private mtText As String = ""
    Private meTextAlign As HorizontalAlignment

    Public ReadOnly Property AlignedText() As String
        Get
            ' Each read re-aligns and stores the result back into the text, so repeated reads work
            ' on the already padded value.
            Return AlignTheText()
        End Get
    End Property

    WriteOnly Property Text As String
        Set(value As String)
            mtText = value
        End Set
    End Property

    WriteOnly Property TextAlign As HorizontalAlignment
        Set(value As HorizontalAlignment)
            meTextAlign = value
        End Set
    End Property

    WriteOnly Property Width As Integer
        Set(value As Integer)
            miWidth = value
        End Set
    End Property

    Private Function AlignTheText() As String

        Dim iDiff As Integer
        Dim iPad As Integer
        Dim iTextLen = mtText.Length
        ' Empty text becomes all spaces, and text longer than the width is cut at the right
        ' whatever the alignment.
        If iTextLen <= 0 Then
            mtText = New String(" "c, miWidth)
        ElseIf iTextLen > miWidth Then
            mtText = mtText.Substring(0, miWidth)
        ElseIf iTextLen <> miWidth Then
            Select Case meTextAlign
                Case HorizontalAlignment.Left
                    mtText = mtText.PadRight(miWidth)
                Case HorizontalAlignment.Center
                    ' Centering puts the odd space on the right. For width 10 and "abc", the
                    ' difference is 7, so 3 spaces go before and 4 after. A difference of 1 simply
                    ' pads right.
                    iDiff = miWidth - mtText.Length
                    Select Case iDiff
                        Case Is <= 0
                        Case 1
                            mtText = mtText.PadRight(miWidth)
                        Case Else
                            iPad = iDiff \ 2
                            mtText = mtText.PadLeft(iPad + mtText.Length)
                            mtText = mtText.PadRight(miWidth)
                    End Select
                Case HorizontalAlignment.Right
                    mtText = mtText.PadLeft(miWidth)
            End Select

        End If

        Return mtText

    End Function

End Class
