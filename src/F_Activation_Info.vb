''' <summary>
''' Dialog that takes a password and an email address, each typed twice, and closes with
''' DialogResult OK only once both pairs are non-empty after trimming and match. Escape and the
''' cancel picture both go through CancelForm and close with Cancel, while Enter clicks OK so the
''' same checks run.
''' </summary>
Public Class F_Activation_Info

    Private Sub F_Activation_Info_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Process *special* keystrokes
        'Note that this can't be done in the KeyPress event
        Select Case e.KeyCode
            Case Keys.Escape
                ' Suppressing the key keeps the focused control from also handling Escape or
                ' Enter.
                e.SuppressKeyPress = True
                CancelForm()
            Case Keys.Enter
                e.SuppressKeyPress = True
                btnOK.PerformClick()
        End Select
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Check entries
        txtPassword.Text = txtPassword.Text.Trim
        If txtPassword.TextLength <= 0 Then
            Dim oError As New C_DisplayError("A password is required", "Error", False)
            txtPassword.Focus()
            Exit Sub
        End If

        txtConfirmPassword.Text = txtConfirmPassword.Text.Trim
        ' An empty confirmation passes the presence check above and fails here as a mismatch.
        If txtPassword.Text <> txtConfirmPassword.Text Then
            Dim oError As New C_DisplayError("The two password entries are not identical", "Error", False)
            txtConfirmPassword.Focus()
            Exit Sub
        End If

        txtEmail.Text = txtEmail.Text.Trim
        If txtEmail.TextLength <= 0 Then
            Dim oError As New C_DisplayError("An email address is required", "Error", False)
            txtEmail.Focus()
            Exit Sub
        End If

        txtConfirmEmail.Text = txtConfirmEmail.Text.Trim
        ' Email is checked only for presence and equality, not format.
        If txtEmail.Text <> txtConfirmEmail.Text Then
            Dim oError As New C_DisplayError("The two email entries are not identical", "Error", False)
            txtConfirmEmail.Focus()
            Exit Sub
        End If

        'Return OK
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        Select Case chkShowPassword.Checked
            Case True
                ' An empty PasswordChar shows the text in clear, and both password boxes always
                ' toggle together.
                txtPassword.PasswordChar = ""
                txtConfirmPassword.PasswordChar = ""
            Case False
                txtPassword.PasswordChar = "*"
                txtConfirmPassword.PasswordChar = "*"
        End Select

        'Ensure the password textbox has focus
        txtPassword.Focus()
    End Sub

    Private Sub picCancel_Click(sender As Object, e As EventArgs) Handles picCancel.Click
        CancelForm()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a field refocused after a failed check be retyped at once.
    ''' </summary>
    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles _
        txtPassword.GotFocus, txtConfirmPassword.GotFocus, txtEmail.GotFocus, txtConfirmEmail.GotFocus
        '---SelectAll textbox contents---
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub CancelForm()
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
