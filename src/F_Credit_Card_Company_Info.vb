''' <summary>
''' A Windows form for viewing and editing one stored credit-card company record, chosen by a key
''' passed in through CreditCardKey before the form loads. Load reads the record from the card
''' collection file, decrypts the password and fills the text boxes. SavedOK writes the trimmed
''' values back into the same collection entry, encrypting the password again, and saves the file. A
''' changed flag is set by any text edit and cleared after Shown and after a save; it drives the
''' beep on an empty save and is handed to KeepChangedData when the form closes. The copy icons and
''' the email, link, print and password-visibility actions all work from the current text box
''' contents.
''' </summary>
Public Class F_Credit_Card_Company_Info

    ''' <summary>
    ''' Set by every text box edit and cleared in Shown and after a save, so it tracks only changes
    ''' the user made since the last save.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Last text box that got focus, kept up to date by TextboxGotFocus; btnCards_Click focuses it
    ''' again before raising the child window.
    ''' </summary>
    Private moActiveControl As Control = txtCardName
    ''' <summary>
    ''' Must be set before Load runs, because Load and SavedOK both find the record by this key.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty


#Region "Event Handlers"
    Private Sub F_Credit_Card_Info_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim oMessage As New C_FormMethods

        ' On Yes, a failed save cancels the close. On Cancel, the form stays open with focus on
        ' the card name. On No, the form closes and the edits are lost.
        Select Case oMessage.KeepChangedData(Me, mbDataChanged, "")

            Case M_Enums.YesNCancel.Yes

                If Me.SavedOK = False Then

                    ' Something went wrong with saving the data.
                    e.Cancel = True

                End If

            Case M_Enums.YesNCancel.Cancel
                txtCardName.Focus()
                e.Cancel = True
            Case M_Enums.YesNCancel.No
            Case Else

        End Select
    End Sub

    Private Sub F_Credit_Card_Info_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Closing this way still goes through FormClosing, so unsaved edits are checked as usual.
        If (e.KeyCode = Keys.Escape) Then Me.Close()

    End Sub

    Private Sub F_Credit_Card_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oCard As C_Credit_Card
        Dim oSecurity As C_Encrypt
        Dim oCRLF As New C_Restore_CRLF(String.Empty)

        moActiveControl = txtCardName

        ' The password mask follows the global setting that PasswordClicked toggles and writes
        ' back.
        If M_Members.GlobalINIValues.ShowPasswords = True Then
            ShowPassword()
        Else
            HidePassword()
        End If

        ' A fresh collection is built from the card file on each load, and the record is taken by
        ' key.
        oCard = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

        With oCard
            txtCardName.Text = .CardName
            txtCompanyName.Text = .CompanyName
            txtCompanyName.Text = .CompanyName
            ' The address and notes go through C_Restore_CRLF, and the text shown is read back
            ' from its TBox; the same helper instance is reused for the notes below.
            oCRLF.NewText = .DisputeAddress
            txtDisputeAddress.Text = oCRLF.TBox.Text
            txtEmergencyContact.Text = .EmergencyContact
            txtEmail.Text = .Email
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtLogonID.Text = .LogonID
            oSecurity = New C_Encrypt
            ' The stored password is encrypted and is shown here decrypted; SavedOK encodes it
            ' again before storing.
            txtPassword.Text = oSecurity.GetPlainText(.Password)
        End With

        oCRLF.NewText = oCard.Notes
        txtNotes.Text = oCRLF.TBox.Text

    End Sub

    Private Sub F_Credit_Card_Info_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Filling the boxes in Load raises TextChanged and sets the flag, so it is reset here once
        ' the form is up.
        mbDataChanged = False
    End Sub

    Private Sub btnCards_Click(sender As Object, e As EventArgs) Handles btnCards.Click
        Dim oCredit_Card_Cards_Info As F_Credit_Card_Cards_Info
        oCredit_Card_Cards_Info = New F_Credit_Card_Cards_Info With {
            .CreditCardKey = mtCreditCardKey
        }
        ' The child window is shown modeless with this form as owner, then brought to the front
        ' after focus returns here.
        oCredit_Card_Cards_Info.Show(Me)
        moActiveControl.Focus()
        oCredit_Card_Cards_Info.Focus()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        SaveClicked()
    End Sub

    Private Sub picCopy_Name_Click(sender As Object, e As EventArgs) Handles picCopy_Name.Click

        Dim oCopier As C_StringMethods

        ' The card name and password are checked without Trim, so whitespace-only values still
        ' copy. The other copy handlers need text that is non-blank after trimming.
        If txtCardName.Text.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtCardName.Text, "")

        End If
    End Sub

    Private Sub picCopy_Address_Click(sender As Object, e As EventArgs) Handles picCopy_Address.Click

        Dim oCopier As C_StringMethods

        If txtDisputeAddress.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtDisputeAddress.Text, "")

        End If
    End Sub

    Private Sub picCopy_Contact_Click(sender As Object, e As EventArgs) Handles picCopy_Contact.Click

        Dim oCopier As C_StringMethods

        If txtEmergencyContact.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtEmergencyContact.Text, "")

        End If
    End Sub

    Private Sub picCopy_Email_Click(sender As Object, e As EventArgs) Handles picCopy_Email.Click

        Dim oCopier As C_StringMethods

        If txtEmail.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtEmail.Text, "")

        End If
    End Sub

    Private Sub picCopy_LogonID_Click(sender As Object, e As EventArgs) Handles picCopy_LogonID.Click

        Dim oCopier As C_StringMethods

        If txtLogonID.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtLogonID.Text, "")

        End If
    End Sub

    Private Sub picCopy_CompanyName_Click(sender As Object, e As EventArgs) Handles picCopy_CompanyName.Click

        Dim oCopier As C_StringMethods

        If txtCompanyName.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtCompanyName.Text, "")

        End If
    End Sub

    Private Sub picCopy_Notes_Click(sender As Object, e As EventArgs) Handles picCopy_Notes.Click

        Dim oCopier As C_StringMethods

        If txtNotes.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtNotes.Text, "")

        End If
    End Sub

    Private Sub picCopy_Password_Click(sender As Object, e As EventArgs) Handles picCopy_Password.Click

        Dim oCopier As C_StringMethods

        If txtPassword.Text.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtPassword.Text, "")

        End If
    End Sub

    Private Sub picCopy_Telephone_Click(sender As Object, e As EventArgs) Handles picCopy_Telephone.Click

        Dim oCopier As C_StringMethods

        If txtTelephone.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtTelephone.Text, "")

        End If
    End Sub

    Private Sub picCopy_URL_Click(sender As Object, e As EventArgs) Handles picCopy_URL.Click
        Dim oCopier As C_StringMethods

        If txtURL.Text.Trim.Length > 0 Then

            oCopier = New C_StringMethods
            oCopier.CopyToClipboard(txtURL.Text, "")

        End If
    End Sub

    Private Sub picEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmail.Click

        EmailClicked()
    End Sub

    Private Sub picLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLink.Click

        LinkClicked()
    End Sub

    Private Sub picPassword_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPassword_Password.Click

        PasswordClicked()

    End Sub

    Private Sub picPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrintNotes.Click
        PrintClicked()

    End Sub

    ''' <summary>
    ''' One handler covers all ten text boxes, so any edit anywhere marks the record as changed.
    ''' </summary>
    Private Sub TextboxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCardName.TextChanged, txtCompanyName.TextChanged, txtDisputeAddress.TextChanged, txtEmail.TextChanged, txtEmergencyContact.TextChanged, txtLogonID.TextChanged, txtNotes.TextChanged, txtPassword.TextChanged, txtTelephone.TextChanged, txtURL.TextChanged
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCardName.GotFocus, txtCompanyName.GotFocus, txtDisputeAddress.GotFocus, txtEmail.GotFocus, txtEmergencyContact.GotFocus, txtLogonID.GotFocus, txtNotes.GotFocus, txtPassword.GotFocus, txtTelephone.GotFocus, txtURL.GotFocus
        ' Selecting all text on focus lets typing replace the whole value. The sender is also
        ' stored as the active control.
        CType(sender, TextBox).SelectAll()
        moActiveControl = sender
    End Sub

#End Region

    ''' <summary>
    ''' Write-only. The caller sets it on a new instance before showing the form.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String

        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property


    Private Sub EmailClicked()
        Dim oMailSender As C_Send_Email

        If txtEmail.Text.Trim.Length > 0 Then

            ' The constructor gets the address and does the work; nothing more is called on the
            ' object.
            oMailSender = New C_Send_Email(txtEmail.Text)

        Else

            ' A blank address only beeps; focus goes back to the email box in either case.
            Beep()

        End If

        txtEmail.Focus()

    End Sub

    Private Sub HidePassword()

        ' The asterisk mask marks the hidden state, and PasswordClicked checks for this same
        ' character to decide which way to toggle.
        txtPassword.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        picPassword_Password.Image = imgList.Images("show password")
        tlpTooltip.SetToolTip(picPassword_Password, "Show password")

    End Sub

    Private Sub LinkClicked()

        Dim oBrowser As C_OpenWebsite

        If txtURL.Text.Trim.Length > 0 Then

            ' Opening the site is done by the constructor with the URL; a blank URL beeps instead.
            oBrowser = New C_OpenWebsite(txtURL.Text)

        Else

            Beep()

        End If

        txtURL.Focus()

    End Sub

    Private Sub PasswordClicked()

        ' An asterisk mask means the password is hidden now, so a click shows it; any other mask
        ' character hides it.
        Select Case txtPassword.PasswordChar

            Case ChrW(42)
                ShowPassword()
            Case Else
                HidePassword()
        End Select

        ' Toggle the setting. 
        M_Members.GlobalINIValues.ShowPasswords = Not M_Members.GlobalINIValues.ShowPasswords
        ' The toggled value is written out so the next form load starts in the same state.
        M_Members.GlobalINIValues.WriteDSKey()
        txtPassword.Focus()
    End Sub

    Private Sub PrintClicked()
        Dim tDocumentName As String = String.Empty
        Dim oFormMessages As C_FormMethods
        Dim oPrintSource As C_Print_Source
        Dim oPrintWindow As F_Print_Window


        ' A card named "Visa Gold" gives the title "Visa Gold Notes"; a blank name gives "Credit
        ' Card Notes".
        If txtCardName.Text.Trim.Length <= 0 Then
            tDocumentName = "Credit Card Notes"
        Else
            tDocumentName = txtCardName.Text & " Notes"
        End If


        ' Get any print parameters
        oFormMessages = New C_FormMethods
        ' If GetPrintParameters returns False, printing stops and focus goes back to the notes.
        If oFormMessages.GetPrintParameters(Me, tDocumentName, True) = False Then
            txtNotes.Focus()
            Exit Sub
        End If

        ' Only the notes box is printed. The title is the header, the centring follows the local
        ' setting, and the footer is the prepared-with text.
        oPrintSource = New C_Print_Source(txtNotes)
        With oPrintSource
            .HeaderText = tDocumentName
            .CenterHeaderText = M_Members.LocalINIValues.PrintCenterHeading
            .FooterText = M_Members.gtPreparedWith
        End With

        oPrintWindow = New F_Print_Window
        With oPrintWindow
            .DocumentName = tDocumentName
            .Go(oPrintSource, Me)
        End With

        txtNotes.Focus()

    End Sub

    Private Sub SaveClicked()

        ' With no edits since the last save, the click only beeps and nothing is written.
        If mbDataChanged = True Then

            If SavedOK() Then

                txtCardName.Focus()

            End If

        Else

            Beep()
            txtCardName.Focus()
        End If

    End Sub

    Private Function SavedOK() As Boolean

        Dim oCards As C_Credit_Cards
        Dim oCard As C_Credit_Card
        Dim oSecurity As C_Encrypt
        Dim iIndex As Int32

        oCards = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)

        ' Get the index and object 
        iIndex = oCards.IndexOf(mtCreditCardKey)
        ' The index found from the key is used both to fetch the record and to put it back in the
        ' same slot.
        oCard = oCards.Item(iIndex)

        oSecurity = New C_Encrypt

        With oCard
            .CardName = txtCardName.Text.Trim
            .CompanyName = txtCompanyName.Text.Trim

            .DisputeAddress = txtDisputeAddress.Text.Trim
            .EmergencyContact = txtEmergencyContact.Text.Trim

            .Email = txtEmail.Text.Trim
            .Telephone = txtTelephone.Text.Trim

            .URL = txtURL.Text.Trim
            .LogonID = txtLogonID.Text.Trim

            ' The password is trimmed before encoding, so leading or trailing spaces are not kept.
            .Password = oSecurity.GetCodedText(txtPassword.Text.Trim)

            .Notes = txtNotes.Text.Trim

        End With

        ' Put it back in the collection
        oCards.Item(iIndex) = oCard

        ' Save to file

        oCards.Save()

        ' Clearing the flag here stops FormClosing from asking about edits that are already saved.
        mbDataChanged = False

        ' FormClosing cancels the close only when this result is False.
        Return True

    End Function


    Private Sub ShowPassword()

        ' Clearing the mask shows the text, and PasswordClicked will then take the next click as a
        ' hide.
        txtPassword.PasswordChar = ""
        picPassword_Password.Image = imgList.Images("hide password")
        tlpTooltip.SetToolTip(picPassword_Password, "Hide password")

    End Sub

End Class
