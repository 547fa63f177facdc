''' <summary>
''' Dialog for adding or editing one expected unpredictable receipt under the income whose key is
''' given, persisting it to the incomes file and remembering new descriptions for autocomplete. The
''' caller sets Mode, IncomeKey and Index before showing it. Load fills the fields in edit mode, and
''' Shown then clears the change flag that ControlChanged raises. Both the OK button and closing a
''' changed form go through SavedOK, which validates, writes the entry, saves the incomes file and
''' finally stores any new description through AddAutoItems and UpdateAutoItems.
''' </summary>
Public Class F_Income_Unpredictable_Expected_Receipt

    Private maOriginalDate As Date

    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Set only by Mode when a duplicate is requested; it forces btnOK to save even when nothing
    ''' was edited.
    ''' </summary>
    Private mbDoingDupe As Boolean = False

    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Position of the entry in the income's unpredictable list; it is read only in edit mode and
    ''' stays -1 until Index is set.
    ''' </summary>
    Private miIndex As Integer = -1

    Private moDESC As New AutoCompleteStringCollection
    Private moDESC_COLL As New C_Descriptions(M_Members.gtApp_Descriptions_Path)
    Private moNT As New C_NumericTextbox

    Private mtIncomeKey As String = String.Empty
    ''' <summary>
    ''' Descriptions waiting to be written to the descriptions file; UpdateAutoItems empties it
    ''' after each write.
    ''' </summary>
    Private mtNewDescriptions() As String = New String() {}

    Private Sub F_Income_Unpredictable_Expected_Deposit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' form closing event handler

        Dim oFM As New C_FormMethods

        ' Case 0 tries to save and keeps the form open if validation fails, case 1 closes without
        ' saving, and case 2 keeps the form open and returns focus to the description.
        Select Case oFM.KeepChangedData(Me, mbDataChanged, "")
            Case 0
                If SavedOK() = False Then
                    ' form will not close
                    e.Cancel = True
                End If
            Case 1
                Return
            Case 2
                txtDescription.Focus()
                e.Cancel = True
        End Select

    End Sub

    Private Sub F_Income_Unpredictable_Expected_Deposit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.V
                    ' Blocks the Ctrl+V shortcut in the amount box, so text reaches it only
                    ' through the keystroke filter in txtAmount_KeyDown.
                    If ActiveControl.Name = "txtAmount" Then
                        e.SuppressKeyPress = True
                        Return
                    End If
                Case Keys.S
                    ' silence is golden
            End Select
        Else
            Select Case e.KeyCode
                ' Escape still passes through FormClosing, so unsaved changes are still offered
                ' for saving.
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                Case Keys.Enter
                    ' silence is golden
            End Select
        End If

    End Sub

    Private Sub F_Income_Unpredictable_Expected_Deposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' get descriptions from ini file
        moDESC = moDESC_COLL.AutoCompleteCollection
        With txtDescription
            .AutoCompleteCustomSource = moDESC
            .AutoCompleteMode = Windows.Forms.AutoCompleteMode.Append
            .AutoCompleteSource = Windows.Forms.AutoCompleteSource.CustomSource
        End With

        ' if new, change form text so user knows
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        Dim oSM As New C_StringMethods

        If meMode = M_Enums.EventMode.EditEvent Then
            ' Edit mode reloads the incomes file and copies the entry at miIndex of the keyed
            ' income into the controls.
            With New C_Incomes(M_Members.gtApp_Incomes_Path).ItemByKey(mtIncomeKey).UnpredictableIncome(miIndex)
                dtpStart.Value = .DueDate
                txtDescription.Text = .Description
                txtAmount.Text = oSM.MoneyFormat(.Amount, True, 2, False)
                maOriginalDate = .DueDate
            End With
        End If

        dtpStart.Focus()

    End Sub

    Private Sub F_Income_Unpredictable_Expected_Deposit_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Filling the controls in Load fires ControlChanged, so the flag is reset here to mean
        ' only user edits.
        mbDataChanged = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' ok button click event handler
        If mbDataChanged = False AndAlso mbDoingDupe = False OrElse SavedOK() Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, txtAmount.TextChanged, txtDescription.TextChanged
        ' data changed
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus
        ' select all text when textbox gets focus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        ' only allow formatted positive number in field
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        ' format amount field
        Dim oSM As New C_StringMethods
        ' Rewrites whatever was typed as a money value with two decimals, so the saved text and
        ' the validation in SavedOK read the same number.
        txtAmount.Text = oSM.MoneyFormat(oSM.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

    Public WriteOnly Property Mode() As M_Enums.EventMode
        ' instruct form on use
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
            ' A duplicate is handled as a new entry, so Load titles it "New" and skips the edit
            ' prefill, while mbDoingDupe remembers that a save is required.
            If meMode = M_Enums.EventMode.DupeEvent Then
                meMode = M_Enums.EventMode.NewEvent
                mbDoingDupe = True
            End If
        End Set
    End Property

    Public WriteOnly Property IncomeKey() As String
        ' effected income key
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property Index() As Integer
        ' effected index
        Set(ByVal value As Integer)
            miIndex = value
        End Set
    End Property

    Private Sub AddAutoItems()
        ' add items to autoitems collection
        Dim oSA As New C_Arrays

        Dim tSTR As String = txtDescription.Text.Trim

        ' Blank text and descriptions already in the stored collection are skipped, so the file
        ' gains no duplicates.
        If tSTR.Length > 0 AndAlso moDESC_COLL.DupDescription(tSTR) = False Then
            moDESC.Add(tSTR)
            oSA.AddStringToArray(mtNewDescriptions, tSTR)
        End If

        UpdateAutoItems()

    End Sub

    Private Function SavedOK() As Boolean

        Dim bSaved As Boolean = False
        Dim oDT As New C_DateMethods
        Dim oSM As New C_StringMethods

        ' edit datafields
        If oDT.ConvertToSortDate(dtpStart.Value) <= oDT.ConvertToSortDate(goCurrentDate.BaseDate) Then
            Dim oDE As New C_DisplayError("The Date must be after today", "Error", False)
            dtpStart.Focus()
            ' Each failed check returns False with focus on the offending control, which makes
            ' FormClosing cancel the close.
            Return bSaved

        ElseIf txtAmount.Text.Length <= 0 Then
            Dim oDE As New C_DisplayError("An Amount is required", "Error", False)
            txtAmount.Focus()
            Return bSaved
        ElseIf oSM.DecimalFromText(txtAmount.Text) <= 0 Then
            Dim oDE As New C_DisplayError("The Amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Return bSaved
        End If

        ' The whole incomes file is reloaded. New mode appends the receipt, edit mode replaces the
        ' one at miIndex, and Save writes the file back.
        With New C_Incomes(M_Members.gtApp_Incomes_Path)
            With .ItemByKey(mtIncomeKey)

                Dim oUN As New C_Unpredictable_Income
                With oUN
                    .DueDate = dtpStart.Value
                    .Description = txtDescription.Text
                    .Amount = oSM.DecimalFromText(txtAmount.Text)
                End With

                Select Case meMode
                    Case M_Enums.EventMode.NewEvent
                        ' commit new event to unpredicted list
                        .AddUnpredictableIncome(oUN)
                    Case M_Enums.EventMode.EditEvent
                        ' commit edited event to events list
                        .UnpredictableIncome(miIndex) = oUN
                End Select

            End With

            .Save()

        End With

        ' Cleared before returning so that the close which follows a successful OK does not treat
        ' the form as changed.
        mbDataChanged = False

        AddAutoItems()

        bSaved = True

        Return bSaved

    End Function

    Private Sub UpdateAutoItems()
        ' update autoitems collection on dispose

        If mtNewDescriptions.GetUpperBound(0) > -1 Then
            For Each tSTR As String In mtNewDescriptions
                Dim oDesc As New C_Description
                oDesc.Description = tSTR
                moDESC_COLL.Add(oDesc)
                oDesc = Nothing
            Next
            moDESC_COLL.Save()
            ' Reset after saving so a later save cannot add the same descriptions a second time.
            mtNewDescriptions = New String() {}
        End If

    End Sub

End Class
