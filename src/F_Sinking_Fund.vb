''' <summary>
''' Creates or edits one sinking fund record, with a name, goal amount, start and reach-by dates, a
''' funded-on choice and a shown flag. The caller sets Mode, PaymentsStartDate and, for edits, Key
''' before the form loads, and Load then fills the controls from the stored record. Any change to
''' the input controls sets mbDataChanged, which Shown clears after loading so that only user edits
''' count. OK, and closing when the user chooses to keep changes, both go through SavedOK. SavedOK
''' validates the fields, checks for duplicate names, writes the record into C_Sinking_Funds and
''' saves it, and leaves Key holding the saved record's key.
''' </summary>
Public Class F_Sinking_Fund
    ''' <summary>
    ''' Set by InfoChanged and cleared in Shown and after a successful save; it decides whether OK
    ''' or closing must save.
    ''' </summary>
    Private mbDataChanged As Boolean

    ''' <summary>
    ''' A new record unless the caller sets Mode before the form loads.
    ''' </summary>
    Private meMode As EventMode = EventMode.NewEvent

    ''' <summary>
    ''' Filters keystrokes and Ctrl+V pastes into txtGoalAmount.
    ''' </summary>
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Supplies the default for both date pickers and the earliest start date SavedOK accepts.
    ''' </summary>
    Private moPaymentsStartDate As New C_Date
    ''' <summary>
    ''' These hold the edited record's name and sort-date strings as loaded, so SavedOK can skip
    ''' checks on unchanged values; in new mode they stay empty.
    ''' </summary>
    Private mtOriginalName As String = String.Empty
    Private mtOrigReachByDate As String = String.Empty
    Private mtOrigStartDate As String = String.Empty
    ''' <summary>
    ''' The key of the record being edited; after a new record is saved it holds the key the
    ''' collection gave it.
    ''' </summary>
    Private mtSpecialFocusKey As String = String.Empty

    Private Sub F_Special_Focus_FormClosing(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                            Handles Me.FormClosing
        ' On Yes a failed SavedOK cancels the close, leaving the form open with focus on the field
        ' that failed.
        Select Case (New C_FormMethods).KeepChangedData(Me, mbDataChanged, "")
            Case M_Enums.YesNCancel.Yes
                If (SavedOK() = False) Then
                    e.Cancel = True
                End If
            Case M_Enums.YesNCancel.No ' The changes must be discarded.
            Case M_Enums.YesNCancel.Cancel ' don't close
                txtName.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Special_Focus_KeyDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles Me.KeyDown
        ' Select Case on the Boolean e.Control matches this constant while Ctrl is held; plain
        ' keys fall to Case Else.
        Const ckbControlIsPressed As Boolean = True

        Select Case e.Control
            Case ckbControlIsPressed
                If e.KeyCode = Keys.V Then
                    ' Only a paste into the goal amount box is handed to the numeric helper.
                    If ActiveControl.Name = "txtGoalAmount" Then
                        moNT.ValidateCtrlV(txtGoalAmount)
                    End If
                End If
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' Close still raises FormClosing, so Escape may prompt about unsaved
                        ' changes.
                        e.SuppressKeyPress = True
                        Me.DialogResult = DialogResult.Cancel
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_Special_Focus_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                                     Handles MyBase.Load
        ' The object is built for its effect on cmbFundedOn and is not used again.
        Dim oCmb As New C_Populate_Funded_On(cmbFundedOn)

        ' Both pickers start at the payments start date; in edit mode DisplaySpecialFocus then
        ' overwrites them.
        dtpStartDate.Value = moPaymentsStartDate.BaseDate
        dtpReachByDate.Value = moPaymentsStartDate.BaseDate
        Select Case meMode
            Case EventMode.NewEvent
                Me.Text = "New " & Me.Text
                cmbFundedOn.SelectedIndex = FundedOn.First
            Case EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                Me.DisplaySpecialFocus()
        End Select
    End Sub

    Private Sub F_Special_Focus_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
                                       Handles Me.Shown
        ' The control assignments made during Load raise InfoChanged, so the flag is reset here
        ' once the form is visible.
        txtName.Focus()
        mbDataChanged = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no changes the form closes as OK without saving; otherwise it stays open if SavedOK
        ' fails.
        If (mbDataChanged = False) OrElse (SavedOK() = True) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub txtGoalAmount_KeyDown(ByVal sender As System.Object, _
                                      ByVal e As System.Windows.Forms.KeyEventArgs) _
                                      Handles txtGoalAmount.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub InfoChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles txtGoalAmount.TextChanged, txtName.TextChanged, chkShown.CheckedChanged, cmbFundedOn.SelectedIndexChanged, dtpReachByDate.ValueChanged, dtpStartDate.ValueChanged
        ' Form data may have been entered or changed.
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles txtName.GotFocus, txtGoalAmount.GotFocus
        ' Overwrite the existing Text.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtGoalAmount_LostFocus(ByVal sender As Object,
                                        ByVal e As System.EventArgs) _
                                        Handles txtGoalAmount.LostFocus
        Dim oStr As New C_StringMethods

        ' Reparses the typed text and rewrites it as money with two decimals; the rewrite also
        ' sets mbDataChanged.
        txtGoalAmount.Text = oStr.MoneyFormat(oStr.DecimalFromText(txtGoalAmount.Text), True, 2, False)
    End Sub

    ' --------------------
    ' Properties
    ' --------------------

    Public Property Key() As String
        Get
            Return mtSpecialFocusKey
        End Get
        Set(ByVal tValue As String)
            mtSpecialFocusKey = tValue
        End Set
    End Property

    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property Mode() As EventMode
        Set(ByVal eValue As EventMode)
            meMode = eValue
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form is shown; Load and SavedOK both read it.
    ''' </summary>
    Public WriteOnly Property PaymentsStartDate() As C_Date
        Set(ByVal bValue As C_Date)
            moPaymentsStartDate = bValue
        End Set
    End Property

    ' ---------------------------
    ' Methods Called Internally
    ' ---------------------------

    Private Sub DisplaySpecialFocus()
        ' Edits only. 
        With (New C_Sinking_Funds(gtApp_Special_Focus_Path)).ItemByKey(mtSpecialFocusKey)
            Dim oStr As New C_StringMethods
            txtName.Text = .Name
            txtGoalAmount.Text = oStr.MoneyFormat(.GoalAmount, False, 2, False)
            dtpStartDate.Value = .StartDate
            ' The stored FundedOn value is used directly as the combo index, and SavedOK casts the
            ' index back, so the enum order must match the item order.
            cmbFundedOn.SelectedIndex = .FundedOn
            dtpReachByDate.Value = .ReachByDate
            chkShown.Checked = .Shown

            ' These keep the values as loaded, for SavedOK's change checks.
            mtOriginalName = .Name
            mtOrigReachByDate = .ReachByDateSortDate
            mtOrigStartDate = .StartDateSortDate
        End With
    End Sub

    ''' <summary>
    ''' Returns True, meaning stop the save, when the user answers No, which is also the default
    ''' button.
    ''' </summary>
    Private Function DupNameIssue() As Boolean
        If (MessageBox.Show("The Name is already in use. OK to use the Name again?", _
                            "Duplicate Name", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) _
                            Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function SavedOK() As Boolean
        Dim oSinking_Fund As C_Sinking_Fund
        Dim oSinking_Funds As C_Sinking_Funds
        Dim tReachByDate As String
        Dim tStartDate As String

        ' Starts False so that each Exit Function below reports a failed save.
        SavedOK = False
        ' The trimmed name is written back, so a name of only spaces becomes empty and fails the
        ' required check.
        txtName.Text = txtName.Text.Trim
        If (txtName.TextLength <= 0) Then
            Dim oError As New C_DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Exit Function
        End If
        Dim oStr As New C_StringMethods
        ' For example, "0.00" parses to 0 and is rejected.
        If (oStr.DecimalFromText(txtGoalAmount.Text) <= 0) Then
            Dim oError As New C_DisplayError("The goal amount must be more than zero", "Error", False)
            txtGoalAmount.Focus()
            Exit Function
        End If
        With New C_DateMethods
            tStartDate = .ConvertToSortDate(dtpStartDate.Value)
            ' Cannot set aside money before the Payments' Start Date.
            If (tStartDate <> mtOrigStartDate) AndAlso _
               (tStartDate < moPaymentsStartDate.SortDateString) Then
                Dim oError As New C_DisplayError("The start date must be on or after the first Cash Plan" & _
                                   " column date (" & moPaymentsStartDate.BaseDate.ToShortDateString & _
                                    ")", "Error", False)
                dtpStartDate.Focus()
                Exit Function
            End If
            tReachByDate = .ConvertToSortDate(dtpReachByDate.Value)
            ' The date-pair checks run only if either date changed; in new mode the originals are
            ' empty, so any non-empty sort date counts as changed.
            If (tStartDate <> mtOrigStartDate) OrElse _
               (tReachByDate <> mtOrigReachByDate) Then
                If (tReachByDate <= tStartDate) Then
                    Dim oError As New C_DisplayError("The reach by date must be after the start date", "Error", False)
                    dtpReachByDate.Focus()
                    Exit Function
                Else
                    ' Check that more than four weeks are available to set aside the money for the goal amount.
                    Dim oDateSpan As New C_DateSpan
                    ' CalculateSpan must report more than 4 weeks: a span of 4 is rejected and a
                    ' span of 5 passes.
                    If (.CalculateSpan(dtpStartDate.Value, dtpReachByDate.Value).Weeks <= 4) Then
                        Dim oError As New C_DisplayError("The reach by date must be more than 4" & _
                                           " weeks after the start date", "Error", False)
                        dtpReachByDate.Focus()
                        Exit Function
                    End If
                End If
            End If
        End With
        ' The collection is built from gtApp_Special_Focus_Path and is used both for the duplicate
        ' checks and for the save.
        oSinking_Funds = New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Select Case meMode
            Case EventMode.NewEvent
                ' In new mode any existing match asks the user; answering No stops the save.
                If (oSinking_Funds.DupName(txtName.Text) = True) AndAlso _
                   (DupNameIssue() = True) Then
                    txtName.Focus()
                    Exit Function
                End If
            Case EventMode.EditEvent
                ' The comparison ignores case, so keeping the loaded name, even with different
                ' capitalisation, skips the duplicate check.
                If (txtName.Text.ToLower <> mtOriginalName.ToLower) AndAlso _
                   (oSinking_Funds.DupName(txtName.Text) = True) AndAlso _
                   (DupNameIssue() = True) Then
                    txtName.Focus()
                    Exit Function
                End If
        End Select
        oSinking_Fund = Nothing
        Select Case meMode
            Case EventMode.NewEvent
                oSinking_Fund = New C_Sinking_Fund
            Case EventMode.EditEvent
                ' Edit mode fetches the stored item by key, and the lines below overwrite its
                ' fields.
                oSinking_Fund = oSinking_Funds.ItemByKey(mtSpecialFocusKey)
        End Select
        oSinking_Fund.Name = txtName.Text
        oSinking_Fund.GoalAmount = oStr.DecimalFromText(txtGoalAmount.Text)
        oSinking_Fund.StartDate = dtpStartDate.Value
        oSinking_Fund.FundedOn = CType(cmbFundedOn.SelectedIndex, FundedOn)
        oSinking_Fund.ReachByDate = dtpReachByDate.Value
        oSinking_Fund.Shown = chkShown.Checked
        Select Case meMode
            Case EventMode.NewEvent
                ' The C_Sinking_Fund is being created. (A "Key" value is available after calling M_Add.)
                oSinking_Funds.Add(oSinking_Fund, True)
                '  Saves "Key" to indicate that the "Created" Special Focus is the selected Special Focus.
                mtSpecialFocusKey = oSinking_Fund.Key
            Case EventMode.EditEvent
                ' The changed item is put back at the position of its key.
                oSinking_Funds.Item(oSinking_Funds.IndexOf(mtSpecialFocusKey)) = oSinking_Fund
        End Select
        ' The collection is written out only here, so a validation exit earlier leaves the stored
        ' data untouched.
        oSinking_Funds.Save()
        ' Save the changed data.

        mbDataChanged = False
        ' The flag is cleared first, so later close checks treat the form as unchanged.
        Return True
    End Function
End Class
