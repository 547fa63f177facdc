''' <summary>
''' A dialog for creating or editing one savings entry. The caller sets Key, Mode and
''' PaymentsStartDate before showing it. Load fills the income and funded-on combos and, in edit
''' mode, copies the stored saving into the controls while remembering its original name, income
''' key, dates and percent. The change handlers raise the change flags, and Shown clears them so
''' values set during loading don't count as edits. SavedOK validates the fields, warns when percent
''' savings on one income reach 100%, builds the saving with its lifespan and writes the savings
''' collection to its file; both OK and closing go through it when data has changed.
''' </summary>
Public Class F_Savings
    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' Decides whether OK must save and whether closing asks about unsaved data; it is cleared in
    ''' Shown and after a successful save.
    ''' </summary>
    Private mbDataChanged As Boolean
    ''' <summary>
    ''' Percent the saving held when it was loaded for editing; SavedOK subtracts it from the
    ''' income's total so the saving isn't counted twice.
    ''' </summary>
    Private mcOldPercent As Decimal = 0
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Its BaseDate seeds the start date picker, and it is passed to StartDateOK as a bound for the
    ''' start date.
    ''' </summary>
    Private moPaymentsStartDate As New C_Date
    ''' <summary>
    ''' These originals are filled only by DisplaySaving, so they stay empty in new mode; the stop
    ''' date is kept only when the saving ends on a stop date.
    ''' </summary>
    Private mtOriginalName As String = String.Empty
    Private mtOriginalIncomeKey As String = String.Empty
    Private mtOrigStartDate As String = String.Empty
    Private mtOrigStopDate As String = String.Empty
    Private mtSavingsKey As String = String.Empty

#Region "Form and Control Events"

    ''' <summary>
    ''' KeepChangedData answers 0 to save (the close is cancelled if saving fails), 1 to discard and
    ''' close, or 2 to stay on the form.
    ''' </summary>
    Private Sub F_Savings_FormClosing(sender As Object, e As FormClosingEventArgs) _
        Handles Me.FormClosing

        Dim oFormM As New C_FormMethods
        Select Case oFormM.KeepChangedData(Me, mbDataChanged, "")
            Case 0    'Yes
                If Not SavedOK() Then
                    e.Cancel = True
                End If
            Case 1
            Case 2    'Cancel
                txtName.Focus()
                e.Cancel = True
        End Select

    End Sub

    Private Sub F_Savings_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles Me.KeyDown

        ' Ctrl+V in one of the three numeric boxes is passed to the numeric helper for checking;
        ' any other control pastes normally.
        If e.Control = True Then
            If e.KeyCode = Keys.V Then
                Select Case Me.ActiveControl.Name
                    Case "txtPercent"
                        moNT.ValidateCtrlV(txtPercent)
                    Case "txtFixedAmount"
                        moNT.ValidateCtrlV(txtFixedAmount)
                    Case "txtSetAsideLimit"
                        moNT.ValidateCtrlV(txtSetAsideLimit)
                End Select
            End If
        Else
            Select Case e.KeyCode
                ' Escape sets Cancel and closes, which still runs FormClosing and its unsaved-data
                ' prompt.
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        End If

    End Sub

    Private Sub F_Savings_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load

        cmbIncomes.DisplayMember = "DisplayText"
        ' The populate object fills the combo when it is constructed and is not used afterwards.
        Dim oPopIncome As New C_Populate_Incomes(cmbIncomes, "", False, False)
        ' With no incomes a percent saving has nothing to draw from, so fixed amount is forced and
        ' the percent controls are disabled.
        If cmbIncomes.Items.Count <= 0 Then
            rdoFixedAmount.Checked = True
            rdoPercent.Enabled = False
            txtPercent.Enabled = False
            cmbIncomes.Enabled = False
        End If

        Dim oPopFundedOn As New C_Populate_Funded_On(cmbFundedOn)

        dtpStartDate.Value = moPaymentsStartDate.BaseDate

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
                cmbFundedOn.SelectedIndex = M_Enums.FundedOn.First
                dtpStartDate.Value = moPaymentsStartDate.BaseDate
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                ' DisplaySaving checks type radios, so their CheckedChanged handlers run here and
                ' enable or disable controls to match the stored saving.
                DisplaySaving()
        End Select

    End Sub

    Private Sub F_Savings_Shown(sender As Object, e As EventArgs) _
        Handles MyBase.Shown

        ' Loading the controls fires InfoChanged, so the flags are reset once the form is shown to
        ' mark only the user's own edits.
        mbChangesMade = False
        mbDataChanged = False
        txtName.Focus()

    End Sub

#End Region
#Region "Control Events"

    Private Sub btnOK_Click(sender As Object, e As EventArgs) _
        Handles btnOK.Click

        ' When nothing changed the form closes without saving; otherwise it closes only if SavedOK
        ' succeeds.
        If Not mbDataChanged OrElse SavedOK() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub InfoChanged(sender As System.Object, e As System.EventArgs) _
        Handles txtName.TextChanged, chkShown.CheckedChanged, cmbIncomes.SelectedIndexChanged,
                cmbFundedOn.SelectedIndexChanged, txtPercent.TextChanged, dtpStartDate.ValueChanged,
                rdoNoEndDate.CheckedChanged, dtpStopDate.ValueChanged, rdoStopDate.CheckedChanged,
                rdoOccursNTimes.CheckedChanged, nudOccursNTimes.ValueChanged, txtFixedAmount.TextChanged,
                txtSetAsideLimit.TextChanged

        mbChangesMade = True
        mbDataChanged = True

    End Sub

    Private Sub rdoFixedAmount_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rdoFixedAmount.CheckedChanged

        ' Clears the other two savings-type options so only one stays chosen.
        If rdoFixedAmount.Checked Then
            rdoPercent.Checked = False
            rdoUnscheduled.Checked = False
        End If

        mbChangesMade = True
        mbDataChanged = True

    End Sub

    Private Sub rdoPercent_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rdoPercent.CheckedChanged

        If rdoPercent.Checked Then
            rdoFixedAmount.Checked = False
            rdoUnscheduled.Checked = False
            pnlLifespan.Enabled = True
            ' A percent saving can't end after N times, so a selected N-times ending is moved to
            ' no end date before that option is disabled.
            If rdoOccursNTimes.Checked Then
                rdoNoEndDate.Checked = True
            End If
            rdoOccursNTimes.Enabled = False
            nudOccursNTimes.Enabled = False
            lblTimes.Enabled = False
        Else
            rdoOccursNTimes.Enabled = True
            nudOccursNTimes.Enabled = True
            lblTimes.Enabled = True
        End If

        mbChangesMade = True
        mbDataChanged = True

    End Sub

    Private Sub rdoUnscheduled_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rdoUnscheduled.CheckedChanged

        ' An unscheduled saving has no lifespan or set-aside limit, so those controls are
        ' disabled; SavedOK then skips the limit check and saves a limit of 0.
        If rdoUnscheduled.Checked Then
            rdoPercent.Checked = False
            rdoFixedAmount.Checked = False
            pnlLifespan.Enabled = False
            txtSetAsideLimit.Enabled = False
            lblSetAsideLimit.Enabled = False
            lblZero.Enabled = False
        Else
            pnlLifespan.Enabled = True
            txtSetAsideLimit.Enabled = True
            lblSetAsideLimit.Enabled = True
            lblZero.Enabled = True
        End If

        mbChangesMade = True
        mbDataChanged = True

    End Sub

    Private Sub Textbox_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles txtPercent.KeyDown, txtFixedAmount.KeyDown, txtSetAsideLimit.KeyDown

        moNT.ValidateKeystroke(sender, e, False, True)

    End Sub

    ''' <summary>
    ''' Rewrites the box as a money value with two decimals; txtPercent isn't included and keeps its
    ''' raw text.
    ''' </summary>
    Private Sub Textbox_LostFocus(sender As Object, e As EventArgs) _
        Handles txtFixedAmount.LostFocus, txtSetAsideLimit.LostFocus

        Dim oEx As New C_StringMethods

        With DirectCast(sender, TextBox)
            ' Assigning Text fires TextChanged, so reformatting also marks the data as changed.
            .Text = oEx.MoneyFormat(oEx.DecimalFromText(.Text), True, 2, False)
        End With

    End Sub

#End Region
#Region "Properties"

    ''' <summary>
    ''' In new mode SavedOK sets this to the new saving's key, so the caller can read it after the
    ''' dialog closes.
    ''' </summary>
    Public Property Key As String
        Get
            Return mtSavingsKey
        End Get
        Set(value As String)
            mtSavingsKey = value
        End Set
    End Property

    Public WriteOnly Property Mode As M_Enums.EventMode
        Set(value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Public WriteOnly Property PaymentsStartDate As C_Date
        Set(value As C_Date)
            moPaymentsStartDate = value
        End Set
    End Property

#End Region
#Region "Methods"

    Private Sub DisplaySaving()

        ' Reads the savings collection from the file path and takes the item whose key was set
        ' through Key.
        Dim oSaving As C_Saving = New C_Savings(gtApp_Savings_Path).ItemByKey(mtSavingsKey)
        txtName.Text = oSaving.Name
        chkShown.Checked = oSaving.Shown

        Dim oMeth As New C_ComboboxMethods
        Dim oStrMeth As New C_StringMethods

        Dim oLS As C_Lifespan

        Select Case oSaving.TypeOfSavings
            Case M_Enums.SavingsType.Percent
                rdoPercent.Checked = True
                txtPercent.Text = oSaving.Amount.ToString
                With oMeth
                    ' The income is found by matching its tag to the saving's income key.
                    .SelectComboboxItemByTag(cmbIncomes, oSaving.IncomeKey)
                End With
                mcOldPercent = oSaving.Amount
            Case M_Enums.SavingsType.Fixed
                rdoFixedAmount.Checked = True
                txtFixedAmount.Text = oStrMeth.MoneyFormat(oSaving.Amount, False, 2, False)
                ' FundedOn is stored as the combo index, the same mapping SavedOK uses when it
                ' writes the value back.
                cmbFundedOn.SelectedIndex = oSaving.FundedOn
            Case M_Enums.SavingsType.Unscheduled
                rdoUnscheduled.Checked = True
        End Select

        oLS = oSaving.LifeSpan
        dtpStartDate.Value = oLS.StartDate
        Select Case oLS.LifespanEnd
            Case M_Enums.LifespanEnding.NoEndDate
                rdoNoEndDate.Checked = True
            Case M_Enums.LifespanEnding.OccursNTimes
                rdoOccursNTimes.Checked = True
                ' The numeric up-down needs a Decimal, so the occurrence count is converted.
                nudOccursNTimes.Value = Convert.ToDecimal(oSaving.LifeSpan.OccursTimes)
            Case M_Enums.LifespanEnding.StopDate
                rdoStopDate.Checked = True
                dtpStopDate.Value = oLS.StopDate
        End Select

        txtSetAsideLimit.Text = oStrMeth.MoneyFormat(oSaving.SetAsideLimit, False, 2, False)

        ' The originals are kept so SavedOK can tell a renamed saving, a moved income or a changed
        ' start date from an unchanged one.
        mtOriginalName = oSaving.Name
        mtOriginalIncomeKey = oSaving.IncomeKey
        mtOrigStartDate = oLS.StartDateSortString
        If rdoStopDate.Checked Then
            mtOrigStopDate = oLS.StopDateSortString
        End If

    End Sub

    ''' <summary>
    ''' Each check is nested in the one before; any failed check jumps to Err and returns False, and
    ''' only the complete save path sets True.
    ''' </summary>
    Private Function SavedOK() As Boolean

        Dim bReturnValue As Boolean = False
        Dim eLSEnd As M_Enums.LifespanEnding
        Dim oValidate As C_Saving_Editor = New C_Saving_Editor

        If oValidate.NameOK(txtName) Then

            ' The original start date and the payments start date are passed along for the
            ' editor's start date rule.
            If oValidate.StartDateOK(dtpStartDate, mtOrigStartDate, moPaymentsStartDate) Then
                Dim crPercent As Decimal = 0
                Dim crFixedAmount As Decimal = 0

                ' An unscheduled saving reads neither amount, so both stay 0.
                If rdoPercent.Checked Then
                    If Not oValidate.PercentOK(txtPercent, crPercent) Then
                        GoTo Err
                    End If
                ElseIf rdoFixedAmount.Checked Then
                    If Not oValidate.FixedAmountOK(txtFixedAmount, crFixedAmount) Then
                        GoTo Err
                    End If
                End If

                Dim oSavingsF As New C_Savings(gtApp_Savings_Path)

                Select Case meMode
                    Case M_Enums.EventMode.NewEvent
                        If oSavingsF.DupName(txtName.Text) Then
                            If oValidate.DupNameAnIssue Then
                                txtName.Focus()
                                GoTo Err
                            End If
                        End If
                    Case M_Enums.EventMode.EditEvent
                        ' When editing, duplicate names are checked only if the name changed
                        ' ignoring case, so keeping its own name never counts as a duplicate.
                        If txtName.Text.ToLower <> mtOriginalName.ToLower Then
                            If oSavingsF.DupName(txtName.Text) Then
                                If oValidate.DupNameAnIssue Then
                                    txtName.Focus()
                                    GoTo Err
                                End If
                            End If
                        End If
                End Select

                Dim crSetAsideLimit As Decimal = 0
                ' An unscheduled saving skips this check and keeps a limit of 0.
                If Not rdoUnscheduled.Checked Then
                    If Not oValidate.SetAsideLimitOK(txtSetAsideLimit, crSetAsideLimit) Then
                        GoTo Err
                    End If
                End If

                Dim oCmb As New C_ComboboxMethods
                Dim sIncomeK As String = oCmb.ComboboxItemTagAsString(cmbIncomes)

                ' For example, an income total of 60 that includes this saving's old 20, edited to
                ' 30 on the same income, gives (60 - 20) + 30 = 70 with no warning. A new saving
                ' or a changed income just adds 30. At 100 or more it warns but still saves.
                If rdoPercent.Checked Then
                    Dim crLIS As Decimal = oSavingsF.TotalIncomeSavingPercent(sIncomeK)
                    If meMode = M_Enums.EventMode.NewEvent OrElse sIncomeK <> mtOriginalIncomeKey Then
                        crLIS += crPercent
                    Else
                        crLIS = (crLIS - mcOldPercent) + crPercent
                    End If
                    If crLIS >= 100 Then
                        MessageBox.Show("The total percent savings set aside amount for the selected income could at times now be more than 100%", _
                                        "New Saving", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If

                ' New savings start with Percent here, but the old type is only compared in edit
                ' mode.
                Dim eOldType As M_Enums.SavingsType = M_Enums.SavingsType.Percent
                Dim oSaving As C_Saving = Nothing
                Select Case meMode
                    Case M_Enums.EventMode.NewEvent
                        oSaving = New C_Saving
                    Case M_Enums.EventMode.EditEvent
                        oSaving = oSavingsF.ItemByKey(mtSavingsKey)
                        eOldType = oSaving.TypeOfSavings
                End Select

                If rdoNoEndDate.Checked Then
                    eLSEnd = M_Enums.LifespanEnding.NoEndDate
                ElseIf rdoOccursNTimes.Checked Then
                    eLSEnd = M_Enums.LifespanEnding.OccursNTimes
                ElseIf rdoStopDate.Checked Then
                    eLSEnd = M_Enums.LifespanEnding.StopDate
                End If

                Dim oLifespan As C_Lifespan
                ' The count and the stop date are always passed; the lifespan uses them according
                ' to the chosen ending.
                oLifespan = New C_Lifespan(eLSEnd, _
                                           dtpStartDate.Value, Convert.ToInt32(nudOccursNTimes.Value), dtpStopDate.Value)
                ' A lifespan error shows its message and returns False at once, without going
                ' through Err.
                If oLifespan.AnError Then
                    Dim oDE As New C_DisplayError(oLifespan.ErrorMsg, "Error", False)
                    txtName.Focus()
                    Return False
                Else
                    oSaving.LifeSpan = oLifespan
                    eLSEnd = M_Enums.LifespanEnding.NoEndDate
                    oLifespan = Nothing

                    With oSaving
                        .Name = txtName.Text
                        .Shown = chkShown.Checked

                        If rdoPercent.Checked Then
                            .TypeOfSavings = M_Enums.SavingsType.Percent
                            .Amount = crPercent
                            .IncomeKey = sIncomeK
                            ' Percent and unscheduled savings always store First as their
                            ' funded-on value; only fixed savings take it from the combo.
                            .FundedOn = M_Enums.FundedOn.First
                        ElseIf rdoFixedAmount.Checked Then
                            .TypeOfSavings = M_Enums.SavingsType.Fixed
                            .Amount = crFixedAmount
                            .IncomeKey = String.Empty
                            .FundedOn = cmbFundedOn.SelectedIndex
                        Else            'Unscheduled
                            .TypeOfSavings = M_Enums.SavingsType.Unscheduled
                            .Amount = 0
                            .IncomeKey = String.Empty
                            .FundedOn = M_Enums.FundedOn.First
                        End If

                        .SetAsideLimit = crSetAsideLimit
                    End With

                    ' When an edit changes the savings type, the saving's amount changes and
                    ' unscheduled payments are all removed.
                    If (meMode = M_Enums.EventMode.EditEvent) AndAlso _
                            (oSaving.TypeOfSavings <> eOldType) Then
                        oSaving.RemoveAllAmountChanges()
                        oSaving.RemoveAllUnscheduledPayments()
                    End If

                    Select Case meMode
                        Case M_Enums.EventMode.NewEvent
                            ' The key is read from the new saving before it is added, so the
                            ' caller gets it through Key.
                            mtSavingsKey = oSaving.Key
                            oSavingsF.Add(oSaving, True)
                        Case M_Enums.EventMode.EditEvent
                            ' An edit replaces the item at the stored key's position with the
                            ' updated object.
                            oSavingsF.Item(oSavingsF.IndexOf(mtSavingsKey)) = oSaving
                    End Select

                    ' Save writes the whole collection, then the flag is cleared so closing won't
                    ' ask about these changes again.
                    oSavingsF.Save()

                    mbDataChanged = False
                    bReturnValue = True
                End If
            End If
        End If
Err:
        Return bReturnValue

    End Function

#End Region

End Class
