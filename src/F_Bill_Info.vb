''' <summary>
''' Shows one bill's stored details in an editable form and writes edits back to the bills file.
''' Load reads the bill chosen by BillKey, decoding the account number and password for display.
''' TextChanged handlers raise mbDataChanged, and Shown clears it once loading is done. SavedOK
''' stores every field back, and both the Save button and FormClosing call it. Masking of the two
''' secret fields follows a global setting that each toggle flips and writes.
''' </summary>
Public Class F_Bill_Info

#Region "Form event procedures"

    ''' <summary>
    ''' The mbDataChanged flag is passed so the helper can decide whether to ask. A result of 0
    ''' tries to save and keeps the form open if saving fails. A result of 2 keeps it open with
    ''' focus on the name. A result of 1 lets it close without saving.
    ''' </summary>
    Private Sub F_Bill_Info_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim lo_FormMethods As New C_FormMethods
        Select Case lo_FormMethods.KeepChangedData(Me, mbDataChanged, "")
            Case 0
                If Not SavedOK() Then
                    e.Cancel = True
                    Exit Sub
                End If

            Case 2
                txtName.Focus()
                e.Cancel = True
                Exit Sub

            Case 1

        End Select

    End Sub

    Private Sub F_Bill_Info_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Closing here goes through FormClosing, so Escape still gets the unsaved-changes
        ' handling. SuppressKeyPress keeps the Escape key from reaching the focused control.
        If (e.KeyCode = Keys.Escape) Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Bill_Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The starting mask state comes from the shared setting, the same value
        ' TogglePasswordSetting flips and persists.
        If GlobalINIValues.ShowPasswords = True Then ShowPassword() Else HidePassword()

        ' BillKey must be set before the form loads, because the bill is looked up by that key
        ' from a fresh read of the bills path.
        Dim lo_Bill As C_Bill = New C_Bills(M_Members.gtApp_Bills_Path).ItemByKey(mtBillKey)
        txtName.Text = lo_Bill.Name
        Dim x_Encrypt As New C_Encrypt
        With lo_Bill
            ' The account number and password are stored in coded form and decoded only for
            ' display. SavedOK codes them again before writing.
            txtAccountNumber.Text = x_Encrypt.GetPlainText(.AccountNumber)

            ' One C_Restore_CRLF instance serves both multi-line fields. It is built with the
            ' address, then given the notes through NewText, and its TBox text is read after each.
            Dim lo_RestoreText As New C_Restore_CRLF(.Address)
            txtAddress.Text = lo_RestoreText.TBox.Text

            txtContact.Text = .Contact
            txtEmail.Text = .Email
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtLogonID.Text = .LogonID
            txtPassword.Text = x_Encrypt.GetPlainText(.Password)

            lo_RestoreText.NewText = .Notes
            txtNotes.Text = lo_RestoreText.TBox.Text
        End With

    End Sub

    Private Sub F_Bill_Info_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Filling the textboxes in Load raises TextChanged, which sets the flag. Clearing it here,
        ' after the form is shown, means an unedited form counts as unchanged.
        mbDataChanged = False
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveClicked()
    End Sub

    Private Sub picCopy_AccountNumber_Click(sender As Object, e As EventArgs) Handles picCopy_AccountNumber.Click
        ' Unlike most copy handlers, this one tests the untrimmed length, so a value of only
        ' spaces is still copied. The password handler below does the same.
        If txtAccountNumber.Text.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtAccountNumber.Text, "")
        End If
    End Sub

    Private Sub picCopy_Address_Click(sender As Object, e As EventArgs) Handles picCopy_Address.Click
        ' Text that is blank after trimming is not copied, but non-blank text is copied untrimmed.
        If txtAddress.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtAddress.Text, "")
        End If
    End Sub

    Private Sub picCopy_Contact_Click(sender As Object, e As EventArgs) Handles picCopy_Contact.Click
        If txtContact.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtContact.Text, "")
        End If
    End Sub

    Private Sub picCopy_Email_Click(sender As Object, e As EventArgs) Handles picCopy_Email.Click
        If txtEmail.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtEmail.Text, "")
        End If
    End Sub

    Private Sub picCopy_LogonID_Click(sender As Object, e As EventArgs) Handles picCopy_LogonID.Click
        If txtLogonID.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtLogonID.Text, "")
        End If
    End Sub

    Private Sub picCopy_Name_Click(sender As Object, e As EventArgs) Handles picCopy_Name.Click
        If txtName.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtName.Text, "")
        End If
    End Sub

    Private Sub picCopy_Notes_Click(sender As Object, e As EventArgs) Handles picCopy_Notes.Click
        If txtNotes.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtNotes.Text, "")
        End If
    End Sub

    Private Sub picCopy_Password_Click(sender As Object, e As EventArgs) Handles picCopy_Password.Click
        If txtPassword.Text.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtPassword.Text, "")
        End If
    End Sub

    Private Sub picCopy_Telephone_Click(sender As Object, e As EventArgs) Handles picCopy_Telephone.Click
        If txtTelephone.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtTelephone.Text, "")
        End If
    End Sub

    Private Sub picCopy_URL_Click(sender As Object, e As EventArgs) Handles picCopy_URL.Click
        If txtURL.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_StringMethods
            lo_FormMethods.CopyToClipboard(txtURL.Text, "")
        End If
    End Sub

    Private Sub picEmail_Click(sender As Object, e As EventArgs) Handles picEmail.Click
        OpenEmail()
    End Sub

    Private Sub picLink_Click(sender As Object, e As EventArgs) Handles picLink.Click
        OpenBrowser()
    End Sub

    Private Sub picPassword_AccountNumber_Click(sender As Object, e As EventArgs) Handles picPassword_AccountNumber.Click
        ' The toggle changes the masking of both secret fields together, whichever icon is
        ' clicked.
        TogglePasswordSetting()
        txtAccountNumber.Focus()
    End Sub

    Private Sub picPassword_Password_Click(sender As Object, e As EventArgs) Handles picPassword_Password.Click
        TogglePasswordSetting()
        txtPassword.Focus()
    End Sub

    Private Sub picPrintNotes_Click(sender As Object, e As EventArgs) Handles picPrintNotes.Click
        PrintNotes()
    End Sub

    ''' <summary>
    ''' Any edit in any of the ten boxes marks the form as changed. This includes programmatic
    ''' assignments such as the name trim in SavedOK.
    ''' </summary>
    Private Sub TextboxTextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged,
                                                                txtAccountNumber.TextChanged,
                                                                txtAddress.TextChanged,
                                                                txtContact.TextChanged,
                                                                txtEmail.TextChanged,
                                                                txtLogonID.TextChanged,
                                                                txtNotes.TextChanged,
                                                                txtPassword.TextChanged,
                                                                txtTelephone.TextChanged,
                                                                txtURL.TextChanged
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus,
                                                                txtAccountNumber.GotFocus,
                                                                txtAddress.GotFocus,
                                                                txtContact.GotFocus,
                                                                txtEmail.GotFocus,
                                                                txtLogonID.GotFocus,
                                                                txtNotes.GotFocus,
                                                                txtPassword.GotFocus,
                                                                txtTelephone.GotFocus,
                                                                txtURL.GotFocus
        ' Selecting all on focus lets typing replace the whole value.
        CType(sender, TextBox).SelectAll()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Write-only: the form keeps only the key and looks up the bill itself, both on load and on
    ''' save.
    ''' </summary>
    Public WriteOnly Property BillKey() As String
        Set(ByVal Value As String)
            mtBillKey = Value
        End Set
    End Property

#End Region

#Region "Data"

    ''' <summary>
    ''' True after any textbox edit since the form was shown or last saved. It drives SaveClicked
    ''' and the closing prompt.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' The key of the bill being edited, used by ItemByKey on load and IndexOf on save.
    ''' </summary>
    Private mtBillKey As String = String.Empty

#End Region

#Region "Methods"

    Private Sub HidePassword()

        ' The account number shares the password's mask state, so both are hidden or shown as a
        ' pair.
        txtAccountNumber.PasswordChar = "*"c
        picPassword_AccountNumber.Image = imgList.Images("show password")
        tlpTooltip.SetToolTip(picPassword_AccountNumber, "Show passwords and account numbers")

        txtPassword.PasswordChar = "*"c
        picPassword_Password.Image = imgList.Images("show password")
        tlpTooltip.SetToolTip(picPassword_Password, "Show passwords and account numbers")

    End Sub

    Private Sub OpenBrowser()
        If txtURL.Text.Trim.Length > 0 Then
            ' Building the object with the URL is the whole action. Nothing further is called on
            ' it.
            Dim lo_FormMethods As New C_OpenWebsite(txtURL.Text)
        Else
            ' A blank URL only beeps. Focus returns to the URL box in either case.
            Beep()
        End If
        txtURL.Focus()
    End Sub

    Private Sub OpenEmail()
        If txtEmail.Text.Trim.Length > 0 Then
            Dim lo_FormMethods As New C_Send_Email(txtEmail.Text)
        Else
            Beep()
        End If
        txtEmail.Focus()
    End Sub

    Private Sub PrintNotes()
        Dim lt_DocumentName As String = String.Empty

        ' The name sets the print title. For example, "Water" gives "Water Notes", and a blank
        ' name gives "Regular Bill Notes".
        If txtName.Text.Trim.Length <= 0 Then
            lt_DocumentName = "Regular Bill Notes"
        Else
            lt_DocumentName = txtName.Text & " Notes"
        End If

        Dim x_FormMethods As New C_FormMethods
        ' If the print-parameters step returns False, printing is abandoned and focus goes back to
        ' the notes.
        If Not x_FormMethods.GetPrintParameters(Me, lt_DocumentName, True) Then
            txtNotes.Focus()
            Exit Sub
        End If

        ' The notes textbox is the print content. The header, centring flag and footer are set on
        ' the source before the print window receives it.
        Dim lo_Print_Source As New C_Print_Source(txtNotes)
        With lo_Print_Source
            .HeaderText = lt_DocumentName
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = M_Members.gtPreparedWith
        End With

        Dim lo_Print_Window As New F_Print_Window()
        With lo_Print_Window
            .DocumentName = lt_DocumentName
            .Go(lo_Print_Source, Me)
        End With

        txtNotes.Focus()

    End Sub

    Private Sub SaveClicked()
        ' Saving when nothing has changed just beeps, so the file is not rewritten needlessly.
        If mbDataChanged Then
            If SavedOK() Then
                txtName.Focus()
            End If
        Else
            Beep()
            txtName.Focus()
        End If

    End Sub

    Private Function SavedOK() As Boolean
        ' Set to False first, so the early exit for a missing name reports failure.
        SavedOK = False
        ' Writing the trimmed name back raises TextChanged. If the name then proves empty,
        ' mbDataChanged stays True and the closing prompt will ask again.
        txtName.Text = txtName.Text.Trim

        If txtName.TextLength <= 0 Then
            Dim lo_Error As New C_DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Exit Function
        End If

        ' The bills are read again from disk, and only the entry at this key's index is replaced
        ' before the whole collection is saved.
        Dim lo_Bills As C_Bills = New C_Bills(M_Members.gtApp_Bills_Path)
        Dim lv_Index As Integer = lo_Bills.IndexOf(mtBillKey)
        Dim lo_Bill As C_Bill = lo_Bills.Item(lv_Index)
        Dim x_Encrypt As New C_Encrypt
        lo_Bill.Name = txtName.Text
        ' The secrets are coded without trimming, so leading or trailing spaces in a password or
        ' account number are kept.
        lo_Bill.AccountNumber = x_Encrypt.GetCodedText(txtAccountNumber.Text)
        ' Address, contact, email, telephone, URL and logon ID are trimmed on save. Notes keep
        ' their exact text.
        lo_Bill.Address = txtAddress.Text.Trim()
        lo_Bill.Contact = txtContact.Text.Trim
        lo_Bill.Email = txtEmail.Text.Trim
        lo_Bill.Telephone = txtTelephone.Text.Trim
        lo_Bill.URL = txtURL.Text.Trim
        lo_Bill.LogonID = txtLogonID.Text.Trim
        lo_Bill.Password = x_Encrypt.GetCodedText(txtPassword.Text)
        lo_Bill.Notes = txtNotes.Text
        lo_Bills.Item(lv_Index) = lo_Bill
        lo_Bills.Save()
        ' The flag is cleared only after Save returns, so a closing form after a successful save
        ' is not prompted again.
        mbDataChanged = False
        SavedOK = True

    End Function

    Private Sub ShowPassword()
        txtAccountNumber.PasswordChar = CChar(String.Empty)
        picPassword_AccountNumber.Image = imgList.Images("hide password")
        tlpTooltip.SetToolTip(picPassword_AccountNumber, "Hide passwords and account numbers")

        txtPassword.PasswordChar = CChar(String.Empty)
        picPassword_Password.Image = imgList.Images("hide password")
        tlpTooltip.SetToolTip(picPassword_Password, "Hide passwords and account numbers")

    End Sub

    Private Sub TogglePasswordSetting()
        ' The current mask of the password box decides which way to switch. Any character other
        ' than '*' counts as shown.
        Select Case txtPassword.PasswordChar
            Case "*"c
                ShowPassword()
            Case Else
                HidePassword()
        End Select
        ' The shared setting is inverted and written on every toggle, so the next bill form opens
        ' in the same mask state.
        GlobalINIValues.ShowPasswords = Not GlobalINIValues.ShowPasswords
        GlobalINIValues.WriteDSKey()
    End Sub


#End Region

End Class
