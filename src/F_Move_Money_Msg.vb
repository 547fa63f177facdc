''' <summary>
''' Message dialog that returns OK from its button and Cancel on Escape, so the caller can branch on
''' the result.
''' </summary>
Public Class F_Move_Money_Msg

  Private Sub F_Move_Money_Msg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    If (e.KeyCode = Keys.Escape) Then
      ' Don't beep
      e.Handled = True

      ' Escape otherwise leaves no explicit result.
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
    End If
  End Sub

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub
End Class
