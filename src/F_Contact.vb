''' <summary>
''' Adds, edits or shows one contact or calculator link of the contacts file. Set Mode, and for an
''' existing item ContactKey, before showing it; ContactKey holds the saved item's key afterwards.
''' </summary>
Public Class F_Contact

    Private mbCalculatorLink As Boolean = False
    Private mbDataChanged As Boolean = False
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtContactKey As String = String.Empty

#Region "Event Handlers"
    Private Sub F_Contact_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' 0 saves and stays open if the save fails, 1 closes without saving, 2 stays open.
        Select Case New C_FormMethods().KeepChangedData(Me, mbDataChanged, "")
            Case 0
                If Not SavedOK() Then e.Cancel = True
            Case 1
            Case 2
                txtName.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Contact_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Contact_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A link added here is a calculator link; one being shown says so through CalculatorLink.
        If meMode = M_Enums.EventMode.AddCalculatorLink Then mbCalculatorLink = True

        If mbCalculatorLink Then
            Me.Text = "Calculator Link"
            ShowLinkFields()
        End If

        Select Case meMode
            Case M_Enums.EventMode.NewEvent, M_Enums.EventMode.AddCalculatorLink
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
            Case M_Enums.EventMode.DisplayOnly
                ' Shown for reading, as the info forms are: Save keeps the form open.
                btnOK.Text = "Save"
        End Select

        chkShowPasswords.Checked = GlobalINIValues.ShowPasswords
        SetPasswordChars()

        ' New items keep whatever the caller put in the name box.
        If meMode = M_Enums.EventMode.EditEvent OrElse meMode = M_Enums.EventMode.DisplayOnly Then DisplayContact()
    End Sub

    Private Sub F_Contact_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Filling the boxes in Load raises TextChanged; only the user's edits count.
        mbDataChanged = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If meMode = M_Enums.EventMode.DisplayOnly Then
            ' Saving with nothing changed only beeps.
            If mbDataChanged Then
                SavedOK()
            Else
                Beep()
            End If
            txtName.Focus()
        ElseIf (mbDataChanged = False AndAlso meMode = M_Enums.EventMode.EditEvent) OrElse SavedOK() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub chkShowPasswords_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPasswords.CheckedChanged
        SetPasswordChars()
        ' The choice carries over to the next form that shows a password.
        If GlobalINIValues.ShowPasswords <> chkShowPasswords.Checked Then
            GlobalINIValues.ShowPasswords = chkShowPasswords.Checked
            GlobalINIValues.WriteDSKey()
        End If
    End Sub

    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged, txtAccountNumber.TextChanged, txtAddress.TextChanged,
                                                                     txtContact.TextChanged, txtEmail.TextChanged, txtLogonID.TextChanged,
                                                                     txtNotes.TextChanged, txtPassword.TextChanged, txtTelephone.TextChanged,
                                                                     txtURL.TextChanged, chkFavorite.CheckedChanged
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus, txtAccountNumber.GotFocus, txtContact.GotFocus,
                                                                     txtEmail.GotFocus, txtLogonID.GotFocus, txtPassword.GotFocus,
                                                                     txtTelephone.GotFocus, txtURL.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Set True to show a calculator link rather than a contact.
    ''' </summary>
    Public WriteOnly Property CalculatorLink() As Boolean
        Set(value As Boolean)
            mbCalculatorLink = value
        End Set
    End Property

    ''' <summary>
    ''' The item to show or edit; after a new item is saved, the key it was stored under.
    ''' </summary>
    Public Property ContactKey() As String
        Get
            Return mtContactKey
        End Get
        Set(value As String)
            mtContactKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property
#End Region

#Region "Methods"
    Private Sub DisplayContact()
        Dim oContact As C_Contact = New C_Contacts(M_Members.gtApp_Contacts_Path).ItemByKey(mtContactKey)
        Dim oEncrypt As New C_Encrypt

        With oContact
            txtName.Text = .Name
            chkFavorite.Checked = .Favorite
            txtAccountNumber.Text = oEncrypt.GetPlainText(.AccountNumber)
            ' Stored text gets its line breaks back before display.
            Dim oRestore As New C_Restore_CRLF(.Address)
            txtAddress.Text = oRestore.TBox.Text
            txtContact.Text = .Contact
            txtEmail.Text = .Email
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtLogonID.Text = .LogonID
            txtPassword.Text = oEncrypt.GetPlainText(.Password)
            oRestore.NewText = .Notes
            txtNotes.Text = oRestore.TBox.Text
        End With
    End Sub

    Private Function SavedOK() As Boolean
        SavedOK = False

        txtName.Text = txtName.Text.Trim
        If txtName.TextLength <= 0 Then
            Dim oError As New C_DisplayError("A Name is required", "Error", False)
            If txtName.Enabled Then txtName.Focus()
            Exit Function
        End If

        Dim oContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)
        Dim oContact As C_Contact
        Dim oEncrypt As New C_Encrypt

        Select Case meMode
            Case M_Enums.EventMode.NewEvent, M_Enums.EventMode.AddCalculatorLink
                oContact = New C_Contact
                If mbCalculatorLink Then oContact.Type = M_Enums.ContactType.CalculatorLink
            Case Else
                oContact = oContacts.ItemByKey(mtContactKey)
        End Select

        With oContact
            .Name = txtName.Text
            .Favorite = chkFavorite.Checked
            ' The account number and password are stored coded.
            .AccountNumber = oEncrypt.GetCodedText(txtAccountNumber.Text)
            .Address = txtAddress.Text.Trim
            .Contact = txtContact.Text.Trim
            .Email = txtEmail.Text.Trim
            .Telephone = txtTelephone.Text.Trim
            .URL = txtURL.Text.Trim
            .LogonID = txtLogonID.Text.Trim
            .Password = oEncrypt.GetCodedText(txtPassword.Text)
            .Notes = txtNotes.Text
        End With

        Select Case meMode
            Case M_Enums.EventMode.NewEvent, M_Enums.EventMode.AddCalculatorLink
                oContacts.Add(oContact)
                ' Add may give the item another key; a later save edits the stored item.
                mtContactKey = oContacts.NewItemKey
                meMode = M_Enums.EventMode.EditEvent
            Case Else
                ' A renamed item moves to its place in name order.
                oContacts.Sort()
        End Select

        oContacts.Save()
        mbDataChanged = False
        SavedOK = True
    End Function

    Private Sub SetPasswordChars()
        If chkShowPasswords.Checked Then
            txtAccountNumber.PasswordChar = Nothing
            txtPassword.PasswordChar = Nothing
        Else
            txtAccountNumber.PasswordChar = "*"c
            txtPassword.PasswordChar = "*"c
        End If
    End Sub

    ''' <summary>
    ''' A calculator link has only a name, an address and notes.
    ''' </summary>
    Private Sub ShowLinkFields()
        chkFavorite.Visible = False
        grpCommunication.Visible = False
        lblLogonID.Visible = False
        txtLogonID.Visible = False
        lblPassword.Visible = False
        txtPassword.Visible = False
        chkShowPasswords.Visible = False
        grpWebsite.Height = txtURL.Bottom + 12
        grpNotes.Top = grpWebsite.Bottom + 6
        Me.ClientSize = New Size(Me.ClientSize.Width, grpNotes.Bottom + 12)
    End Sub
#End Region

End Class
