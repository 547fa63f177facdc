' Handles the main window's edit, link and list actions and its right-click menus, mostly by
' opening a modal dialog and redrawing the main view afterwards. Nearly every dialog is bracketed
' by constructing a C_GreyOutForm on this form before ShowDialog and a C_ClearForm (or a ClearIt
' call) after it, on each path that reached the grey-out. After a dialog reports OK or a change
' flag, the view is redrawn through ShowCurrentPanel with the Allowance panel, and OpenSlider or a
' second ShowCurrentPanel call reveals a side panel when the caller asks. Data-changing methods
' load their collection from a file path held in M_Members, edit one item by index and call Save.
' The projection right-click handler reads the selected row's tag and group to pick a context
' menu, dialog or chart, caching the clicked income, bill or saving in module fields.
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the income dialog in edit mode for the given key. On OK the main view is redrawn and,
    ''' when RefreshSlider is True, the income panel is redrawn after it. A C_ClearForm is built on
    ''' both the OK and cancel branches, matching the C_GreyOutForm built before the dialog.
    ''' </summary>
    Private Sub EditRegularIncome(Key As String, Optional RefreshSlider As Boolean = False)
        Dim loFrm As New F_Income

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.IncomeKey = Key

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If RefreshSlider Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Income, "", "")
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as EditRegularIncome for a scheduled bill. UpdateMain is handed to the dialog
    ''' unchanged, and OutgoCategoryKey only matters when RefreshSlider is True, where it becomes
    ''' the bills panel's second argument; for example, RefreshSlider True with key "3" redraws
    ''' Allowance, then Bills with "3".
    ''' </summary>
    Private Sub EditRegularBill(Key As String, Optional UpdateMain As Boolean = True, Optional RefreshSlider As Boolean = False, Optional OutgoCategoryKey As String = "")
        Dim loFrm As New F_Bill

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.BillKey = Key
        loFrm.UpdateMain = UpdateMain

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If RefreshSlider Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, OutgoCategoryKey, "")
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Reads the savings collection from its file to find the item for SavingKey, then hands the
    ''' dialog that item's Key and the projection's payments start date. Unlike the income and bill
    ''' editors, the dialog is shown without an owner. On OK the savings slider is opened through
    ''' OpenSlider unless OpenSli is False.
    ''' </summary>
    Private Sub EditSaving(SavingKey As String, Optional OpenSli As Boolean = True)
        Dim loSavings As New C_Savings(M_Members.gtApp_Savings_Path)
        Dim loSaving As C_Saving = loSavings.ItemByKey(SavingKey)
        Dim loFrm As New F_Savings

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.Key = loSaving.Key
        loFrm.PaymentsStartDate = moProjectionDates.PaymentsStartDate

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog = DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If OpenSli Then
                OpenSlider(M_Enums.ShownMainPanel.Saving)
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors EditSaving for a sinking fund: the collection is read from the special-focus path,
    ''' and on OK the SpecialFocus slider is opened when OpenSli is True.
    ''' </summary>
    Private Sub EditSinkingFund(SFKey As String, Optional OpenSli As Boolean = True)
        Dim loSinkingFunds As New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)
        Dim loSF As C_Sinking_Fund = loSinkingFunds.ItemByKey(SFKey)
        Dim loFrm As New F_Sinking_Fund

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.Key = loSF.Key
        loFrm.PaymentsStartDate = moProjectionDates.PaymentsStartDate

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog = DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If OpenSli Then
                OpenSlider(M_Enums.ShownMainPanel.SpecialFocus)
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' The dialog's result is ignored; its ChangesMade flag alone decides whether the main view is
    ''' redrawn. Here the redraw comes before the C_ClearForm is built, the reverse of the Edit
    ''' methods above.
    ''' </summary>
    Private Sub EditSpendingMoney()

        Dim loFrm As New F_Setup_Spending_Money

        loFrm.CallingForm = Me

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        If loFrm.ChangesMade Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Same flow as EditRegularBill for an unscheduled bill, without the UpdateMain option.
    ''' </summary>
    Private Sub EditUnscheduledBill(Key As String, Optional RefreshSlider As Boolean = False, Optional OutgoCategoryKey As String = "")
        Dim loFrm As New F_Bill_Unscheduled

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.BillKey = Key

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If RefreshSlider Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, OutgoCategoryKey, "")
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same as EditRegularIncome for unpredictable income, except the dialog also receives this
    ''' form as CallingForm before the key is set.
    ''' </summary>
    Private Sub EditUnpredictableIncome(Key As String, Optional RefreshSlider As Boolean = False)
        Dim loFrm As New F_Income_Unpredictable

        loFrm.Mode = M_Enums.EventMode.EditEvent
        loFrm.CallingForm = Me

        loFrm.IncomeKey = Key

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        If loFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim loClearForm As New C_ClearForm(Me)

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If RefreshSlider Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Income, "", "")
            End If

        Else
            Dim loClearForm As New C_ClearForm(Me)
        End If
    End Sub

    Private Sub GetAllowance()
        Dim DecimalMet As New C_StringMethods
        Dim loFrm As New F_Get_Allowance

        ' AllowanceBalance returns text, which is turned into a decimal for the dialog.
        loFrm.Balance = DecimalMet.DecimalFromText(AllowanceBalance())

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        Dim loClearForm As New C_ClearForm(Me)

        ' Redrawn whatever the dialog returned, since its result is never checked.
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub HandleHelpMenuClick(sender As Object, e As EventArgs)
        Dim loMenuItem As ToolStripMenuItem = sender

        ' The clicked item's Tag is passed as is to C_OpenWebsite. Only the constructor is called,
        ' and the instance is not kept.
        Dim loOpenWebsite As New C_OpenWebsite(loMenuItem.Tag)

    End Sub

    ''' <summary>
    ''' HideEdit only toggles the Edit entry's visibility, and it is set even when no menu follows.
    ''' The menu itself appears only for rows whose Tag text is numeric: a tag of "42" shows it,
    ''' while an empty or word tag shows nothing.
    ''' </summary>
    Private Sub HandleRightClickOnBalSht(ClickedItem As ListViewItem, Optional HideEdit As Boolean = False)
        If HideEdit Then
            cmnuBalSht_Edit.Visible = False
        Else
            cmnuBalSht_Edit.Visible = True
        End If

        If IsNumeric(ClickedItem.Tag.ToString) Then
            cmnuBalSht.Show(Cursor.Position)
        End If

    End Sub

    Private Sub HandleRightClickOnDTIRatio(ClickedItem As ListViewItem)

        ' Any exception while reading the tag, such as a row whose Tag is Nothing, is caught and
        ' ignored, so the click simply shows no menu.
        Try
            If IsNumeric(ClickedItem.Tag.ToString) Then
                cmnuDTIRatio.Show(Cursor.Position)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Decides what a right-click on the projection list does from the first selected row's Tag
    ''' and, for some rows, its group name parsed as an integer ProjectionGroup.
    ''' mbDidProjectionAction is set True up front and reset to False only when nothing is selected.
    ''' </summary>
    Private Sub HandleRightClickOnProjection(e As MouseEventArgs)

        Dim lbShowPaymentsCategories As Boolean = True

        Dim lvwItem As ListViewItem

        mbDidProjectionAction = True

        If lvwProjection_Projection.SelectedItems.Count > 0 Then

            lvwItem = lvwProjection_Projection.SelectedItems(0)

            Select Case lvwItem.Tag.ToString
                Case strSUBTOTAL_KEY
                    ' Subtotal rows: the group decides which subtotal menu item is unchecked
                    ' before the view is redrawn. Group names must be integer text, or
                    ' Convert.ToInt32 throws.
                    Select Case CType(Convert.ToInt32(lvwItem.Group.Name), M_Enums.ProjectionGroup)
                        Case M_Enums.ProjectionGroup.ExpectedIncome
                            mnuProjection_Spreadsheet_Subtotal_Income.Checked = False
                            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                            Exit Sub

                        Case M_Enums.ProjectionGroup.BillPayments
                            'Return to the previous value, because the control
                            '  is raised during the change process.
                            Select Case M_Members.LocalINIValues.ShowPaymentCategories
                                ' lbShowPaymentsCategories is always True here, so this case
                                ' matches when payment categories are shown. Otherwise SetSubtotal
                                ' is called for bills instead of unchecking the menu item.
                                Case lbShowPaymentsCategories
                                    mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False
                                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                                    Exit Sub

                                Case Else
                                    SetSubtotal(Subtotal.Bills, True, True)
                            End Select


                        Case M_Enums.ProjectionGroup.CreditCardPayments
                            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = False
                            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                            Exit Sub

                        Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = False
                            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                            Exit Sub

                        Case M_Enums.ProjectionGroup.SavingSetAsides
                            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = False
                            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                            Exit Sub
                    End Select

                ' Total-available rows and rows with an empty tag open nothing.
                Case strTOTAL_AVAIL_KEY, strSUBTOTAL_KEY
                    'Do nothing

                Case Is = String.Empty
                    'Do nothing

                Case Else
                    ' Tags starting with strBILL_CAT get the bill group menu. The credit card,
                    ' sinking fund and savings group tags below get their own group menus and
                    ' leave at once.
                    If lvwItem.Tag.ToString.StartsWith(strBILL_CAT) Then
                        cmnuLAGrp_Bills.Show(Cursor.Position)

                    Else
                        Select Case lvwItem.Tag.ToString
                            Case Is = strCCs
                                cmnuLAGrp_CreditCards_Sep1.Show(Cursor.Position)
                                Exit Sub

                            Case Is = strSFs
                                cmnuLAGrp_SF.Show(Cursor.Position)
                                Exit Sub

                            Case Is = strSAVINGS_ID
                                cmnuLAGrp_Savings.Show(Cursor.Position)
                                Exit Sub
                        End Select
                    End If

                    Select Case lvwItem.Tag.ToString
                        Case Is = strLEDGERS
                            ' Ledger row: the bill-and-card balances dialog opens over the current
                            ' projection dates.
                            Dim loFrm As New F_From_Bills_And_CC

                            loFrm.Bill_And_CC_Balances = moBill_And_CC_Balances
                            loFrm.ProjectionDates = moProjectionDates

                            ' Here the C_ClearForm is created before the dialog and applied
                            ' afterwards through ClearIt, rather than being constructed with the
                            ' form.
                            Dim loClearForm As New C_ClearForm
                            Dim loGreyOutForm As New C_GreyOutForm(Me)

                            loFrm.ShowDialog(Me)

                            loClearForm.ClearIt(Me)

                        Case strNET_CASH_FLOW
                            ShowNetCashFlowChart(lvwItem)

                        Case strPLUS_MINUS
                            ' Only the constructor is called with the clicked row; the chart
                            ' object is not kept.
                            Dim loFrm As New C_Chart_Chg_In_Cushion_Balance(lvwItem)

                        Case Is = strPAID_WITH_CC
                            ' Same dialog as the ledger row, retitled and given the charged
                            ' payments instead of the balances.
                            Dim loFrm As New F_From_Bills_And_CC

                            loFrm.Text = "Credit Card Payments"
                            loFrm.Bill_And_CC_Balances = moCharged_Payments
                            loFrm.ProjectionDates = moProjectionDates

                            Dim loClearForm As New C_ClearForm
                            Dim loGreyOutForm As New C_GreyOutForm(Me)

                            loFrm.ShowDialog(Me)

                            loClearForm.ClearIt(Me)

                        Case Else
                            ' Rows with a blank first column are skipped. Otherwise the group
                            ' picks the item menu. Income, bill and saving rows first load their
                            ' item by RowKey into moIncome, moBill or moSaving, so it stays
                            ' available after this handler returns.
                            If lvwItem.SubItems(0).Text.Trim.Length > 0 Then
                                Select Case CType(Convert.ToInt32(lvwItem.Group.Name), M_Enums.ProjectionGroup)
                                    Case M_Enums.ProjectionGroup.ExpectedIncome
                                        Dim loIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)

                                        moIncome = loIncomes.ItemByKey(RowKey)

                                        cmnuLA_Income.Show(Cursor.Position)
                                        Exit Sub

                                    Case M_Enums.ProjectionGroup.BillPayments
                                        ' Bill and sinking fund rows need a numeric RowKey such as
                                        ' "12"; a non-numeric key ends the handler with no menu
                                        ' shown.
                                        If IsNumeric(RowKey) Then
                                            Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)

                                            moBill = loBills.ItemByKey(RowKey)

                                            cmnuLA_Bills.Show(Cursor.Position)

                                            Exit Sub
                                        End If

                                    Case M_Enums.ProjectionGroup.CreditCardPayments
                                        cmnuLA_CreditCards.Show(Cursor.Position)
                                        Exit Sub

                                    Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                                        If IsNumeric(RowKey) Then
                                            cmnuLA_SF.Show(Cursor.Position)
                                            Exit Sub
                                        End If

                                    Case M_Enums.ProjectionGroup.SavingSetAsides
                                        Dim loSavings As New C_Savings(M_Members.gtApp_Savings_Path)

                                        moSaving = loSavings.ItemByKey(RowKey)

                                        cmnuLA_Savings.Show(Cursor.Position)
                                        Exit Sub
                                End Select
                            End If

                    End Select
            End Select


        Else
            ' With no selection no action was taken, so the flag is cleared.
            mbDidProjectionAction = False
        End If

    End Sub

    Private Sub HideSliders()
        ' Collapses every side panel to zero width. DoEvents then processes pending window
        ' messages so the collapsed layout is painted before the caller continues.
        pnlIncome.Width = 0
        pnlAllowance.Width = 0
        pnlBills.Width = 0
        pnlCreditCards.Width = 0
        pnlSinkingFund.Width = 0
        pnlSaving.Width = 0
        pnlCheckingAccount.Width = 0

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ensures the ledger file holds at least one Cushion, SpendingMoney and NonCheckRegister
    ''' ledger, saving it only when one was added. It then replaces the spending-money file with a
    ''' single default entry of zero starting at the current base date.
    ''' </summary>
    Friend Sub InitializeDataSet()
        Dim llDidAddOne As Boolean = False

        '***** First, make sure all ledgers are there *****
        Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim lrLedgerList As New List(Of C_Ledger)

        lrLedgerList = loLedgers.ItemsByType(M_Enums.LedgerType.Cushion)

        Dim loNewLedger As New C_NewLedger

        ' Example: a file holding only a Cushion ledger gains the other two and is saved once.
        If lrLedgerList.Count <= 0 Then
            loLedgers.Add(loNewLedger.NewLedger(M_Enums.LedgerType.Cushion, M_Members.strCUSHION_KEY))

            llDidAddOne = True
        End If

        lrLedgerList = loLedgers.ItemsByType(M_Enums.LedgerType.SpendingMoney)

        If lrLedgerList.Count <= 0 Then
            loLedgers.Add(loNewLedger.NewLedger(M_Enums.LedgerType.SpendingMoney, M_Members.strSPENDING_MONEY_KEY))
            llDidAddOne = True
        End If

        lrLedgerList = loLedgers.ItemsByType(M_Enums.LedgerType.NonCheckRegister)

        If lrLedgerList.Count <= 0 Then
            loLedgers.Add(loNewLedger.NewLedger(M_Enums.LedgerType.NonCheckRegister, M_Members.strNON_CHECK_REGISTER_KEY))
            llDidAddOne = True
        End If

        If llDidAddOne Then
            loLedgers.Save()
        End If

        '***** Second, handle the Spending Amount *****
        Dim loSpendingMoney As New C_Spending_Money
        Dim loChange As New C_Spending_Moneys_Change

        loChange.Description = "Default Entry"
        loChange.StartDate = M_Members.goCurrentDate.BaseDate
        loChange.NewAmount = 0

        loSpendingMoney.AddAmountChange(loChange)

        Dim loSpendingMoneyList As New C_Spending_Moneys(M_Members.gtApp_Spending_Money_Path)

        ' Clear discards any existing spending-money records, so calling this on live data resets
        ' spending money to the one zero entry.
        loSpendingMoneyList.Clear()

        loSpendingMoneyList.Add(loSpendingMoney)

        loSpendingMoneyList.Save()

    End Sub

    ''' <summary>
    ''' On OK, the credit card is reloaded from file and located by key. It is then linked to
    ''' whichever ledger the dialog's radio buttons chose: the special-focus combo's tag with type
    ''' SpecialFocus, or the saving combo's tag with type Savings.
    ''' </summary>
    Private Sub AddCreditCardLinkToSaving(CreditCardName As String, CreditCardKey As String)
        Dim loFrm As New F_LinkToSaving

        loFrm.txtName.Text = CreditCardName

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        Dim loComboboxMethods As New C_ComboboxMethods

        If loFrm.ShowDialog = DialogResult.OK Then
            Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
            Dim lnIndex As Integer = loCreditCards.IndexOf(CreditCardKey)
            Dim loCreditCard As C_Credit_Card = loCreditCards.Item(lnIndex)

            If loFrm.rdoSpecialFocus.Checked Then
                loCreditCard.LinkLedgerKey = loComboboxMethods.ComboboxItemTagAsString(loFrm.cmbSpecialFocus)
                loCreditCard.LinkLedgerType = M_Enums.LedgerType.SpecialFocus
            Else
                loCreditCard.LinkLedgerKey = loComboboxMethods.ComboboxItemTagAsString(loFrm.cmbSaving)
                loCreditCard.LinkLedgerType = M_Enums.LedgerType.Savings
            End If

            ' The edited card is written back at its index before Save, so the saved list contains
            ' the new link.
            loCreditCards.Item(lnIndex) = loCreditCard
            loCreditCards.Save()

        End If

        ' Reached on OK and cancel alike.
        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Looks up the linked ledger's name with status for the confirmation text. A card whose link
    ''' type is neither SpecialFocus nor Savings leaves before anything is greyed out.
    ''' </summary>
    Private Sub RemoveCreditCardLinkToSaving(CreditCardKey As String)
        Dim loCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim lnIndex As Integer = loCreditCards.IndexOf(CreditCardKey)
        Dim loCreditCard As C_Credit_Card = loCreditCards.Item(lnIndex)
        Dim lsLedgerNameWithStatus As String
        Dim loClearForm As C_ClearForm
        Dim loStringMethods As C_StringMethods

        Select Case loCreditCard.LinkLedgerType
            Case M_Enums.LedgerType.SpecialFocus
                Dim loSpecialFocus As New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)

                lsLedgerNameWithStatus = loSpecialFocus.ItemByKey(loCreditCard.LinkLedgerKey).GetNameWithStatus

            Case M_Enums.LedgerType.Savings
                Dim loSaving As New C_Savings(M_Members.gtApp_Savings_Path)

                lsLedgerNameWithStatus = loSaving.ItemByKey(loCreditCard.LinkLedgerKey).GetNameWithStatus
            Case Else
                Exit Sub

        End Select

        Dim loGreyOutForm As New C_GreyOutForm(Me)
        loClearForm = New C_ClearForm

        loStringMethods = New C_StringMethods

        ' The message joins that name with the link type's enum name, passed through
        ' InsertSpacesInEnumName and lowercased. Declining runs ClearIt and changes nothing.
        If Not New C_FormMethods().UserIsSerious(Me, "The link to the " & lsLedgerNameWithStatus & " " & loStringMethods.InsertSpacesInEnumName(loCreditCard.LinkLedgerType.ToString, False, False).ToLower & " will be removed", "Serious?", True, True) Then
            loClearForm.ClearIt(Me)
            Exit Sub
        End If

        ' An empty key with type Cushion is what this code treats as unlinked: a second remove on
        ' the same card falls into the Case Else exit above.
        loCreditCard.LinkLedgerKey = String.Empty
        loCreditCard.LinkLedgerType = M_Enums.LedgerType.Cushion

        loCreditCards.Item(lnIndex) = loCreditCard
        loCreditCards.Save()

        loClearForm.ClearIt(Me)
    End Sub

    ''' <summary>
    ''' Bill counterpart of AddCreditCardLinkToSaving, with the same radio-driven choice of ledger
    ''' and the same write-back by index before Save.
    ''' </summary>
    Private Sub AddBillLinkToSaving(BillName As String, BillKey As String)
        Dim loFrm As New F_LinkToSaving

        loFrm.txtName.Text = BillName

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        Dim loComboboxMethods As New C_ComboboxMethods

        If loFrm.ShowDialog = DialogResult.OK Then
            Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)
            Dim lnIndex As Integer = loBills.IndexOf(BillKey)
            Dim loBill As C_Bill = loBills.Item(lnIndex)

            If loFrm.rdoSpecialFocus.Checked Then
                loBill.LinkLedgerKey = loComboboxMethods.ComboboxItemTagAsString(loFrm.cmbSpecialFocus)
                loBill.LinkLedgerType = M_Enums.LedgerType.SpecialFocus
            Else
                loBill.LinkLedgerKey = loComboboxMethods.ComboboxItemTagAsString(loFrm.cmbSaving)
                loBill.LinkLedgerType = M_Enums.LedgerType.Savings
            End If

            loBills.Item(lnIndex) = loBill
            loBills.Save()

        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Bill counterpart of RemoveCreditCardLinkToSaving. The confirmation, the Cushion reset and
    ''' the early exit for unlinked bills work the same way.
    ''' </summary>
    Private Sub RemoveBillLinkToSaving(BillKey As String)
        Dim loBills As New C_Bills(M_Members.gtApp_Bills_Path)
        Dim lnIndex As Integer = loBills.IndexOf(BillKey)
        Dim loBill As C_Bill = loBills.Item(lnIndex)
        Dim lsLedgerNameWithStatus As String = String.Empty
        Dim loClearForm As C_ClearForm
        Dim loStringMethods As C_StringMethods

        Select Case loBill.LinkLedgerType
            Case M_Enums.LedgerType.SpecialFocus
                Dim loSpecialFocus As New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)

                lsLedgerNameWithStatus = loSpecialFocus.ItemByKey(loBill.LinkLedgerKey).GetNameWithStatus

            Case M_Enums.LedgerType.Savings
                Dim loSaving As New C_Savings(M_Members.gtApp_Savings_Path)

                lsLedgerNameWithStatus = loSaving.ItemByKey(loBill.LinkLedgerKey).GetNameWithStatus
            Case Else
                Exit Sub

        End Select

        Dim loGreyOutForm As New C_GreyOutForm(Me)
        loClearForm = New C_ClearForm

        loStringMethods = New C_StringMethods

        If Not New C_FormMethods().UserIsSerious(Me, "The link to the " & lsLedgerNameWithStatus & " " & loStringMethods.InsertSpacesInEnumName(loBill.LinkLedgerType.ToString, False, False).ToLower & " will be removed", "Serious?", True, True) Then

            loClearForm.ClearIt(Me)
            Exit Sub

        End If

        loBill.LinkLedgerKey = String.Empty
        loBill.LinkLedgerType = M_Enums.LedgerType.Cushion

        loBills.Item(lnIndex) = loBill
        loBills.Save()

        loClearForm.ClearIt(Me)
    End Sub

    ''' <summary>
    ''' View-only dialog: nothing is redrawn afterwards.
    ''' </summary>
    Private Sub ListAllBills()
        Dim loFrm As New F_Bill_List_All

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' The credit card list gets the payments start date's BaseDate and this form as caller. The
    ''' main view is redrawn only when the dialog reports InfoChanged.
    ''' </summary>
    Private Sub ListAllCreditCards(Optional Key As String = "")
        Dim loFrm As New F_Credit_Card_List_All

        loFrm.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        loFrm.CallingForm = Me

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        If loFrm.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Shows the cards for one credit card key; nothing is redrawn afterwards.
    ''' </summary>
    Private Sub ListCreditCardCards(Key As String)
        Dim loFrm As New F_Credit_Card_Cards_Info

        loFrm.CreditCardKey = Key

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Like ListAllCreditCards, but a reported change also opens the credit card slider unless
    ''' OpenSli is False.
    ''' </summary>
    Private Sub ListCreditCardPayments(Optional OpenSli As Boolean = True)
        Dim loFrm As New F_Credit_Card_Payments

        loFrm.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        loFrm.CallingForm = Me

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        If loFrm.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            If OpenSli Then
                OpenSlider(M_Enums.ShownMainPanel.CreditCards)
            End If

        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' The sinking fund and savings list dialogs take the whole payments start date object, not its
    ''' BaseDate, and trigger a redraw only on InfoChanged.
    ''' </summary>
    Private Sub ListAllSpecialFocus()
        Dim loFrm As New F_Sinking_Fund_List_All

        loFrm.PaymentsStartDate = moProjectionDates.PaymentsStartDate

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        If loFrm.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Same flow as ListAllSpecialFocus, for savings.
    ''' </summary>
    Private Sub ListAllSavings()
        Dim loFrm As New F_Savings_List_All

        loFrm.PaymentsStartDate = moProjectionDates.PaymentsStartDate

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        If loFrm.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    Private Sub MoveMoney()
        Dim loFrm As New F_Move_Money

        loFrm.CallingForm = Me

        Dim loGreyOutForm As New C_GreyOutForm(Me)

        loFrm.ShowDialog(Me)

        ' The ledger summary is refreshed after every move-money dialog, whether or not money was
        ' moved.
        UpdateLedgerSummary()

        Dim loClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Sets moCurrentPanel to the requested slider for one redraw, then puts it back to Projection.
    ''' When another panel is current, a redraw at Projection runs first. Example: with Bills
    ''' current and Slider Saving, the panel is set to Projection and redrawn, then set to Saving
    ''' and redrawn, then left as Projection.
    ''' </summary>
    Private Sub OpenSlider(Slider As M_Enums.ShownMainPanel)
        If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
            moCurrentPanel = M_Enums.ShownMainPanel.Projection
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        moCurrentPanel = Slider

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        moCurrentPanel = M_Enums.ShownMainPanel.Projection
    End Sub

End Class
