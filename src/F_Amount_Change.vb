''' <summary>
''' Dialog for one future amount change of the income, bill or saving named by ItemKey, or of the
''' allowance. Set ItemType, Mode, ItemKey (not for the allowance) and, when editing,
''' AmountChangeKey before showing it.
''' </summary>
Public Class F_Amount_Change
    ''' <summary>
    ''' Set by ControlChanged, cleared once the form is shown and again after a successful save;
    ''' FormClosing passes it to KeepChangedData, and btnOK uses it to close an untouched edit
    ''' without saving.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    Private meItemType As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Income
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Read only in Load, and only when ItemType is Income, to relabel the amount as an hourly
    ''' rate.
    ''' </summary>
    Private meTypeOfIncome As M_Enums.IncomeType = M_Enums.IncomeType.Paycheck
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Used only in EditEvent mode, to find the stored change to show and later to replace it.
    ''' </summary>
    Private mtAmountChangeKey As String = String.Empty
    Private mtItemKey As String = String.Empty
    ''' <summary>
    ''' The start date the edited change had, so keeping it is not taken for a clash.
    ''' </summary>
    Private mtOriginalStartDate As String = String.Empty

#Region "Event Handlers"
    ''' <summary>
    ''' 0 saves and stays open if the save fails, 1 closes without saving, 2 stays open.
    ''' </summary>
    Private Sub F_Amount_Change_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case New C_FormMethods().KeepChangedData(Me, mbDataChanged, "")
            Case 0
                ' A failed save has already shown its own error and focused the control at fault,
                ' so cancelling the close leaves the user there to correct it.
                If Not SavedOK() Then e.Cancel = True
            Case 1
            ' The close goes ahead and the edits are dropped.
            Case 2
                txtDescription.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Amount_Change_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            ' Pasted text would skip the keystroke check in txtAmount_KeyDown.
            If e.KeyCode = Keys.V AndAlso ActiveControl.Name = "txtAmount" Then e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Closing this way still raises FormClosing, so unsaved edits still get the
            ' keep-or-discard prompt before the dialog goes.
            e.SuppressKeyPress = True
            DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Amount_Change_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load reads ItemType, TypeOfIncome and Mode, so they must be set before the form is
        ' shown.
        If meItemType = M_Enums.ProjectionItemType.SpendingMoney Then
            ' An allowance change lasts until the next one, so it has no lifespan.
            Me.Text = gtSpendingMoneyName & " Change"
            grpLifespan.Visible = False
            ' Removes the hidden group's height plus the gap under it, so no empty band is left
            ' where the lifespan was.
            Me.ClientSize = New Size(Me.ClientSize.Width, Me.ClientSize.Height - grpLifespan.Height - 6)
        ElseIf meItemType = M_Enums.ProjectionItemType.Income AndAlso meTypeOfIncome = M_Enums.IncomeType.Hourly Then
            lblAmount.Text = "New hourly rate"
        End If

        ' Prefixes whatever title is set by now, so the allowance gets "New " or "Edit " before
        ' its own name and the other types before the designer's title.
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        ' Both pickers start at the base date; in edit mode DisplayAmountChange then overwrites
        ' what the stored change holds.
        dtpStartDate.Value = goCurrentDate.BaseDate
        dtpStopDate.Value = goCurrentDate.BaseDate

        If meMode = M_Enums.EventMode.EditEvent Then DisplayAmountChange()
        txtDescription.Focus()
    End Sub

    Private Sub F_Amount_Change_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Filling the controls in Load raises ControlChanged; only the user's edits count.
        mbDataChanged = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An untouched edit closes with OK and leaves the file as it was; a new change always goes
        ' through SavedOK, so an empty amount is caught even if nothing was typed.
        If (mbDataChanged = False AndAlso meMode = M_Enums.EventMode.EditEvent) OrElse SavedOK() Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Every input control must be listed here, or edits to it would not mark the form changed, and
    ''' OK would close an edit without saving them.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtDescription.TextChanged, txtAmount.TextChanged, dtpStartDate.ValueChanged,
                                                                     dtpStopDate.ValueChanged, nudOccursNTimes.ValueChanged, rdoNoEndDate.CheckedChanged,
                                                                     rdoOccursNTimes.CheckedChanged, rdoStopDate.CheckedChanged
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus
        ' Selecting all on focus lets typing replace the whole value.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(sender As Object, e As EventArgs) Handles txtAmount.LostFocus
        Dim oSM As New C_StringMethods
        ' Normalises the typed amount; in a culture with "," for groups and "." for decimals,
        ' "1234.5" reads as 1234.5 and is shown as "1,234.50", and unreadable text becomes "0.00".
        ' The new text also raises ControlChanged.
        If txtAmount.TextLength > 0 Then txtAmount.Text = oSM.MoneyFormat(oSM.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub
#End Region

#Region "Properties"
    Public WriteOnly Property AmountChangeKey() As String
        Set(value As String)
            mtAmountChangeKey = value
        End Set
    End Property

    ''' <summary>
    ''' The income's, bill's or saving's key; the allowance needs none.
    ''' </summary>
    Public WriteOnly Property ItemKey() As String
        Set(value As String)
            mtItemKey = value
        End Set
    End Property

    ''' <summary>
    ''' Picks which file DisplayAmountChange and SavedOK read and write; Income unless set.
    ''' </summary>
    Public WriteOnly Property ItemType() As M_Enums.ProjectionItemType
        Set(value As M_Enums.ProjectionItemType)
            meItemType = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    ''' <summary>
    ''' An hourly income's change is a new net hourly rate.
    ''' </summary>
    Public WriteOnly Property TypeOfIncome() As M_Enums.IncomeType
        Set(value As M_Enums.IncomeType)
            meTypeOfIncome = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' The ending comes from the radio buttons, and with none checked it is NoEndDate. The count
    ''' and stop date are passed whichever ending is chosen.
    ''' </summary>
    Private Function BuildLifespan() As C_Lifespan
        Dim eLifespanEnd As M_Enums.LifespanEnding = M_Enums.LifespanEnding.NoEndDate
        If rdoOccursNTimes.Checked Then
            eLifespanEnd = M_Enums.LifespanEnding.OccursNTimes
        ElseIf rdoStopDate.Checked Then
            eLifespanEnd = M_Enums.LifespanEnding.StopDate
        End If
        Return New C_Lifespan(eLifespanEnd, dtpStartDate.Value, CInt(nudOccursNTimes.Value), dtpStopDate.Value)
    End Function

    ''' <summary>
    ''' Each branch reads its file fresh and finds the change by key. The allowance change has only
    ''' a start date, so its lifespan controls keep their start values and mtOriginalStartDate is
    ''' taken from the change itself.
    ''' </summary>
    Private Sub DisplayAmountChange()
        Dim oSM As New C_StringMethods

        Select Case meItemType
            Case M_Enums.ProjectionItemType.Income
                Dim oChange As C_Income_Amount_Change = New C_Incomes(gtApp_Incomes_Path).ItemByKey(mtItemKey).AmountChangeItemByKey(mtAmountChangeKey)
                txtDescription.Text = oChange.Description
                txtAmount.Text = oSM.MoneyFormat(oChange.Amount, True, 2, False)
                DisplayLifespan(oChange.LifeSpan)
            Case M_Enums.ProjectionItemType.Bill
                Dim oChange As C_Amount_Change = New C_Bills(gtApp_Bills_Path).ItemByKey(mtItemKey).AmountChangeItemByKey(mtAmountChangeKey)
                txtDescription.Text = oChange.Description
                txtAmount.Text = oSM.MoneyFormat(oChange.Amount, True, 2, False)
                DisplayLifespan(oChange.LifeSpan)
            Case M_Enums.ProjectionItemType.Savings
                Dim oChange As C_Amount_Change = New C_Savings(gtApp_Savings_Path).ItemByKey(mtItemKey).AmountChangeItemByKey(mtAmountChangeKey)
                txtDescription.Text = oChange.Description
                txtAmount.Text = oSM.MoneyFormat(oChange.Amount, True, 2, False)
                DisplayLifespan(oChange.LifeSpan)
            Case M_Enums.ProjectionItemType.SpendingMoney
                Dim oChange As C_Spending_Moneys_Change = New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0).AmountChangeItemByKey(mtAmountChangeKey)
                txtDescription.Text = oChange.Description
                txtAmount.Text = oSM.MoneyFormat(oChange.NewAmount, True, 2, False)
                dtpStartDate.Value = oChange.StartDate
                mtOriginalStartDate = oChange.StartDateSortString
        End Select
    End Sub

    ''' <summary>
    ''' The count and stop date are set only for the ending that uses them; the other control keeps
    ''' the value Load or the designer gave it.
    ''' </summary>
    Private Sub DisplayLifespan(ByVal Lifespan As C_Lifespan)
        dtpStartDate.Value = Lifespan.StartDate
        mtOriginalStartDate = Lifespan.StartDateSortString
        Select Case Lifespan.LifespanEnd
            Case M_Enums.LifespanEnding.NoEndDate
                rdoNoEndDate.Checked = True
            Case M_Enums.LifespanEnding.OccursNTimes
                rdoOccursNTimes.Checked = True
                ' Setting a NumericUpDown outside its Minimum and Maximum throws
                ' ArgumentOutOfRangeException, so the stored count must fit the control's range.
                nudOccursNTimes.Value = CDec(Lifespan.OccursTimes)
            Case M_Enums.LifespanEnding.StopDate
                rdoStopDate.Checked = True
                dtpStopDate.Value = Lifespan.StopDate
        End Select
    End Sub

    Private Function SavedOK() As Boolean
        ' Every early exit returns False; the amount and lifespan failures show their message and
        ' focus their control before leaving.
        SavedOK = False

        If txtAmount.Text.Trim.Length <= 0 Then
            Dim oError As New C_DisplayError("An Amount is required", "Error", False)
            txtAmount.Focus()
            Exit Function
        End If

        ' Text that cannot be read gives 0, which is then saved as the amount.
        Dim cAmount As Decimal = New C_StringMethods().DecimalFromText(txtAmount.Text)
        Dim oLifespan As C_Lifespan = BuildLifespan()
        ' The allowance uses only the start date, so its lifespan is never checked; it is still
        ' built here to give the start date's sort string below.
        If meItemType <> M_Enums.ProjectionItemType.SpendingMoney AndAlso oLifespan.AnError Then
            Dim oError As New C_DisplayError(oLifespan.ErrorMsg, "Error", False)
            grpLifespan.Focus()
            Exit Function
        End If

        ' Two changes of one item may not start on the same day; a date check that fails leaves
        ' SavedOK False.
        Dim bCheckDate As Boolean = oLifespan.StartDateSortString <> mtOriginalStartDate
        ' Built before the Select because a start-date clash is reported only after it.
        Dim tDateInUse As String = "Another amount change already starts on " & dtpStartDate.Value.ToShortDateString

        Select Case meItemType
            Case M_Enums.ProjectionItemType.Income
                Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
                Dim oIncome As C_Income = oIncomes.ItemByKey(mtItemKey)
                ' Exit Select skips the save, so control falls to the error below with the clash
                ' message.
                If bCheckDate AndAlso oIncome.AmountChangeDateInUse(dtpStartDate.Value) Then Exit Select
                Dim oChange As C_Income_Amount_Change
                ' In edit mode the stored object itself is changed and then set back; in new mode
                ' a fresh object is added.
                If meMode = M_Enums.EventMode.EditEvent Then oChange = oIncome.AmountChangeItemByKey(mtAmountChangeKey) Else oChange = New C_Income_Amount_Change
                oChange.Description = txtDescription.Text.Trim
                oChange.Amount = cAmount
                oChange.LifeSpan = oLifespan
                ' Setting the item again puts it back in start-date order.
                If meMode = M_Enums.EventMode.EditEvent Then oIncome.AmountChangeItem(oIncome.AmountChangeIndexOf(mtAmountChangeKey)) = oChange Else oIncome.AddAmountChange(oChange)
                ' The whole file is written only after the change is in place in the loaded list.
                oIncomes.Save()
                SavedOK = True

            Case M_Enums.ProjectionItemType.Bill
                Dim oBills As New C_Bills(gtApp_Bills_Path)
                Dim oBill As C_Bill = oBills.ItemByKey(mtItemKey)
                If bCheckDate AndAlso oBill.AmountChangeDateInUse(dtpStartDate.Value) Then Exit Select
                Dim oChange As C_Amount_Change
                If meMode = M_Enums.EventMode.EditEvent Then oChange = oBill.AmountChangeItemByKey(mtAmountChangeKey) Else oChange = New C_Amount_Change
                oChange.Description = txtDescription.Text.Trim
                oChange.Amount = cAmount
                oChange.LifeSpan = oLifespan
                If meMode = M_Enums.EventMode.EditEvent Then oBill.AmountChangeItem(oBill.AmountChangeIndexOf(mtAmountChangeKey)) = oChange Else oBill.AddAmountChange(oChange)
                oBills.Save()
                SavedOK = True

            Case M_Enums.ProjectionItemType.Savings
                Dim oSavings As New C_Savings(gtApp_Savings_Path)
                Dim oSaving As C_Saving = oSavings.ItemByKey(mtItemKey)
                If bCheckDate AndAlso oSaving.AmountChangeDateInUse(dtpStartDate.Value) Then Exit Select
                Dim oChange As C_Amount_Change
                If meMode = M_Enums.EventMode.EditEvent Then oChange = oSaving.AmountChangeItemByKey(mtAmountChangeKey) Else oChange = New C_Amount_Change
                oChange.Description = txtDescription.Text.Trim
                oChange.Amount = cAmount
                oChange.LifeSpan = oLifespan
                If meMode = M_Enums.EventMode.EditEvent Then oSaving.AmountChangeItem(oSaving.AmountChangeIndexOf(mtAmountChangeKey)) = oChange Else oSaving.AddAmountChange(oChange)
                oSavings.Save()
                SavedOK = True

            Case M_Enums.ProjectionItemType.SpendingMoney
                ' The file holds the one allowance at index 0.
                Dim oSpendingMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
                Dim oSpendingMoney As C_Spending_Money = oSpendingMoneys.Item(0)
                If bCheckDate AndAlso oSpendingMoney.AmountChangeDateInUse(dtpStartDate.Value) Then Exit Select
                Dim oChange As C_Spending_Moneys_Change
                If meMode = M_Enums.EventMode.EditEvent Then oChange = oSpendingMoney.AmountChangeItemByKey(mtAmountChangeKey) Else oChange = New C_Spending_Moneys_Change
                oChange.Description = txtDescription.Text.Trim
                oChange.NewAmount = cAmount
                ' The allowance keeps no lifespan, only the date the new amount begins.
                oChange.StartDate = dtpStartDate.Value
                If meMode = M_Enums.EventMode.EditEvent Then oSpendingMoney.AmountChangeItem(oSpendingMoney.AmountChangeIndexOf(mtAmountChangeKey)) = oChange Else oSpendingMoney.AddAmountChange(oChange)
                oSpendingMoneys.Save()
                SavedOK = True
        End Select

        If SavedOK Then
            ' Clearing the flag means the close that follows sees no unsaved edits.
            mbDataChanged = False
        Else
            ' Among the item types handled above, only a start-date clash reaches here with
            ' SavedOK False, because the amount and lifespan failures have already left the
            ' function.
            Dim oError As New C_DisplayError(tDateInUse, "Error", False)
            dtpStartDate.Focus()
        End If
    End Function
#End Region

End Class
