''' <summary>
''' Hands out colors from a fixed cycle of ten for successive chart series, wrapping to the first
''' after the last. miIndex starts at -1, meaning no current color, so callers must call
''' AdvanceColor, NextColor or StartCurrentColor before reading CurrentColor; reading it at -1
''' throws ArgumentOutOfRangeException. SetColorIndex stores any value unchecked.
''' </summary>
Public Class C_ColorList
    ' Useful in charts.
    Private miIndex As Integer = -1
    Private moColors As New System.Collections.Generic.List(Of System.Drawing.Color)
    Public Sub New()
        With moColors
            .Add(Color.LightSeaGreen)
            .Add(Color.LightSteelBlue)
            .Add(Color.LightCoral)
            .Add(Color.Pink)
            .Add(Color.LightGray)
            .Add(Color.LightSalmon)
            .Add(Color.LightBlue)
            .Add(Color.Gray)
            .Add(Color.Coral)
            .Add(Color.Cyan)
        End With
    End Sub

    Public Sub AdvanceColor()
        miIndex += 1
        ' Wraps after index 9 back to 0, so the eleventh advance returns the first color again.
        If miIndex > moColors.Count - 1 Then
            miIndex = 0
        End If
    End Sub

    Public Sub Reset()
        miIndex = -1
    End Sub

    Public Sub SetColorIndex(ByVal ColorIndex As Integer)
        miIndex = ColorIndex
    End Sub

    Public Sub StartCurrentColor()
        ' "CurrentColor" starts with first element in colors().
        miIndex = 0
    End Sub

    Public ReadOnly Property CurrentColor() As System.Drawing.Color
        Get
            Return moColors(miIndex)
        End Get
    End Property

    Public ReadOnly Property CurrentColorIndex() As Integer
        Get
            Return miIndex
        End Get
    End Property

    Public ReadOnly Property NextColor() As Color
        Get
            ' Reading this property changes state: each read advances the index, so two reads move
            ' two steps.
            miIndex += 1
            If miIndex > moColors.Count - 1 Then
                miIndex = 0
            End If
            Return moColors(miIndex)
        End Get
    End Property

End Class
