' Handles the events of a form for entering or editing a bill: loading the dropdowns and pattern
' tabs, keyboard shortcuts, saving through the Done and Again buttons, and switching which groups
' and options are visible or enabled as due-date and amount choices change. The caller sets the
' write-only properties before showing the form, because Load reads meMode and mtOutgoCategoryKey
' to choose the new or edit layout. mbLoadingForm is cleared only in Shown, and until then some
' CheckedChanged handlers skip part of their work. mbIgnoreClick brackets changes made in code so
' that handlers which test it do nothing. The payment-method combo, the credit-card combo and
' chkSelect update one another's enabled and checked states.
Option Explicit On
Option Infer Off

Partial Public Class F_Bill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Select Case True runs the first case that is true. Ctrl+V goes through the paste check only
    ''' when the active control's name starts with "txt", and Escape closes the form with a Cancel
    ''' result.
    ''' </summary>
    Private Sub F_Bill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case True
            Case e.Control
                If e.KeyCode = Keys.V Then
                    If ActiveControl.Name.StartsWith("txt") Then
                        Select Case ActiveControl.Name
                            ' txtName keeps ordinary paste behaviour, while every other "txt" box
                            ' passes its paste through moNT.ValidateCtrlV.
                            Case "txtName"
                                ' No action
                            Case Else
                                moNT.ValidateCtrlV(CType(ActiveControl, TextBox))
                        End Select
                    End If
                End If
            Case e.KeyCode = Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

#Region "Load and Show Events"

    Private Sub F_Bill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DisplayMember is set before the populators run, so each item's DisplayText property
        ' shows rather than its ToString.
        cmbCategories.DisplayMember = "DisplayText"
        cmbHowPaid.DisplayMember = "DisplayText"
        cmbCreditCards.DisplayMember = "DisplayText"

        ' Populate the dropdown controls
        Dim loCategories As New C_Populate_Categories(cmbCategories, False)
        ' The populators fill their combos when constructed, and the local variables are not used
        ' afterwards.
        Dim loHowPaid As New C_Populate_How_Paid(cmbHowPaid, False)
        Dim loCreditCards As New C_Populate_Credit_Cards(cmbCreditCards, False, "")
        With New C_Populate_Pattern_Tabs
            .PopulateHolidays(clbHolidays)
            .PopulateWeeklyGroupbox(grpWeeklyDueDates)
            .PopulateMonthlyColumn(cmbMonthlyWorkdayInMonth, cmbMonthlyWeekInTheMonth, cmbMonthlyDayOfWeek, grpMonthlyPayments)
            .PopulateYearlyTab(cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, cmbYearlyWeekInTheMonth, cmbYearlyDayOfWeek, cmbYearlyMonth)
        End With
        ' The enum value is used directly as a list index, so the combo's item order must match
        ' the OnWeekendAction order.
        cmbOccursOnWeekend.SelectedIndex = M_Enums.OnWeekendAction.WorkdayAfter

        ' All the due-date pattern groups are placed where grpDailyDueDates sits, so whichever one
        ' is visible appears in the same spot.
        AlignGroupBoxes()
        With New C_ComboboxMethods
            Select Case meMode
                ' A new bill starts with the category whose tag equals mtOutgoCategoryKey, monthly
                ' days and same amount. Unpredictable amount stays disabled and there is no
                ' history to show. These radio changes raise their CheckedChanged handlers during
                ' Load.
                Case M_Enums.EventMode.NewEvent
                    Me.Text = "New " & Me.Text
                    .SelectComboboxItemByTag(cmbCategories, mtOutgoCategoryKey)
                    rdoMonthlyDays.Checked = True
                    rdoSameAmount.Checked = True
                    rdoUnpredictableAmount.Enabled = False
                    picHistory.Visible = False

                Case M_Enums.EventMode.EditEvent
                    ' Edit mode fills the controls from the stored bill first. An existing bill
                    ' can't be switched to unscheduled, and Again is hidden because it only serves
                    ' adding more bills.
                    DisplayBill()

                    Me.Text = "Edit " & Me.Text
                    rdoDueUnscheduled.Enabled = False
                    btnAgain.Visible = False
                    picHistory.Visible = True
            End Select
        End With
    End Sub

    Private Sub F_Bill_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' From here on the CheckedChanged handlers treat changes as user choices rather than form
        ' setup.
        mbLoadingForm = False

        txtName.Focus()
    End Sub

#End Region

#Region "Button Clicks"

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        ' The form resets only if SavedOK succeeds. After that the main panel is refreshed and the
        ' same dialog is ready for the next entry.
        If SavedOK() Then
            ' Reinitialize form for another B
            moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ReinitializeAllControls()
            txtName.Focus()
        End If
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        If SavedOK() Then
            ' mbUpdateMain comes from the UpdateMain property, so the main panel refresh is
            ' optional on Done.
            If mbUpdateMain Then
                moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End If
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

#End Region

#Region "Group Box and TextBox handling"

    ''' <summary>
    ''' Selecting everything on focus lets a typed amount replace the old one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNormalAmount.GotFocus, txtJanuary.GotFocus, txtFebruary.GotFocus, txtMarch.GotFocus, txtApril.GotFocus, txtMay.GotFocus, txtJune.GotFocus, txtJuly.GotFocus, txtAugust.GotFocus, txtSeptember.GotFocus, txtOctober.GotFocus, txtNovember.GotFocus, txtDecember.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNormalAmount.KeyDown, txtJanuary.KeyDown, txtFebruary.KeyDown, txtMarch.KeyDown, txtApril.KeyDown, txtMay.KeyDown, txtJune.KeyDown, txtJuly.KeyDown, txtAugust.KeyDown, txtSeptember.KeyDown, txtOctober.KeyDown, txtNovember.KeyDown, txtDecember.KeyDown
        Me.moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub TextboxLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNormalAmount.LostFocus, txtJanuary.LostFocus, txtFebruary.LostFocus, txtMarch.LostFocus, txtApril.LostFocus, txtMay.LostFocus, txtJune.LostFocus, txtJuly.LostFocus, txtAugust.LostFocus, txtSeptember.LostFocus, txtOctober.LostFocus, txtNovember.LostFocus, txtDecember.LostFocus
        Dim oSM As New C_StringMethods
        With CType(sender, TextBox)
            ' An empty box stays empty. Any other text is parsed to a decimal and written back in
            ' money format with two decimal places, so text such as "12.5" is replaced by its
            ' formatted value.
            If .TextLength > 0 Then
                .Text = oSM.MoneyFormat(oSM.DecimalFromText(.Text), True, 2, False)
            End If
        End With
    End Sub

#End Region

    Private Sub Amount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSameAmount.CheckedChanged, rdoAmountVariesSlightly.CheckedChanged, rdoMonthlyPattern.CheckedChanged
        ' rdoDueUnscheduled has its own handler that disables these options and shows the payment
        ' groups.
        If rdoDueUnscheduled.Checked Then
            ' No need to act here; rdoDueUnscheduled_CheckedChanged() is already doing so
        Else
            rdoSameAmount.Enabled = True
            rdoAmountVariesSlightly.Enabled = True
            SetMonthlyPatternOption()
            SelectDueDate()

            ' During Load the payment amount groups are not shown yet, because the mode-specific
            ' setup decides the layout.
            If Not mbLoadingForm Then
                ShowPaymentAmountGroups()
            End If
        End If
    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        ' When the flag is set, the uncheck was made in code by the credit-card logic, so it must
        ' not trigger ClearCreditCard again.
        If Not mbIgnoreClick Then
            If chkSelect.Checked Then
                ClearCreditCard()
            End If
        End If
    End Sub

    Private Sub chkPaymentDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1st.CheckedChanged, chk2nd.CheckedChanged, chk3rd.CheckedChanged, chk4th.CheckedChanged, chk5th.CheckedChanged, chk6th.CheckedChanged, chk7th.CheckedChanged, chk8th.CheckedChanged, chk9th.CheckedChanged, chk10th.CheckedChanged, chk11th.CheckedChanged, chk12th.CheckedChanged, chk13th.CheckedChanged, chk14th.CheckedChanged, chk15th.CheckedChanged, chk16th.CheckedChanged, chk17th.CheckedChanged, chk18th.CheckedChanged, chk19th.CheckedChanged, chk20th.CheckedChanged, chk21st.CheckedChanged, chk22nd.CheckedChanged, chk23rd.CheckedChanged, chk24th.CheckedChanged, chk25th.CheckedChanged, chk26th.CheckedChanged, chk27th.CheckedChanged, chk28th.CheckedChanged, chkLast.CheckedChanged
        ' Every day box is recoloured, not just the sender, so the colours stay in step with the
        ' checked states.
        For Each dayBox As CheckBox In grpMonthlyDaysPayments.Controls.OfType(Of CheckBox).OrderBy(Function(cBox) cBox.TabIndex)
            If dayBox.Checked Then
                dayBox.ForeColor = grChecked
            Else
                dayBox.ForeColor = Color.Black
            End If
        Next
    End Sub

    Private Sub clbHolidays_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbHolidays.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' IndexFromPoint returns -1 when the click is not on an item, and setting
            ' SelectedIndex to -1 clears the selection. The dialog below therefore appears only
            ' for a real item.
            Dim nItemIndex As Integer = clbHolidays.IndexFromPoint(e.Location)

            clbHolidays.SelectedIndex = nItemIndex

            If nItemIndex >= 0 Then
                Dim lThisHoliday As C_Holiday = CType(clbHolidays.Items(nItemIndex), C_Holiday)

                Dim oYP As C_YearlyPattern = lThisHoliday.Pattern
                With New C_Pattern_Interpreter
                    ' The holiday's yearly pattern is interpreted for the year of
                    ' goCurrentDate.BaseDate, and the text in HappensOn is shown under the
                    ' holiday's name.
                    .InterpretYearly(oYP, True, lThisHoliday.NumberDays, lThisHoliday.ObserveOnWeekend, goCurrentDate.BaseDate.Year, lThisHoliday.NextObservance)
                    MessageBox.Show(lThisHoliday.Name & vbNewLine & .HappensOn, "Happens on...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End With
            End If
        End If
    End Sub

    Private Sub cmbCreditCards_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCreditCards.SelectedIndexChanged
        ' Picking a card unchecks and disables chkSelect. When the selection is cleared, chkSelect
        ' is re-enabled for CreditCard but kept unchecked and disabled for AutomaticCreditCard.
        ' Other payment methods leave it unchanged.
        If cmbCreditCards.SelectedIndex >= 0 Then
            ' Disable chkSelect
            chkSelect.Checked = False
            chkSelect.Enabled = False
        Else
            With New C_ComboboxMethods
                Select Case CType(.ComboboxItemTagAsInteger(cmbHowPaid), M_Enums.HowPaid)
                    Case M_Enums.HowPaid.CreditCard
                        chkSelect.Enabled = True
                    Case M_Enums.HowPaid.AutomaticCreditCard
                        ' Without the flag, unchecking here would run chkSelect_CheckedChanged,
                        ' which only acts when chkSelect is checked.
                        mbIgnoreClick = True
                        chkSelect.Checked = False
                        mbIgnoreClick = False
                        chkSelect.Enabled = False
                End Select
            End With
        End If
    End Sub

    Private Sub cmbHowPaid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHowPaid.SelectedIndexChanged
        With New C_ComboboxMethods
            ' The card combo is enabled only for the two credit-card methods. Only CreditCard
            ' allows chkSelect to be used.
            Select Case CType(.ComboboxItemTagAsInteger(cmbHowPaid), M_Enums.HowPaid)
                Case M_Enums.HowPaid.CreditCard
                    cmbCreditCards.Enabled = True
                    chkSelect.Enabled = True
                Case M_Enums.HowPaid.AutomaticCreditCard
                    cmbCreditCards.Enabled = True
                    chkSelect.Checked = False
                    chkSelect.Enabled = False
                Case Else
                    cmbCreditCards.Enabled = False
                    chkSelect.Checked = False
                    chkSelect.Enabled = False
            End Select
        End With
        ' Any change of payment method drops the chosen card. ClearCreditCard also moves focus to
        ' the card combo.
        ClearCreditCard()
    End Sub

    Private Sub Due_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMonthlyWeekday.CheckedChanged, rdoMonthlyWorkday.CheckedChanged, rdoMonthlyDays.CheckedChanged, rdoDueYearly.CheckedChanged
        If mbIgnoreClick Then
            ' No action; we programatically changed rdoSameAmount.Checked as a result of changing the Due radio buttons
        Else
            ' The existing comment refers to the tag on the Due Amounts tab. This branch simply
            ' skips the reconfiguration while the form is loading.
            If mbLoadingForm Then
                ' No action, we switched to edit or new; the tag on the Due Amounts tab is already current
            Else
                ' We are choosing a different due date; turn ON or OFF the Same Amount tab as appropriate
                ConfigurePaymentOptions()
                ' A new due-date choice can't keep an unpredictable amount, so the choice falls
                ' back to same amount. Unchecking rdoUnpredictableAmount also runs its handler,
                ' which disables it.
                If rdoUnpredictableAmount.Checked Then
                    mbIgnoreClick = True
                    rdoSameAmount.Checked = True
                    mbIgnoreClick = False
                End If
                rdoUnpredictableAmount.Enabled = False
            End If
        End If
    End Sub

    Private Sub picClearCreditCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClearCreditCard.Click
        ClearCreditCard()
    End Sub

    Private Sub picClearPeriodicPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClearPeriodicPayments.Click
        ' Every text box in grpPatternPayments is blanked, and then focus moves off them to the
        ' group.
        For Each amountBox As TextBox In grpPatternPayments.Controls.OfType(Of TextBox).OrderBy(Function(tBox) tBox.TabIndex)
            amountBox.Text = String.Empty
        Next
        grpPatternPayments.Focus()
    End Sub

    Private Sub picEditCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEditCategory.Click
        ' The dialog is modal. Categories are reloaded only if it reports changes, and it is
        ' disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        With New F_Outgo_Categories
            .ShowDialog()
            If .ChangesMade Then
                Dim loCategories As New C_Populate_Categories(cmbCategories, False)
            End If
            .Dispose()
        End With
        cmbCategories.Focus()
    End Sub

    Private Sub picEditHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEditHolidays.Click
        EditHolidays(clbHolidays)
    End Sub

    Private Sub picHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHistory.Click
        ' The history window is modeless and owned by this form. It receives the key of the bill
        ' being edited.
        With New F_History_Payments With {.BillKey = mtBillKey}
            .Show(Me)
        End With
        lblPaymentColumn.Focus()
    End Sub

    Private Sub picSelectAllHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSelectAllHolidays.Click
        ChangeCheckState(clbHolidays, CheckState.Checked)
    End Sub

    Private Sub picUnselectAllHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUnselectAllHolidays.Click
        ChangeCheckState(clbHolidays, CheckState.Unchecked)
    End Sub

    Private Sub rdoDueUnscheduled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDueUnscheduled.CheckedChanged
        ' An unscheduled bill allows only an unpredictable amount, so the other amount options are
        ' disabled and the unpredictable one is forced on.
        If rdoDueUnscheduled.Checked Then
            rdoSameAmount.Enabled = False
            rdoAmountVariesSlightly.Enabled = False
            rdoMonthlyPattern.Enabled = False
            rdoUnpredictableAmount.Enabled = True
            rdoUnpredictableAmount.Checked = True
            ' Show the Payment Amount screen
            ShowPaymentAmountGroups()
            HideWhenDueGroups()
        End If
    End Sub

    Private Sub rdoUnpredictableAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUnpredictableAmount.CheckedChanged
        ' An unpredictable amount hides the due-date and amount groups and shows only grpPayments.
        ' Once unchecked, the option disables itself, and in this file only
        ' rdoDueUnscheduled_CheckedChanged enables it again.
        If rdoUnpredictableAmount.Checked Then
            HideDueDateGroups()
            HidePaymentAmountGroups()
            grpPayments.Visible = True
            HideWhenDueGroups()
        Else
            rdoUnpredictableAmount.Enabled = False
        End If
    End Sub

#Region "Properties"

    ''' <summary>
    ''' This value is used as the key for the history window. AddUnscheduledBill overwrites it with
    ''' the key of the newly created bill.
    ''' </summary>
    Public WriteOnly Property BillKey() As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

    ''' <summary>
    ''' Load reads this value to choose the new or edit setup, so it has to be set before the form
    ''' is shown.
    ''' </summary>
    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal Value As M_Enums.EventMode)
            meMode = Value
        End Set
    End Property

    Public WriteOnly Property OutgoCategoryKey() As String
        Set(ByVal Value As String)
            mtOutgoCategoryKey = Value
        End Set
    End Property

    Public WriteOnly Property UpdateMain() As Boolean
        Set(ByVal Value As Boolean)
            mbUpdateMain = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds an unpredictable bill with a blank pattern and a new lifespan from the form's
    ''' controls. The bill is added to the collection at gtApp_Bills_Path and saved immediately. The
    ''' function returns True on every path that reaches the end.
    ''' </summary>
    Private Function AddUnscheduledBill(ByVal PayMethod As M_Enums.HowPaid) As Boolean
        Dim oCM As New C_ComboboxMethods
        With New C_Bills(gtApp_Bills_Path)
            Dim loBill As New C_Bill
            loBill.Name = txtName.Text
            loBill.OutgoCategoryKey = oCM.ComboboxItemTagAsString(cmbCategories)
            loBill.HowIsPaid = PayMethod
            ' For CreditCard a card is optional and an empty key means none. AutomaticCreditCard
            ' reads the selected card's tag without checking the selection.
            Select Case PayMethod
                Case M_Enums.HowPaid.CreditCard
                    If cmbCreditCards.SelectedIndex > -1 Then
                        loBill.CreditCardKey = oCM.ComboboxItemTagAsString(cmbCreditCards)
                    Else
                        loBill.CreditCardKey = String.Empty
                    End If
                Case M_Enums.HowPaid.AutomaticCreditCard
                    loBill.CreditCardKey = oCM.ComboboxItemTagAsString(cmbCreditCards)
                Case Else
                    loBill.CreditCardKey = String.Empty
            End Select
            loBill.TypeOfPattern = M_Enums.PatternType.Unpredictable
            loBill.Pattern = New C_BlankPattern
            loBill.LifeSpan = New C_Lifespan
            loBill.Active = chkActive.Checked
            loBill.ShowWhenNoPaymentsScheduled = chkShowAlways.Checked
            ' The new bill's key and category are stored in the form's fields before the bill is
            ' added to the collection.
            mtBillKey = loBill.Key
            mtNewBillOutgoCategoryKey = loBill.OutgoCategoryKey
            .Add(loBill, True)
            .Save()
        End With
        Return True
    End Function

    Private Sub AlignGroupBoxes()
        grpWeeklyDueDates.Location = grpDailyDueDates.Location
        grpMonthlyDaysPayments.Location = grpDailyDueDates.Location
        grpMonthlyWorkdayPayments.Location = grpDailyDueDates.Location
        grpMonthlyWeekdayPayments.Location = grpDailyDueDates.Location
        grpYearlyPayments.Location = grpDailyDueDates.Location
        ' grpMonthlyPayments is aligned only horizontally and keeps its own vertical position.
        grpMonthlyPayments.Left = grpDailyDueDates.Left
    End Sub

    Private Sub ChangeCheckState(ByRef Holidays As CheckedListBox, ByVal NewState As CheckState)
        ' Each item is set to the requested state one by one, and then focus returns to the list.
        For I As Integer = 0 To Holidays.Items.Count - 1
            Holidays.SetItemCheckState(I, NewState)
        Next
        Holidays.Focus()
    End Sub

    Private Sub ClearCreditCard()
        ' Resetting SelectedIndex to -1 raises cmbCreditCards_SelectedIndexChanged, which applies
        ' the same chkSelect rules as the block below. Focus moves to the combo even when no card
        ' was selected.
        If cmbCreditCards.SelectedIndex > -1 Then
            cmbCreditCards.SelectedIndex = -1

            With New C_ComboboxMethods
                Select Case CType(.ComboboxItemTagAsInteger(cmbHowPaid), M_Enums.HowPaid)
                    Case M_Enums.HowPaid.CreditCard
                        chkSelect.Enabled = True
                    Case M_Enums.HowPaid.AutomaticCreditCard
                        mbIgnoreClick = True
                        chkSelect.Checked = False
                        mbIgnoreClick = False
                        chkSelect.Enabled = False
                End Select
            End With
        End If
        cmbCreditCards.Focus()
    End Sub

    ''' <summary>
    ''' Re-enables the fixed and varying amount options, then shows either the unpredictable layout
    ''' or the selected due-date groups.
    ''' </summary>
    Private Sub ConfigurePaymentOptions()
        ' Assume no change:
        ' Same amount every month
        rdoSameAmount.Enabled = True
        ' Amount varies from month to month
        rdoAmountVariesSlightly.Enabled = True
        ' Is monthly and amount varies in a pattern from month to month
        SetMonthlyPatternOption()

        If rdoUnpredictableAmount.Checked Then
            HideDueDateGroups()
            HidePaymentAmountGroups()
            grpPayments.Visible = True
            HideWhenDueGroups()
        Else
            SelectDueDate()
            ShowWhenDueGroups()
        End If
    End Sub

#End Region

End Class
