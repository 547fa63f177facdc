Option Strict On
Option Explicit On
Option Infer Off
Public Class C_GreyOutForm

#Region "Declarations"
    Private anErr As Boolean = False
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Covers the form's client area with a panel showing a screenshot of that area under a
    ''' half-transparent grey layer, so the form looks disabled.
    ''' </summary>
    Public Sub New(ByRef TheForm As Form)
        ' get current window into a bitmap, turn it grey and set it as the screen

        If TheForm.WindowState = FormWindowState.Minimized Then
            TheForm.WindowState = FormWindowState.Normal
            ' Lets the restored window repaint before the screen is captured.
            Application.DoEvents()
        End If
        Dim r As Rectangle = TheForm.RectangleToScreen(TheForm.ClientRectangle)
        Dim bm As New Bitmap(r.Width, r.Height)
        Try

            Using g As Graphics = Graphics.FromImage(bm)
                ' Copies whatever is on screen over the client area, including any window lying on
                ' top of it.
                g.CopyFromScreen(r.Location, New Point(0, 0), r.Size)
                ' Alpha 128 of 255 lets about half of the captured image show through.
                Using GreyBrush As New SolidBrush(Color.FromArgb(128, Color.Gray))
                    g.FillRectangle(GreyBrush, TheForm.ClientRectangle)
                End Using
            End Using
        Catch ex As Exception
            anErr = True
            ' On failure no panel is added and AnError reports True.
            Exit Sub
        End Try
        Dim panel1 As New C_DoubleBufferedPanel()
        panel1.Name = "grey_panel_name"
        panel1.Size = r.Size
        panel1.Location = New Point(0, 0)
        panel1.BackgroundImage = bm
        TheForm.Controls.Add(panel1)
        panel1.BringToFront()
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property AnError() As Boolean
        Get
            'True means there was an error
            Return anErr
        End Get
    End Property
#End Region

End Class
