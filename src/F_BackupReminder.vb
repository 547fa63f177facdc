''' <summary>
''' Dialog that returns the user's choice as its DialogResult: Yes or No from the buttons, or Cancel
''' on Escape, closing the form each time.
''' </summary>
Public Class F_BackupReminder


   ''' <summary>
   ''' Cancel is set before closing so the caller can tell Escape apart from an explicit No.
   ''' </summary>
   Private Sub F_BackupReminder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.Escape Then
         Me.DialogResult = Windows.Forms.DialogResult.Cancel
         Me.Close()
      End If
   End Sub

   Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
      Me.DialogResult = Windows.Forms.DialogResult.Yes
      Me.Close()
   End Sub

   Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
      Me.DialogResult = Windows.Forms.DialogResult.No
      Me.Close()
   End Sub
End Class
