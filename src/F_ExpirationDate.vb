''' <summary>
''' Lets a caller show this dialog and read back OK or Cancel, which each button sets in
''' DialogResult before closing; Escape takes the Cancel path.
''' </summary>
Public Class F_ExpirationDate

    Private Sub F_ExpirationDate_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            ' Clicking Cancel through code runs the same handler, so Escape and Cancel close
            ' identically.
            Me.btnCancel.PerformClick()
        End If

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
