''' <summary>
''' Records an income deposit. It checks the amount and, if the reminder setting is on, asks the
''' user to confirm. It then works out how much of the deposit goes to each savings item tied to the
''' income key and passes everything to the register. Callers set IncomeKey and AutoDeposit before
''' showing the form. Memos that are new to the stored collection are offered as autocomplete right
''' away, but they are only written to the memo file when the form closes. mbAutoDeposit and
''' mbOKClicked together decide whether closing asks for confirmation.
''' </summary>
Public Class F_Deposit
    ''' <summary>
    ''' Set through AutoDeposit. When it is true and the form closes without a successful OK,
    ''' FormClosing asks the user to confirm before letting the form go.
    ''' </summary>
    Private mbAutoDeposit As Boolean = False
    ''' <summary>
    ''' Cleared only when the user ticks the turn-off checkbox, so btnOK_Click skips refreshing the
    ''' main window.
    ''' </summary>
    Private mbDoUpdate As Boolean = True
    ''' <summary>
    ''' Set only after SavedOK succeeds, so the auto-deposit prompt in FormClosing is skipped on a
    ''' normal OK.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    Private mbDoingRestore As Boolean = False
    ''' <summary>
    ''' Replaced at Load by the memo collection's autocomplete list. Memos added later appear as
    ''' suggestions during this session.
    ''' </summary>
    Private moMEMO As New AutoCompleteStringCollection
    Private moMEMO_COLL As New C_Memos(gtApp_Memos_Path)
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' An empty key skips the savings lookup, so the deposit is recorded with empty payee and
    ''' amount arrays.
    ''' </summary>
    Private mtIncomeKey As String = String.Empty
    ''' <summary>
    ''' Starts as an empty array with upper bound -1. It holds memos that are not yet in the
    ''' collection, and they are saved when the form closes.
    ''' </summary>
    Private mtNewMemos(-1) As String

#Region "Event Responders"

    ''' <summary>
    ''' Runs on every close path, including Escape and OK. Cancelling at the auto-deposit prompt
    ''' exits before the memo save, so queued memos wait for the real close.
    ''' </summary>
    Private Sub F_Income_Deposit_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'check whether we really want to cancel an automatic deposit
        If mbOKClicked = False AndAlso mbAutoDeposit = True Then
            Dim oFM As New C_FormMethods
            If oFM.UserIsSerious(Me, "This deposit will have to be entered manually", _
                "Auto Deposit", True, False) = False Then
                txtMemo.Focus()
                e.Cancel = True
                Exit Sub
            End If
        End If



        'if we need to add any memos to the collection, do that now, then save

        If mtNewMemos.GetUpperBound(0) = -1 Then Exit Sub
        ' Each queued memo is added, then Save runs once. The upper-bound check above avoids
        ' rewriting the file when nothing was queued.
        For Each memotext As String In mtNewMemos
            Dim oMemo As New C_Memo
            oMemo.Memo = memotext
            moMEMO_COLL.Add(oMemo)
        Next
        moMEMO_COLL.Save()



    End Sub

    ''' <summary>
    ''' Ctrl+V in the amount box goes to the numeric validator, Enter acts as OK, and Escape
    ''' cancels.
    ''' </summary>
    Private Sub F_Income_Deposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then
            If e.Shift = True Then
                Select Case e.KeyCode
                    Case Else
                End Select
            Else
                Select Case e.KeyCode
                    Case Keys.V
                        If Me.ActiveControl.Name = "txtAmount" Then
                            moNT.ValidateCtrlV(txtAmount)
                        End If
                End Select
            End If

        Else

            Select Case e.KeyCode

                Case Keys.Enter
                    ' Suppressing the key stops Enter from also reaching the focused control.
                    e.SuppressKeyPress = True
                    btnOK.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    ' The close still passes through FormClosing. Since mbOKClicked is false, an
                    ' auto deposit still asks for confirmation.
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
            End Select
        End If


    End Sub

    Private Sub F_Deposit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Swaps the empty collection created at field initialisation for the list loaded from the
        ' memo file.
        moMEMO = moMEMO_COLL.AutoCompleteCollection
        With Me.txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With

        'For this screen, we always load all contacts because we are using it for information 
        'purposes only and since it is at the bottom of the screen, we don't want to run it off
        cmbContacts.DisplayMember = "DisplayText"
        ' Constructing the populator fills the combo. The object itself is not kept.
        Dim oPopContacts As New C_Populate_Contacts(cmbContacts)

        'if there are no contacts, disable the View btn
        If cmbContacts.Items.Count <= 0 Then
            Me.btnShowContact.Enabled = False
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SavedOK returns False when the amount is invalid or the user declines the confirmation,
        ' which leaves the form open for correction.
        If SavedOK() = True Then
            If mbDoUpdate = True Then 'update summary page
                Dim oF_MDIMain As F_MDIMain = moF_MDIMain
                oF_MDIMain.UpdateLedgerSummary()
                oF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End If
            ' Must be set before Close so FormClosing treats this as a completed deposit.
            mbOKClicked = True
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        End If


    End Sub

    Private Sub btnShowContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowContact.Click

        Dim oCMeth As New C_ComboboxMethods
        If cmbContacts.Items.Count > 0 Then
            Dim oF_Contact As New F_Contact
            oF_Contact.Mode = M_Enums.EventMode.DisplayOnly
            With oF_Contact
                ' The contact is identified by the tag of the selected combo item.
                .ContactKey = oCMeth.ComboboxItemTagAsString(cmbContacts)
                Dim tName As String = .Name
                .ShowDialog()
                'refill combos in case changes were made
                Dim oPopContacts As New C_Populate_Contacts(cmbContacts)
                'Now reselect selected contact, 
                'if it has been changed or deleted.
                If .txtName.Text.Trim <> tName Then
                    ' After repopulating, the contact is reselected by its displayed name, but
                    ' only when the name differs from tName.
                    oCMeth.SelectComboBoxItem(cmbContacts, .txtName.Text.Trim)

                End If
            End With
            oF_Contact.Dispose()
        Else
            Beep()
        End If
        cmbContacts.Focus()
    End Sub

    Private Sub picLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookUp.Click

        Dim oF_List As New F_List
        oF_List.TypeOfList = F_List.ListType.Memos

        If oF_List.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Takes the first column of the first selected row in the list form.
            txtMemo.Text = oF_List.lvwList.SelectedItems(0).SubItems(0).Text
        End If
        oF_List.Dispose()
        txtMemo.Focus()

    End Sub

    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtMemo.GotFocus
        ' Selecting all lets the user's typing replace the old value.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim oSM As New C_StringMethods
        ' Normalises the text through DecimalFromText and MoneyFormat with two decimals, so
        ' SavedOK reads the same value the user sees.
        txtAmount.Text = oSM.MoneyFormat(oSM.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

#End Region

#Region "Properties"

    Public WriteOnly Property AutoDeposit() As Boolean
        Set(ByVal value As Boolean)
            mbAutoDeposit = value
        End Set
    End Property

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Called only after the deposit has been recorded. Blank memos and memos DupMemo finds in the
    ''' stored collection are skipped. Other memos are added to autocomplete immediately and queued
    ''' for saving at close.
    ''' </summary>
    Private Sub AddAutoItems()
        Dim oArray As New C_Arrays
        'Add memo to collection if necessary
        Dim tMemo As String = txtMemo.Text.Trim
        'If memo does not already exist, add to collection 
        'To list and the combobox
        If tMemo.Length > 0 Then
            If moMEMO_COLL.DupMemo(tMemo) = False Then
                moMEMO.Add(tMemo)
                oArray.AddStringToArray(mtNewMemos, tMemo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the deposit is recorded, or when auto deposit is being turned off. Any
    ''' early Exit Function leaves the default False.
    ''' </summary>
    Private Function SavedOK() As Boolean
        SavedOK = False

        'don't do anything if user is choosing not to use auto deposit
        If chkTurnOffAutoDeposit.Visible = True Then
            If chkTurnOffAutoDeposit.Checked = True Then
                mbDoUpdate = False 'Don't update the screen if we don't reenter doing auto deposits
                Return True
            End If
        End If

        Dim oSM As New C_StringMethods
        'Check amount
        Dim cAmount As Decimal = oSM.DecimalFromText(txtAmount.Text)
        ' Zero or negative amounts are rejected and focus goes back to the amount box.
        If cAmount <= 0 Then
            Dim oDE As New C_DisplayError("The Amount must be more than zero", _
                  "Error", False)
            txtAmount.Focus()
            Exit Function
        End If

        'Confirm the info is correct
        If LocalINIValues.ShowDepositReminder = True Then
            Dim oSB As New C_StringBuilder
            With oSB
                .AppendString("Once entered, a deposit cannot be edited.")
                .AppendString(vbNewLine)
                .AppendString("Is all of the deposit information correct?")
            End With
            Dim [oF] As New C_FormMethods
            If [oF].UserIsSerious(Me, oSB.FullText, "Deposit", False, False) = False Then
                txtMemo.Focus()
                Exit Function
            End If
            oSB = Nothing
        End If

        'Now can we do the auto deposit?
        Dim bDoAutoDeposit As Boolean = False
        Dim cDepositAmounts() As Decimal = {}
        Dim tPayeeNames(-1) As String
        Dim tPayeeKeys(-1) As String

        Dim oArr As New C_Arrays
        Dim oSavings_COLL As C_Savings

        Dim oSavings_List As New List(Of C_Saving)
        If mtIncomeKey.Length > 0 Then
            oSavings_COLL = New C_Savings(gtApp_Savings_Path)
            oSavings_List = oSavings_COLL.SavingsTiedToIncome(mtIncomeKey)
            ' Only shown savings items are considered. Each one found eligible adds a name, a key
            ' and an amount at the same index of the three arrays.
            For Each oSAV As C_Saving In oSavings_List
                If oSAV.Shown = True Then
                    ' Reset for each item so one saving's eligibility does not carry over to the
                    ' next.
                    bDoAutoDeposit = False
                    Dim oMeth As New C_DateMethods
                    Dim tCriteriaDate As String = oMeth.ConvertToSortDate _
                           (dtpEntryDate.Value)
                    Dim oSaving As C_Saving = oSAV
                    With oSaving
                        ' The dates are compared as strings, so both must be in the same sortable
                        ' form. Entries dated before the start date get no share.
                        If tCriteriaDate >= .LifeSpan.StartDateSortString Then
                            Select Case .LifeSpan.LifespanEnd
                                Case M_Enums.LifespanEnding.NoEndDate
                                    'Good nothing else matters
                                    bDoAutoDeposit = True
                                Case M_Enums.LifespanEnding.OccursNTimes
                                    'check to see if the Deposit count has been reached
                                    Dim lvwOcc As Integer = _
                                        New C_Ledgers(gtApp_Ledgers_Path). _
                                            ItemByParentKey(.Key). _
                                                NbrPctDeposits(.LifeSpan.StartDate)
                                    ' With OccursTimes 3 and three deposits already counted since
                                    ' the start date, no share is added. With two counted, it is
                                    ' added.
                                    If lvwOcc >= .LifeSpan.OccursTimes Then
                                        'Don't do anything
                                    Else
                                        bDoAutoDeposit = True
                                    End If
                                Case M_Enums.LifespanEnding.StopDate
                                    ' The stop date is inclusive. An entry dated on the stop date
                                    ' still gets a share.
                                    If tCriteriaDate <= .LifeSpan.StopDateSortString Then
                                        bDoAutoDeposit = True
                                    End If
                                Case Else
                                    'just ignore--cannot happen
                            End Select
                        End If
                        If bDoAutoDeposit = True Then
                            oArr.AddStringToArray(tPayeeNames, .Name)
                            oArr.AddStringToArray(tPayeeKeys, .Key)
                            ' Amount is treated as a percentage of the deposit. For example, a
                            ' deposit of 200 with Amount 15 gives 200 * 0.15 = 30.
                            oArr.AddDecimalToArray(cDepositAmounts, cAmount * (.Amount / 100))
                        End If
                    End With
                End If
            Next
        End If
        oArr = Nothing

        Dim oDT As New C_Add_Transaction_Register_Deposit
        ' The three arrays are passed in parallel. When no savings qualify, they are empty.
        oDT.AddDeposit(txtDescription.Text, txtMemo.Text, dtpEntryDate.Value, cAmount, _
                              tPayeeNames, tPayeeKeys, cDepositAmounts)
        ' Runs after AddDeposit, so a memo is only queued once a deposit has actually been
        ' recorded.
        AddAutoItems()

        Return True
    End Function

#End Region

End Class
