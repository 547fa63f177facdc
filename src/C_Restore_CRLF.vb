''' <summary>
''' Rebuilds text with uniform CRLF breaks: the text goes into a hidden multiline TextBox, whose
''' Lines split it, and each line is appended with CRLF, the last included, to the exposed output
''' TextBox.
''' </summary>
Public Class C_Restore_CRLF

    Private moInText As New TextBox
    Private moOutText As New TextBox

    Public Sub New(ByVal TheText As String)

        'Turn on multi-line
        moInText.Multiline = True
        moOutText.Multiline = True

        moInText.Text = TheText
        AddCRLF()
    End Sub
    Public ReadOnly Property TBox() As TextBox
        Get
            Return moOutText
        End Get
    End Property
    Public WriteOnly Property NewText As String
        Set(value As String)
            moInText.Text = value
            AddCRLF()
        End Set
    End Property


    Private Sub AddCRLF()

        moOutText.Text = String.Empty
        ' Clearing first lets NewText rebuild cleanly.
        For Each Line In moInText.Lines
            moOutText.Text &= Line & vbCrLf
        Next
    End Sub


End Class
