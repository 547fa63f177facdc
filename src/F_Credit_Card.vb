' Edits one credit card account record. In new mode the form starts blank; in edit mode
' DisplayCreditCard loads the record whose key is in CreditCardKey from the store at
' gtApp_Credit_Card_Path. Edit handlers set mbDataChanged, and SavedOK copies the controls back
' into a C_Credit_Card, encoding account numbers, security codes and the password with C_Encrypt,
' then adds or replaces the record and saves the whole collection. The physical cards live only as
' lvwCards rows until saved, in five columns: account number, security code, expiry, name on card,
' member since. Callers set Mode, and CreditCardKey when editing, before the form loads.
Imports System.Windows.Forms
Imports System.Drawing

Public Class F_Credit_Card
    ''' <summary>
    ''' Takes the Active checkbox value each time SavedOK stores the record.
    ''' </summary>
    Private mbActive As Boolean = False
    ''' <summary>
    ''' Set by InfoChanged, by holiday check changes and by card list edits. Cleared after loading
    ''' in the Shown handler and after each successful save. It decides whether Done and Again save
    ''' first, and it is what KeepChangedData is given on close.
    ''' </summary>
    Private mbDataChanged As Boolean
    ''' <summary>
    ''' Set when KeyDown handles Escape so the KeyPress that follows is swallowed, then cleared
    ''' there.
    ''' </summary>
    Private mbKeyHandled As Boolean
    ''' <summary>
    ''' Defaults to a new record unless the caller sets Mode first; read in Load and in SavedOK.
    ''' </summary>
    Private meMode As EventMode = EventMode.NewEvent
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Key of the record being edited. It stays empty for a new card, and it is also passed to the
    ''' statements form.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_FormClosing(ByVal sender As Object, _
                                          ByVal e As FormClosingEventArgs) _
                                          Handles Me.FormClosing
        Dim FMethods As New C_FormMethods
        ' A result of 1 matches an empty Case, so the form closes without saving; 2 keeps the form
        ' open.
        Select Case FMethods.KeepChangedData(Me, mbDataChanged, "")
            Case 0     ' Save changes
                If SavedOK() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    ' A failed save, from a rejected name or a blocked inactivation, keeps the
                    ' form open so the user can correct it.
                    e.Cancel = True
                End If
            Case 1
            Case 2
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Credit_Card_KeyDown(ByVal sender As Object, _
                                      ByVal e As KeyEventArgs) _
                                      Handles MyBase.KeyDown
        ' Escape closes with Cancel, but FormClosing still runs afterwards and can still offer to
        ' save unsaved changes.
        If e.KeyCode = Keys.Escape Then
            mbKeyHandled = True
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_KeyPress(ByVal sender As Object, _
                                       ByVal e As KeyPressEventArgs) _
                                       Handles MyBase.KeyPress
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If
    End Sub

    Private Sub F_Credit_Card_Load(ByVal sender As Object, _
                                   ByVal e As EventArgs) Handles MyBase.Load
        ' Prefixes the designer caption with the mode, so an edit shows as "Edit " plus the
        ' caption.
        Select Case meMode
            Case EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case EventMode.EditEvent 
                Me.Text = "Edit " & Me.Text
        End Select
        ' DisplayMember is set before the lists are filled, so their items show those properties.
        cmbHowPaid.DisplayMember = "DisplayText"
        clbHolidays.DisplayMember = "Name"
        ' Has to be done at run time
        Dim CPHP As New C_Populate_How_Paid(cmbHowPaid, _
                                            False)
        Dim CPPT As New C_Populate_Pattern_Tabs
        CPPT.PopulateNthDayCombobox(cmbDayNormallyDue)
        CPPT.PopulateNthDayCombobox(cmbDayNormallyClosed)
        CPPT.PopulateHolidays(clbHolidays)
        ' New cards default to the weekend action ThatDay; edit mode overwrites it in
        ' DisplayCreditCard.
        cmbOccursOnWeekend.SelectedIndex = OnWeekendAction.ThatDay
        ' Show passwords or hide them
        If GlobalINIValues.ShowPasswords Then
            ShowPassword()
        Else
            HidePassword()
        End If
        ' A new card has no key yet, so the statements icon is hidden. Editing loads the record
        ' and hides Again, which only serves entering several new cards in a row.
        Select Case meMode
            Case EventMode.NewEvent
                picListStatements.Visible = False
            Case EventMode.EditEvent
                DisplayCreditCard()
                btnAgain.Visible = False
        End Select
    End Sub

    Private Sub F_Credit_Card_Shown(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles MyBase.Shown
        ' Edit and Trash start disabled unless a card row is already selected.
        ConfigureCardButtons()
        mbDataChanged = False     ' Hit the textbox change events
        txtCardName.Focus()       ' when populating 
    End Sub

    Private Sub btnAgain_Click(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles btnAgain.Click
        ' Again saves any changes, then resets the controls for the next new card. Mode stays
        ' NewEvent, because the button is hidden in edit mode, so the next save creates another
        ' record. With nothing changed it only refocuses the name.
        If mbDataChanged Then
            If SavedOK() Then
                moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, _
                                             String.Empty, _
                                             "")
                txtCardName.Text = String.Empty
                ' Index 0 is the first day in the list; DisplayCreditCard and SavedOK treat the
                ' last index as the stored value 0.
                cmbDayNormallyClosed.SelectedIndex = 0
                cmbDayNormallyDue.SelectedIndex = 0
                cmbHowPaid.SelectedIndex = HowPaid.Online
                chkPostsRefunds.Checked = True
                cmbOccursOnWeekend.SelectedIndex = OnWeekendAction.ThatDay
                ChangeCheckState(CheckState.Unchecked)
                lvwCards.Items.Clear()
                txtCompanyName.Text = String.Empty
                txtDisputeAddress.Text = String.Empty
                txtEmergencyContact.Text = String.Empty
                txtEmail.Text = String.Empty
                txtTelephone.Text = String.Empty
                txtURL.Text = String.Empty
                txtLogonID.Text = String.Empty
                txtPassword.Text = String.Empty
                txtNotes.Text = String.Empty
                tbcSettings.SelectedIndex = 0
                ' Must follow the resets, because each assignment above fires InfoChanged and sets
                ' the flag again.
                mbDataChanged = False
            Else
                Exit Sub
            End If
        End If
        txtCardName.Focus()
    End Sub

    Private Sub btnDone_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles btnDone.Click
        ' With unsaved changes the form closes only if SavedOK succeeds; otherwise it stays open
        ' on the field SavedOK focused.
        If mbDataChanged Then
            If SavedOK() Then
                moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, String.Empty, String.Empty)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, String.Empty, String.Empty)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        ' Otherwise do nothing
    End Sub

    Private Sub clbHolidays_ItemCheck(ByVal sender As Object, _
                                      ByVal e As ItemCheckEventArgs) Handles clbHolidays.ItemCheck
        ' Also fires for checks set in code by ChangeCheckState and DisplayCreditCard; the
        ' load-time case is cleared in the Shown handler.
        mbDataChanged = True
    End Sub

    Private Sub clbHolidays_MouseDown(ByVal sender As Object, _
                                      ByVal e As MouseEventArgs) _
                                      Handles clbHolidays.MouseDown
        ' A right click on a holiday shows when it falls in the year of goCurrentDate.BaseDate,
        ' using the holiday's pattern, length, weekend rule and next observance.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Get the item at this point and popup a window
            ' stating when this holiday happens.
            Dim lIndex As Integer = clbHolidays.IndexFromPoint(e.Location)
            ' A click below the last item matches no entry and does nothing.
            If lIndex = ListBox.NoMatches Then Exit Sub
            clbHolidays.SelectedIndex = lIndex
            Dim tHoliday As C_Holiday = DirectCast(clbHolidays.Items(lIndex),  _
                                                   C_Holiday)
            Dim oTmpYP As C_YearlyPattern = tHoliday.Pattern
            Dim oTmpPI As New C_Pattern_Interpreter
            oTmpPI.InterpretYearly(oTmpYP, _
                                   True, _
                                   tHoliday.NumberDays, _
                                   tHoliday.ObserveOnWeekend, _
                                   goCurrentDate.BaseDate.Year, _
                                   tHoliday.NextObservance)
            MessageBox.Show(tHoliday.Name & ControlChars.NewLine & _
                            oTmpPI.HappensOn, _
                            "Happens on...", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' One handler for every plain field; any text, selection, value or check change marks the
    ''' record as changed.
    ''' </summary>
    Private Sub InfoChanged(ByVal sender As Object, _
                            ByVal e As EventArgs) _
                            Handles txtCardName.TextChanged, _
                                    cmbDayNormallyClosed.SelectedIndexChanged, _
                                    cmbDayNormallyDue.SelectedIndexChanged, _
                                    cmbHowPaid.SelectedIndexChanged, _
                                    nudPaymentLeadTime.ValueChanged, _
                                    cmbOccursOnWeekend.SelectedIndexChanged, _
                                    chkPostsRefunds.CheckStateChanged, _
                                    clbHolidays.SelectedIndexChanged, _
                                    txtCompanyName.TextChanged, _
                                    txtDisputeAddress.TextChanged, _
                                    txtEmergencyContact.TextChanged, _
                                    txtEmail.TextChanged, _
                                    txtTelephone.TextChanged, _
                                    txtURL.TextChanged, _
                                    txtLogonID.TextChanged, _
                                    txtPassword.TextChanged, _
                                    txtNotes.TextChanged, _
                                    chkActive.CheckedChanged, _
                                    chkShowAlways.CheckedChanged
        mbDataChanged = True
    End Sub

    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As Object, _
                                              ByVal e As EventArgs) Handles lvwCards.SelectedIndexChanged
        ' Keeps Edit and Trash enabled only while a row is selected.
        ConfigureCardButtons()
    End Sub

    Private Sub picCards_Edit_Click(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles picCards_Edit.Click
        Cards_EditItem()
    End Sub

    Private Sub picCards_New_Click(ByVal sender As Object, _
                                   ByVal e As EventArgs) Handles picCards_New.Click
        Cards_AddNew()
    End Sub

    Private Sub picCards_Trash_Click(ByVal sender As Object, _
                                     ByVal e As EventArgs) Handles picCards_Trash.Click
        Cards_DeleteIt()
    End Sub

    Private Sub picCopy_Address_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles picCopy_Address.Click
        ' Each copy icon skips a field that is empty or only whitespace. The name and password
        ' handlers check the untrimmed length, so whitespace alone is still copied there.
        If txtDisputeAddress.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtDisputeAddress.Text, "")
        End If
    End Sub

    Private Sub picCopy_CompanyName_Click(ByVal sender As Object, _
                                          ByVal e As EventArgs) Handles picCopy_CompanyName.Click
        If txtCompanyName.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtCompanyName.Text, "")
        End If
    End Sub

    Private Sub picCopy_Contact_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles picCopy_Contact.Click
        If txtEmergencyContact.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtEmergencyContact.Text, "")
        End If
    End Sub

    Private Sub picCopy_Email_Click(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles picCopy_Email.Click
        If txtEmail.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtEmail.Text, "")
        End If
    End Sub

    Private Sub picCopy_LogonID_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles picCopy_LogonID.Click
        If txtLogonID.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtLogonID.Text, "")
        End If
    End Sub
    
    ''' <summary>
    ''' Wired to picCopy_Name and copies the card name field.
    ''' </summary>
    Private Sub picCopy_AccountNumber_Click(ByVal sender As Object, _
                                            ByVal e As EventArgs) Handles picCopy_Name.Click
        If txtCardName.Text.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtCardName.Text, "")
        End If
    End Sub

    Private Sub picCopy_Notes_Click(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles picCopy_Notes.Click
        If txtNotes.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtNotes.Text, "")
        End If
    End Sub

    Private Sub picCopy_Password_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles picCopy_Password.Click
        If txtPassword.Text.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtPassword.Text, "")
        End If
    End Sub

    Private Sub picCopy_Telephone_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) Handles picCopy_Telephone.Click
        If txtTelephone.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtTelephone.Text, "")
        End If
    End Sub

    Private Sub picCopy_URL_Click(ByVal sender As Object, _
                                  ByVal e As EventArgs) Handles picCopy_URL.Click
        If txtURL.Text.Trim.Length > 0 Then
            Dim oTmpSM As New C_StringMethods
            oTmpSM.CopyToClipboard(txtURL.Text, "")
        End If
    End Sub

    Private Sub picEditHolidays_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles picEditHolidays.Click
        Dim fHoliday As New F_Holidays
        fHoliday.ShowDialog()
        ' The holiday list is refilled only when the holidays dialog reports changes.
        If fHoliday.ChangesMade Then
            ' To refresh, do it all over again
            Dim CPPT As New C_Populate_Pattern_Tabs
            CPPT.PopulateHolidays(clbHolidays)
        End If
        clbHolidays.Focus()
    End Sub

    Private Sub picEmail_Click(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles picEmail.Click
        OpenEmail()
    End Sub

    Private Sub picLink_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles picLink.Click
        OpenBrowser()
    End Sub

    Private Sub picListStatements_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) Handles picListStatements.Click
        Dim fStatements As New F_Credit_Card_Statements
        ' Statements are shown for the stored key; the icon is hidden in new mode, where the key
        ' is empty.
        fStatements.CreditCardKey = mtCreditCardKey
        fStatements.ShowDialog()
        cmbDayNormallyClosed.Focus()
    End Sub

    Private Sub picPassword_Password_Click(ByVal sender As Object, _
                                           ByVal e As EventArgs) _
                                           Handles picPassword_Password.Click
        TogglePasswordSetting()
        picPassword_Password.Focus()
    End Sub

    Private Sub picPrintNotes_Click(ByVal sender As Object, _
                                     ByVal e As EventArgs) Handles picPrintNotes.Click
        PrintNotes()
    End Sub

    Private Sub picSelectAllHolidays_Click(ByVal sender As Object, _
                                           ByVal e As EventArgs) Handles picSelectAllHolidays.Click
        ChangeCheckState(CheckState.Checked)
    End Sub

    Private Sub picUnselectAllHolidays_Click(ByVal sender As Object, _
                                             ByVal e As EventArgs) Handles picUnselectAllHolidays.Click
        ChangeCheckState(CheckState.Unchecked)
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, _
                                ByVal e As EventArgs) _
                                Handles txtCardName.GotFocus, _
                                        txtCompanyName.GotFocus, _
                                        txtNotes.GotFocus, _
                                        txtDisputeAddress.GotFocus, _
                                        txtEmergencyContact.GotFocus, _
                                        txtEmail.GotFocus, _
                                        txtTelephone.GotFocus, _
                                        txtURL.GotFocus, _
                                        txtLogonID.GotFocus, _
                                        txtPassword.GotFocus
        ' Selects the whole text on entry, so typing replaces the old value.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Set before showing the form in edit mode. DisplayCreditCard and SavedOK both look the record
    ''' up by this key.
    ''' </summary>
    Public Property CreditCardKey() As String
        Get
            Return mtCreditCardKey
        End Get
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; Load and SavedOK branch on it, so set it before the form is shown.
    ''' </summary>
    Public WriteOnly Property Mode() As EventMode
        Set(ByVal value As EventMode)
            meMode = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the card dialog for a new card, prefilled from the last row's account number, security
    ''' code, expiry and member-since, but not the name on card. On OK it appends a row in the
    ''' five-column order that SavedOK reads back.
    ''' </summary>
    Private Sub Cards_AddNew()
        Dim tFCCC As New F_Credit_Card_Card
        tFCCC.Mode = EventMode.NewEvent
        If lvwCards.Items.Count > 0 Then
            With lvwCards.Items(lvwCards.Items.Count - 1)
                tFCCC.txtAccountNumber.Text = .SubItems(0).Text
                tFCCC.txtSecurityCode.Text = .SubItems(1).Text
                tFCCC.Expires = .SubItems(2).Text
                tFCCC.txtMemberSince.Text = .SubItems(4).Text
            End With
        End If
        If tFCCC.ShowDialog = DialogResult.OK Then
            Dim tLVI As New ListViewItem
            With tLVI
                ' A new ListViewItem already holds subitem 0, its own text, so only the other four
                ' columns are added.
                .SubItems(0).Text = tFCCC.txtAccountNumber.Text
                .SubItems.Add(tFCCC.txtSecurityCode.Text)
                ' No expiry is stored as a single space. Otherwise the month index plus one is
                ' joined to the year text, so month index 2 gives "3/" followed by the year.
                Select Case tFCCC.chkNoExpirationDate.Checked
                    Case True
                        .SubItems.Add(" ")
                    Case False
                        .SubItems.Add(tFCCC.cmbExpiresMonth.SelectedIndex + 1 & _
                                      "/" & tFCCC.cmbExpiresYear.Text)
                End Select
                .SubItems.Add(tFCCC.txtNameOnCard.Text)
                .SubItems.Add(tFCCC.txtMemberSince.Text)
            End With
            lvwCards.Items.Add(tLVI)
            mbDataChanged = True
        End If
        lvwCards.Focus()
    End Sub

    ''' <summary>
    ''' Removes the first selected row after UserIsSerious confirms. The prompt names the card by
    ''' its name-on-card column, index 3. The stored record changes only when the form is later
    ''' saved.
    ''' </summary>
    Private Sub Cards_DeleteIt()
        If lvwCards.SelectedItems.Count > 0 Then
            Dim strMessage As New C_StringBuilder
            Dim tFMethods As New C_FormMethods
            With strMessage
                .AppendString("The card for ")
                .AppendString(lvwCards.SelectedItems(0).SubItems(3).Text)
                .AppendString(" will be permanently deleted")
                .AppendString(ControlChars.NewLine)
                .AppendString(ControlChars.NewLine)
                .AppendString("*** Deleting a card cannot be undone! ***")
                If Not tFMethods.UserIsSerious(Me, _
                                               .FullText, _
                                               "Serious?", _
                                               True, _
                                               True) Then
                    lvwCards.Focus()
                    Exit Sub
                End If
            End With
            lvwCards.Items(lvwCards.SelectedIndices(0)).Remove()
            mbDataChanged = True
        End If
        lvwCards.Focus()
    End Sub

    ''' <summary>
    ''' Loads the selected row into the card dialog. On OK it rewrites all five columns in place,
    ''' using the same expiry format as Cards_AddNew.
    ''' </summary>
    Private Sub Cards_EditItem()
        If lvwCards.SelectedItems.Count > 0 Then
            Dim tFCCC As New F_Credit_Card_Card
            tFCCC.Mode = EventMode.EditEvent
            With lvwCards.SelectedItems(0)
                tFCCC.txtAccountNumber.Text = .SubItems(0).Text
                tFCCC.txtSecurityCode.Text = .SubItems(1).Text
                tFCCC.Expires = .SubItems(2).Text
                tFCCC.txtNameOnCard.Text = .SubItems(3).Text
                tFCCC.txtMemberSince.Text = .SubItems(4).Text
            End With
            If tFCCC.ShowDialog = DialogResult.OK Then
                With lvwCards.SelectedItems(0)
                    .SubItems(0).Text = tFCCC.txtAccountNumber.Text
                    .SubItems(1).Text = tFCCC.txtSecurityCode.Text
                    Select Case tFCCC.chkNoExpirationDate.Checked
                        Case True
                            .SubItems(2).Text = " "
                        Case False
                            .SubItems(2).Text = tFCCC.cmbExpiresMonth.SelectedIndex + 1 & _
                                                "/" & tFCCC.cmbExpiresYear.Text
                    End Select
                    .SubItems(3).Text = tFCCC.txtNameOnCard.Text
                    .SubItems(4).Text = tFCCC.txtMemberSince.Text
                End With
                mbDataChanged = True
            End If
        End If
        lvwCards.Focus()
    End Sub

    ''' <summary>
    ''' Each SetItemCheckState raises ItemCheck, so this also marks the record changed; the loop
    ''' runs zero times on an empty list.
    ''' </summary>
    Private Sub ChangeCheckState(ByVal NewState As CheckState)
        Dim lCount As Integer = clbHolidays.Items.Count - 1
        For X As Integer = 0 To lCount
            clbHolidays.SetItemCheckState(X, NewState)
        Next
        clbHolidays.Focus()
    End Sub

    ''' <summary>
    ''' Edit and Trash are enabled only while at least one row is selected.
    ''' </summary>
    Private Sub ConfigureCardButtons()
        If lvwCards.SelectedIndices.Count > 0 Then
            picCards_Edit.Enabled = True
            picCards_Trash.Enabled = True
        Else
            picCards_Edit.Enabled = False
            picCards_Trash.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads a fresh collection from disk and takes the record with mtCreditCardKey, then fills
    ''' every control from it. The control side effects on mbDataChanged are cleared later in the
    ''' Shown handler.
    ''' </summary>
    Private Sub DisplayCreditCard()
        Dim oTmpC As C_Credit_Card = _
            (New C_Credit_Cards(gtApp_Credit_Card_Path)). _
            ItemByKey(mtCreditCardKey)
        With oTmpC
            txtCardName.Text = .CardName
            chkActive.Checked = .Active
            chkShowAlways.Checked = .ShowWhenNoPaymentsScheduled
            ' A stored day of 0 selects the last item; day n selects index n-1, so day 15 selects
            ' index 14. SavedOK applies the reverse mapping.
            Select Case .StatementClosingDay
                Case Is = 0
                    cmbDayNormallyClosed.SelectedIndex = _
                        cmbDayNormallyClosed.Items.Count - 1
                Case Else
                    cmbDayNormallyClosed.SelectedIndex = _
                        .StatementClosingDay - 1
            End Select
            Select Case .PaymentDueDay
                Case Is = 0
                    cmbDayNormallyDue.SelectedIndex = _
                        cmbDayNormallyDue.Items.Count - 1
                Case Else
                    cmbDayNormallyDue.SelectedIndex = _
                        .PaymentDueDay - 1
            End Select
            cmbHowPaid.SelectedIndex = .HowPaidIndex
            chkPostsRefunds.Checked = .PostsRefundsAsPayments
            nudPaymentLeadTime.Value = .PaymentLeadTime
            cmbOccursOnWeekend.SelectedIndex = .OnWeekendIndex
            ' The holidays
            ChangeCheckState(CheckState.Unchecked)
            For Each sHol As String In .Holidays
                For X As Integer = 0 To clbHolidays.Items.Count - 1
                    If DirectCast(clbHolidays.Items(X), C_Holiday).Key = sHol _
                    Then
                        clbHolidays.SetItemCheckState(X, _
                                                      CheckState.Checked)
                        Exit For
                    End If
                Next
            Next
            ' The cards
            PopulateCards(.CardItems)
            txtCompanyName.Text = .CompanyName
            ' The dispute address and notes both pass through C_Restore_CRLF. The same object is
            ' reused for the notes by setting NewText.
            Dim tRC As New C_Restore_CRLF(.DisputeAddress)
            txtDisputeAddress.Text = tRC.TBox.Text
            txtEmergencyContact.Text = .EmergencyContact
            txtEmail.Text = .Email
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtLogonID.Text = .LogonID
            Dim tEncrypt As New C_Encrypt
            ' The password is stored encoded and decoded only for display; SavedOK encodes it
            ' again.
            txtPassword.Text = tEncrypt.GetPlainText(.Password)
            tRC.NewText = .Notes
            txtNotes.Text = tRC.TBox.Text
        End With
    End Sub

    Private Sub HidePassword()
        ' Masks the password and turns the icon and tooltip into a show action.
        txtPassword.PasswordChar = "*"c
        picPassword_Password.Image = imgList.Images("show password")
        tlpTooltip.SetToolTip(picPassword_Password, "Show the password")
    End Sub

    Private Sub OpenBrowser()
        If txtURL.Text.Trim.Length > 0 Then
            ' Blank URL and email fields beep instead of opening anything; focus returns to the
            ' field either way.
            Dim oTmpOB As New C_OpenWebsite(txtURL.Text)
        Else
            Beep()
        End If
        txtURL.Focus()
    End Sub

    Private Sub OpenEmail()
        If txtEmail.Text.Trim.Length > 0 Then
            Dim oTmpSE As New C_Send_Email(txtEmail.Text)
        Else
            Beep()
        End If
        txtEmail.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from stored cards, decoding the account number and security code. A card
    ''' without an expiry gets the single-space placeholder. The column order must match what
    ''' SavedOK and the card dialog read.
    ''' </summary>
    Private Sub PopulateCards(ByVal cards As List(Of C_Credit_Cards_Card))
        lvwCards.Items.Clear()
        lvwCards.BeginUpdate()
        Dim tEncrypt As New C_Encrypt
        For Each Card As C_Credit_Cards_Card In cards
            Dim tLVI As New ListViewItem
            With tLVI
                .SubItems(0).Text = tEncrypt.GetPlainText(Card.AccountNumber)
                .SubItems.Add(tEncrypt.GetPlainText(Card.SecurityCode))
                Select Case Card.HasExpirationDate
                    Case True
                        .SubItems.Add(Card.Expires)
                    Case Else
                        .SubItems.Add(" ")
                End Select
                .SubItems.Add(Card.NameOnCard)
                .SubItems.Add(Card.MemberSince)
            End With
            lvwCards.Items.Add(tLVI)
        Next
        lvwCards.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills a combobox with 28 ordinal days, with values "1" to "28", then "Last" with value "0",
    ''' and selects the first. This gives 29 items, where index n-1 is day n and the last index
    ''' stands for 0.
    ''' </summary>
    Private Sub PopulateDayInMonth(ByRef CBox As ComboBox)
        Dim tDateProperties As New C_DateProperties
        Dim tComboMethods As New C_ComboboxMethods
        CBox.Items.Clear()
        CBox.DisplayMember = "DisplayText"
        For X As Integer = 1 To 28 Step 1
            tComboMethods.AddComboboxItem(CBox, tDateProperties.OrdinalNumber(X), X.ToString)
        Next
        tComboMethods.AddComboboxItem(CBox, "Last", "0")
        CBox.SelectedIndex = 0
    End Sub

    Private Sub PrintNotes()
        Dim sPrintJobName As String = String.Empty
        ' The job and header name come from the card name; a card named Travel prints as "Travel
        ' Notes", and a blank name uses "Credit Card Notes".
        If txtCardName.Text.Trim.Length <= 0 Then
            sPrintJobName = "Credit Card Notes"
        Else
            sPrintJobName = txtCardName.Text & " Notes"
        End If
        Dim tFMethods As New C_FormMethods
        ' Cancelling the print parameters returns to the notes without printing.
        If Not tFMethods.GetPrintParameters(Me, sPrintJobName, True) Then
            txtNotes.Focus()
            Exit Sub
        End If
        Dim pSource As New C_Print_Source(txtNotes)
        With pSource
            .HeaderText = sPrintJobName
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = gtPreparedWith
        End With
        Dim pWindow As New F_Print_Window
        pWindow.DocumentName = sPrintJobName
        pWindow.Go(pSource, Me)
        txtNotes.Focus()
    End Sub

    ''' <summary>
    ''' Validates the name, loads or creates the record, blocks inactivation of a card that still
    ''' pays bills, copies every control into the record, then adds or replaces it and saves. The
    ''' result is True only after the collection is saved, and that also clears mbDataChanged.
    ''' </summary>
    Private Function SavedOK() As Boolean
        Dim oCardEditor As New C_Credit_Card_Editor
        Dim bSaved As Boolean = False
        If Not oCardEditor.NameOK(txtCardName) Then
            txtCardName.Focus()
            Return bSaved
        End If
        Dim tCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim tCard As C_Credit_Card = Nothing
        Select Case meMode
            Case EventMode.NewEvent
                tCard = New C_Credit_Card
            Case EventMode.EditEvent
                tCard = tCards.ItemByKey(mtCreditCardKey)
        End Select
        Dim oCardHasPayments As New C_AnyBillsPaidWithCC
        ' AndAlso keeps the bill check to edits that uncheck Active. tCard comes from ItemByKey
        ' only in that mode.
        If meMode = EventMode.EditEvent AndAlso _
           Not chkActive.Checked AndAlso _
           oCardHasPayments.AnyBillsArePaidWithCreditCard(tCard.Key, _
                                                          tCard.CardName, _
                                                          "inactivate") Then
            ' The Active box is rechecked and nothing is saved, so callers keep the form open.
            chkActive.Checked = True
            Return bSaved
        End If
        Dim tSM As New C_StringBuilder
        Dim tCOMeth As New C_DateMethods
        Dim tFromDate As New C_Date
        Dim tToDate As New C_Date
        Dim tEncrypt As New C_Encrypt
        With tCard
            .CardName = txtCardName.Text.Trim()
            .Active = chkActive.Checked
            mbActive = chkActive.Checked
            .ShowWhenNoPaymentsScheduled = chkShowAlways.Checked
            ' Reverses DisplayCreditCard's mapping: the last index stores 0, and any other index
            ' stores index plus one, so index 14 stores day 15.
            If cmbDayNormallyClosed.SelectedIndex = cmbDayNormallyClosed.Items.Count - 1 Then
                .StatementClosingDay = 0
            Else
                .StatementClosingDay = cmbDayNormallyClosed.SelectedIndex + 1
            End If
            If cmbDayNormallyDue.SelectedIndex = cmbDayNormallyDue.Items.Count - 1 Then
                .PaymentDueDay = 0
            Else
                .PaymentDueDay = cmbDayNormallyDue.SelectedIndex + 1
            End If
            ' These casts assume the combobox item order matches the HowPaid and OnWeekendAction
            ' values.
            .HowIsPaid = CType(cmbHowPaid.SelectedIndex, HowPaid)
            .PostsRefundsAsPayments = chkPostsRefunds.Checked
            .PaymentLeadTime = nudPaymentLeadTime.Value
            .OnWeekend = CType(cmbOccursOnWeekend.SelectedIndex, OnWeekendAction)
            ' Holidays and cards are cleared and rebuilt from the controls, so unchecked holidays
            ' and deleted rows drop out of the record.
            tCard.RemoveAllHolidays()
            For Each tHoliday As C_Holiday In clbHolidays.CheckedItems
                tCard.AddHoliday(tHoliday.Key)
            Next
            tCard.RemoveAllCards()
            For Each vwItem As ListViewItem In lvwCards.Items
                Dim tCCCC As New C_Credit_Cards_Card
                ' The account number is trimmed before encoding, while the security code is
                ' encoded as shown.
                tCCCC.AccountNumber = tEncrypt.GetCodedText(vwItem.SubItems(0).Text.Trim)
                tCCCC.SecurityCode = tEncrypt.GetCodedText(vwItem.SubItems(1).Text)
                ' Expiry is stored as its display text, including the single-space placeholder for
                ' no expiry.
                tCCCC.Expires = vwItem.SubItems(2).Text
                tCCCC.NameOnCard = vwItem.SubItems(3).Text
                tCCCC.MemberSince = vwItem.SubItems(4).Text
                tCard.AddCard(tCCCC)
                tCCCC = Nothing
            Next
            .CompanyName = txtCompanyName.Text.Trim
            .DisputeAddress = txtDisputeAddress.Text.Trim
            .EmergencyContact = txtEmergencyContact.Text.Trim
            .Email = txtEmail.Text.Trim
            .Telephone = txtTelephone.Text.Trim
            .URL = txtURL.Text.Trim
            .LogonID = txtLogonID.Text.Trim
            .Password = tEncrypt.GetCodedText(txtPassword.Text.Trim)
            .Notes = txtNotes.Text.Trim
        End With
        Select Case meMode
            Case EventMode.NewEvent
                ' A new record is flagged and added; an edited one replaces the entry at its key's
                ' index in the freshly loaded collection.
                tCard.NewCard = True
                tCards.Add(tCard, True)
            Case EventMode.EditEvent
                tCards.Item(tCards.IndexOf(mtCreditCardKey)) = tCard
        End Select
        ' Writes the whole collection, not just this card.
        tCards.Save()
        mbDataChanged = False
        bSaved = True
        Return bSaved
    End Function

    Private Sub ShowPassword()
        ' Turns off the mask and switches the icon and tooltip to a hide action, the reverse of
        ' HidePassword.
        txtPassword.PasswordChar = CChar(String.Empty)
        picPassword_Password.Image = imgList.Images("hide password")
        tlpTooltip.SetToolTip(picPassword_Password, "Hide the password")
    End Sub

    ''' <summary>
    ''' Switches on the current mask character, so a masked password is shown and anything else is
    ''' masked. It then flips and writes the global ShowPasswords setting, which Load reads the next
    ''' time the form opens.
    ''' </summary>
    Private Sub TogglePasswordSetting()
        Select Case txtPassword.PasswordChar
            Case "*"c
                ShowPassword()
            Case Else
                HidePassword()
        End Select
        GlobalINIValues.ShowPasswords = Not GlobalINIValues.ShowPasswords
        GlobalINIValues.WriteDSKey()
    End Sub

End Class
