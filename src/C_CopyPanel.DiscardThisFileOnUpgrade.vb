''' <summary>
''' Copies the panel's current on-screen pixels, including anything drawn over it, into a bitmap,
''' puts it on the clipboard and tells the user.
''' </summary>
Public Class C_CopyPanel
	Public Sub New(ByRef thePanel As System.Windows.Forms.Panel)
        Dim r As Rectangle = thePanel.RectangleToScreen(thePanel.ClientRectangle)
        Dim img As New Bitmap(thePanel.Width, thePanel.Height)
        Using g As Graphics = Graphics.FromImage(img)
            g.CopyFromScreen(r.Location, New Point(0, 0), r.Size)
        End Using
        Windows.Forms.Clipboard.Clear()
        Windows.Forms.Clipboard.SetImage(img)
		MsgBox("Page copied to clipboard", MsgBoxStyle.OkOnly, "You Need A Cash Plan")
	End Sub
End Class
