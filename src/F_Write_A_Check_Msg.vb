''' <summary>
''' A message dialog that closes with OK from the button or Cancel from Escape, so the caller can
''' read the outcome that ShowDialog returns.
''' </summary>
Public Class F_Write_A_Check_Msg

    Private Sub F_Write_A_Check_Msg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Marking the key handled stops any further processing of Escape.
            e.Handled = True
            Me.DialogResult = Global.System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With Me
            .DialogResult = Global.System.Windows.Forms.DialogResult.OK
            .Close()
        End With
    End Sub

End Class
