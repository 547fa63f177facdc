' A modal password-change dialog for program reactivation. It collects the current password and a
' new password entered twice, and checks them in btnOK_Click before closing with DialogResult OK.
' Enter, Escape and picCancel are routed to the same OK and cancel paths as the buttons. The
' caller should assign ActivationCode before the forgot-password link is used, because that
' handler passes the stored code to DNA_SendPassword.
Imports System.Windows.Forms

Public Class F_Reactivation_Info
    ''' <summary>
    ''' Holds the last status returned by DNA_SendPassword. Zero is treated as success, and any
    ''' other value is passed to DNA_Error to get the message text.
    ''' </summary>
    Private mhErrorCode As Int16 = 0
    ''' <summary>
    ''' Assigned only through ActivationCode, and empty until the caller sets it. It is passed
    ''' unchanged as the second argument of DNA_SendPassword.
    ''' </summary>
    Private mtCode As String = String.Empty

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub F_Reactivation_Info_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '-----------------------------------------------------------------------
        'Enables the OK button with the Enter key
        'Closes the form (and thus cancels the task in progress)
        '  with the Esc key
        '-----------------------------------------------------------------------
        Select Case e.KeyCode
            Case Keys.Enter                           'Treat the Enter key as a click on the OK button
                ' Suppressing the key press keeps the Enter keystroke from also reaching the
                ' focused text box.
                e.SuppressKeyPress = True
                ' PerformClick runs btnOK_Click, so Enter goes through exactly the same validation
                ' as a mouse click.
                btnOK.PerformClick()
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Escape shares CancelForm with picCancel, so both close the form with
                ' DialogResult Cancel.
                Call CancelForm()
        End Select
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '-----------------------------------------------------------------------
        'Validate the entries.
        'If OK, then save
        '-----------------------------------------------------------------------
        txtCurrentPassword.Text = txtCurrentPassword.Text.Trim
        ' The text is trimmed and written back before this test, so an entry of only spaces counts
        ' as empty and later checks see the trimmed value.
        If txtCurrentPassword.TextLength <= 0 Then
            Dim oError As New C_DisplayError("The current password is required", "Error", False)
            txtCurrentPassword.Focus()
            Exit Sub
        End If

        txtNewPassword.Text = txtNewPassword.Text.Trim
        ' Each failed check reports its own message, moves focus to the offending box and exits,
        ' so only the first problem found is reported.
        If txtNewPassword.TextLength <= 0 Then
            Dim oError As New C_DisplayError("A new password is required", "Error", False)
            txtNewPassword.Focus()
            Exit Sub
        End If
        txtConfirmNewPassword.Text = txtConfirmNewPassword.Text.Trim
        If txtConfirmNewPassword.TextLength <= 0 Then
            Dim oError As New C_DisplayError("A confirm new password is required", "Error", False)
            txtConfirmNewPassword.Focus()
            Exit Sub
        End If

        ' This comparison runs after both fields are trimmed, so "abc " and "abc" are accepted as
        ' identical.
        If txtNewPassword.Text <> txtConfirmNewPassword.Text Then
            Dim oError As New C_DisplayError("The two new password entries are not identical", "Error", False)
            txtConfirmNewPassword.Focus()
            Exit Sub
        End If

        ' Reached only when all four checks pass. DialogResult is set before Close so the caller
        ' can tell acceptance from cancellation.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub chkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckedChanged
        '-----------------------------------------------------------------------
        'If checked, shows the entry otherwise masks it
        '-----------------------------------------------------------------------
        Select Case chkShowPassword.Checked
            Case True
                txtCurrentPassword.PasswordChar = ""
                txtNewPassword.PasswordChar = ""
                txtConfirmNewPassword.PasswordChar = ""
            Case Else
                ' Unchecking the box restores "*" masking on all three boxes together.
                txtCurrentPassword.PasswordChar = "*"
                txtNewPassword.PasswordChar = "*"
                txtConfirmNewPassword.PasswordChar = "*"
        End Select

        ' Returning focus triggers TextboxGotFocus, which selects the text already in the current
        ' password box.
        txtCurrentPassword.Focus()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub lblForgotPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblForgotPassword.Click
        '-----------------------------------------------------------------------
        'Send the password to the email address on file
        '-----------------------------------------------------------------------
        Dim DNACodes As New C_DNA_Codes

        ' The product code comes from a new C_DNA_Codes instance, and mtCode is empty if
        ' ActivationCode was never set.
        mhErrorCode = DNA_SendPassword(DNACodes.ProductCode, mtCode)
        Select Case mhErrorCode
            Case 0
                MessageBox.Show("Your password has been sent to your email address on file", _
                                        "Program Reactivation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Else
                ' On a non-zero status, the text from DNA_Error is shown after a blank line.
                Dim oError As New C_DisplayError("Your password could not be sent:" & vbCrLf & vbCrLf & DNA_Error(mhErrorCode), "Program Reactivation", False)
        End Select

        txtCurrentPassword.Focus()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub picCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCancel.Click
        '-----------------------------------------------------------------------
        'Cancel (Exit the form)
        '-----------------------------------------------------------------------
        Call CancelForm()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles txtCurrentPassword.GotFocus, txtNewPassword.GotFocus, txtConfirmNewPassword.GotFocus
        '-----------------------------------------------------------------------
        'Highlights all characters in the textbox when it gets focus
        '-----------------------------------------------------------------------
        Dim oTextbox As TextBox

        ' DirectCast is valid here because this handler is wired only to the three TextBox
        ' controls listed in its Handles clause.
        oTextbox = DirectCast(sender, TextBox)
        oTextbox.SelectAll()

    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    WriteOnly Property ActivationCode() As String
        Set(ByVal value As String)
            ' Write-only: the form stores the code for its own use and offers no way to read it
            ' back.
            mtCode = value
        End Set
    End Property
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub CancelForm()
        '-----------------------------------------------------------------------
        'Cancel (Exit the form)
        '-----------------------------------------------------------------------
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
