' Dialog where the user enters an activation code or picks evaluation.
' C_DNA_Protection.DoActivation reads rdoActivationCode and txtCode after ShowDialog returns.
' Enter goes to OK, and Escape or picCancel goes through CancelForm. OK closes with
' DialogResult.OK only when evaluation is chosen or the code is not blank.
Imports System.Windows.Forms

Public Class F_Activation

   Private Sub F_Activation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.KeyCode
         Case Keys.Enter
            ' Suppressing the key keeps Enter or Escape from also reaching the focused control.
            e.SuppressKeyPress = True
            btnOK.PerformClick()

         Case Keys.Escape
            e.SuppressKeyPress = True
            CancelForm()

      End Select
   End Sub

   Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click
      Dim lOpen_Web_Page As New C_OpenWebsite("https://store.example/product/ynacp")
   End Sub

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      If (rdoActivationCode.Checked = True) Then
         ' The trimmed code is written back so that DoActivation reads it without spaces. A blank
         ' code keeps the dialog open and puts focus on the box.
         txtCode.Text = txtCode.Text.Trim()

         If txtCode.TextLength <= 0 Then
            Dim lError As New C_DisplayError("An activation code is required", "Error", False)
            txtCode.Focus()
            Exit Sub
         End If

      End If
      Me.DialogResult = DialogResult.OK
      Me.Close()
   End Sub

   Private Sub picCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCancel.Click
      CancelForm()
   End Sub

   Private Sub CancelForm()
      Me.DialogResult = DialogResult.Cancel
      Me.Close()
   End Sub

End Class
