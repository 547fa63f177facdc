Imports System.IO.Compression

Partial Public Class F_MDIMain
    Inherits Form

#Region "Methods - Page Populations"
    Private Sub PopulatePage_Contacts()
        Dim lbActive As Boolean = True
        Dim loItem As ListViewItem
        Dim loContacts As New C_Contacts(gtApp_Contacts_Path)
        Dim loLoadedItems As New List(Of C_Contact)

        ' Populate contacts listview
        If cmbContacts_Contacts.SelectedIndex = 0 Then
            ' Index 0 of each filter combo means no letter filter; any other entry filters by the
            ' combo's text.
            loLoadedItems = loContacts.Items(True)
        Else
            loLoadedItems = loContacts.ItemsByLetter(cmbContacts_Contacts.Text)
        End If

        lvwContacts_Contacts.BeginUpdate()
        lvwContacts_Contacts.Items.Clear()

        For Each loContact As C_Contact In loLoadedItems
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loContact.Name
                If loContact.Favorite Then
                    .SubItems.Add("Yes")
                Else
                    ' A single space, not an empty string, marks a blank Favorite cell; Active and
                    ' other Yes columns use the same rule.
                    .SubItems.Add(" ")
                End If
                .Tag = loContact.Key
            End With

            lvwContacts_Contacts.Items.Add(loItem)
        Next

        lvwContacts_Contacts.EndUpdate()

        loContacts = Nothing
        loLoadedItems = Nothing

        Dim loBills As New C_Bills(gtApp_Bills_Path)
        Dim loLoadedBillItems As New List(Of C_Bill)
        Dim loComboboxMethods As New C_ComboboxMethods
        Dim loListviewMethods As New C_ListviewMethods

        ' Populate bills listview
        If cmbContacts_BillOutgoCategory.SelectedIndex = 0 Then
            If cmbContacts_BillInfo.SelectedIndex = 0 Then
                loLoadedBillItems = loBills.Items
            Else
                loLoadedBillItems = loBills.ItemsByLetter(cmbContacts_BillInfo.Text)
            End If
        Else
            If cmbContacts_BillInfo.SelectedIndex = 0 Then
                loLoadedBillItems = loBills.ItemsByOutgoCategory(loComboboxMethods.ComboboxItemTagAsString(cmbContacts_BillOutgoCategory))
            Else
                loLoadedBillItems = loBills.ItemsByLetterInCategory(cmbContacts_BillInfo.Text, loComboboxMethods.ComboboxItemTagAsString(cmbContacts_BillOutgoCategory))
            End If
        End If

        ' The list has already been loaded, so the collection object is no longer needed.
        loBills = Nothing

        lvwContacts_Bills.BeginUpdate()
        lvwContacts_Bills.Items.Clear()

        For Each loBill As C_Bill In loLoadedBillItems
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loBill.Name
                If loBill.Active = lbActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                If loBill.TypeOfPattern = M_Enums.PatternType.Unpredictable Then
                    .SubItems.Add("Unscheduled")
                Else
                    .SubItems.Add("Regular")
                End If

                .Tag = loBill.Key
            End With

            lvwContacts_Bills.Items.Add(loItem)
        Next

        ' The sort runs inside BeginUpdate so the list redraws once, sorted by name as text.
        Call loListviewMethods.Sort(lvwContacts_Bills, 0, True, False, C_ListviewMethods.ListviewColType.StringCol)
        lvwContacts_Bills.EndUpdate()

        loLoadedBillItems = Nothing

        Dim loCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim loLoadedCardItems As New List(Of C_Credit_Card)

        ' Populate credit cards listview
        If cmbContacts_CCInfo.SelectedIndex = 0 Then
            loLoadedCardItems = loCreditCards.Items
        Else
            loLoadedCardItems = loCreditCards.ItemsByLetter(cmbContacts_CCInfo.Text)
        End If

        loCreditCards = Nothing

        ' Insert the card names into the Contacts listview
        lvwContacts_CreditCards_New.BeginUpdate()
        lvwContacts_CreditCards_New.Items.Clear()

        For Each loCard As C_Credit_Card In loLoadedCardItems
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loCard.CardName
                ' Amortized cards get a name suffix and a payment forecolor here and on the Credit
                ' Cards page; keep both places in step.
                If loCard.Amortized Then
                    .SubItems(0).Text &= " (Amortized)"
                End If
                If loCard.Active = lbActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If
                .Tag = loCard.Key
            End With

            If loCard.Amortized Then
                Call loListviewMethods.SetForecolor(loItem, mrCreditCardPaymentForecolor)
            End If

            lvwContacts_CreditCards_New.Items.Add(loItem)
        Next

        lvwContacts_CreditCards_New.EndUpdate()

        loLoadedCardItems = Nothing

        lvwContacts_Contacts.Focus()
    End Sub

    Private Sub PopulatePage_Calculators()
        ' Populate links
        Dim loItem As ListViewItem
        Dim loContacts As New C_Contacts(gtApp_Contacts_Path)

        lvwCalculators_Links.BeginUpdate()
        lvwCalculators_Links.Items.Clear()
        lvwCalculators_Links.Sorting = SortOrder.Ascending

        For Each loContact As C_Contact In loContacts.Items(False)
            loItem = New ListViewItem

            With loItem
                .SubItems(0).Text = loContact.Name
                .SubItems.Add(loContact.URL)
                .Tag = loContact.Key
            End With
            lvwCalculators_Links.Items.Add(loItem)
        Next

        lvwCalculators_Links.EndUpdate()
        ' The first row can only be selected while it exists; an empty list leaves nothing
        ' selected.
        If lvwCalculators_Links.Items.Count > 0 Then
            lvwCalculators_Links.Items.Item(0).Selected = True
            lvwCalculators_Links.Items.Item(0).Focused = True
        End If
        ' The list is sorted by name only while it is filled and the first row selected; switching
        ' to None keeps that order without re-sorting later changes.
        lvwCalculators_Links.Sorting = SortOrder.None
    End Sub

    Private Sub PopulatePage_CreditCards()
        ' Populate Credit Cards Page
        ' Get the Credit Cards Account information
        Dim loItem As ListViewItem
        Dim lbActive As Boolean = True
        Dim ldBalance As Decimal

        lvwCreditCards_Cards.BeginUpdate()
        lvwCreditCards_Cards.Items.Clear()

        Dim loCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim loListviewMethods As New C_ListviewMethods
        Dim loStringMethods As New C_StringMethods

        For Each loCard As C_Credit_Card In loCreditCards.Items
            loItem = New ListViewItem

            With loItem
                ' Name
                .SubItems(0).Text = loCard.CardName
                If loCard.Amortized Then
                    .SubItems(0).Text &= " (Amortized)"
                End If

                ' Active
                If loCard.Active = lbActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' HasMap
                If loCard.HasMap = lbActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' Balance
                ldBalance = loCard.LedgerBalance
                ' A zero balance shows as a blank cell; any other value, negative included, is
                ' formatted with two decimals.
                If ldBalance <> 0 Then
                    .SubItems.Add(loStringMethods.MoneyFormat(ldBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                .Tag = loCard.Key
            End With

            If loCard.Amortized Then
                Call loListviewMethods.SetForecolor(loItem, mrCreditCardPaymentForecolor)
            End If

            lvwCreditCards_Cards.Items.Add(loItem)
        Next

        lvwCreditCards_Cards.EndUpdate()

        ' A fresh populate leaves no row selected, so Delete starts disabled.
        btnCreditCards_Delete.Enabled = False
        ' Reordering needs at least two cards; one card or none leaves the button disabled.
        If lvwCreditCards_Cards.Items.Count > 1 Then
            btnCreditCards_Reorder.Enabled = True
        Else
            btnCreditCards_Reorder.Enabled = False
        End If

        ' Make sure to disable the link as no item will be selected after a populate
        lnkCreditCards_ContactInfo.Enabled = False
    End Sub

    Private Sub PopulatePage_DTIRatio()
        ' Get the scheduled Bill Items
        Dim lcMonthlyBillTotal As Decimal = 0
        Dim lcGrossIncomeTotal As Decimal = 0
        Dim loFormMethods As New C_FormMethods

        Call loFormMethods.TurnOnHourglass()

        lvwDTI_MonthlyBills.BeginUpdate()
        lvwDTI_MonthlyBills.Items.Clear()
        lvwDTI_GrossMonthlyIncome.BeginUpdate()
        lvwDTI_GrossMonthlyIncome.Items.Clear()

        Dim loItem As ListViewItem
        Dim loDTIRatios As New C_DTIRatios(gtApp_DTIRatio_Path)
        Dim loStringMethods As New C_StringMethods
        Dim loDTIRatio As C_DTIRatio

        ' Add the Bill Items to the Bills side of the ratio
        If loDTIRatios.BillItems.Count > 0 Then
            lvwDTI_MonthlyBills.Sorting = SortOrder.Ascending

            For Each loDTIRatio In loDTIRatios.BillItems
                loItem = New ListViewItem()

                With loItem
                    ' Description
                    .SubItems(0).Text = loDTIRatio.Description

                    ' Amount
                    .SubItems.Add(loStringMethods.MoneyFormat(loDTIRatio.Amount, False, 2, False))

                    ' Tag
                    .Tag = loDTIRatio.Key
                End With

                lvwDTI_MonthlyBills.Items.Add(loItem)
                lcMonthlyBillTotal = (lcMonthlyBillTotal + loDTIRatio.Amount)
            Next
            ' Sorting is turned off after the rows are in, so the total row added next is appended
            ' at the bottom instead of being sorted in with the items.
            lvwDTI_MonthlyBills.Sorting = SortOrder.None

            ' Add the Bill Items total
            Call AddDTITotal(lcMonthlyBillTotal, M_Enums.DTISide.Bill)
        End If

        ' Add the Income Items to the Income side of the ratio
        If loDTIRatios.IncomeItems.Count > 0 Then
            lvwDTI_GrossMonthlyIncome.Sorting = SortOrder.Ascending

            For Each loDTIRatio In loDTIRatios.IncomeItems
                loItem = New ListViewItem()

                With loItem
                    ' Description
                    .SubItems(0).Text = loDTIRatio.Description

                    ' Amount
                    .SubItems.Add(loStringMethods.MoneyFormat(loDTIRatio.Amount, False, 2, False))

                    ' Tag
                    .Tag = loDTIRatio.Key
                End With

                lvwDTI_GrossMonthlyIncome.Items.Add(loItem)
                lcGrossIncomeTotal = (lcGrossIncomeTotal + loDTIRatio.Amount)
            Next
            ' As with bills, the income total must be added after sorting is switched off so it
            ' stays last.
            lvwDTI_GrossMonthlyIncome.Sorting = SortOrder.None

            ' Add the Gross Income Items total
            Call AddDTITotal(lcGrossIncomeTotal, M_Enums.DTISide.Income)
        End If

        ' EndUpdate comes after both totals are added so each list redraws once with its total
        ' row.
        lvwDTI_MonthlyBills.EndUpdate()
        lvwDTI_GrossMonthlyIncome.EndUpdate()

        Dim lcDTIRatio As Decimal = 0

        ' Display the Ratio Percentage on screen
        If (lcMonthlyBillTotal > 0 AndAlso lcGrossIncomeTotal > 0) Then
            lblDTI_DebtToIncomeRatio.Visible = True
            lblDTI_Value.Visible = True

            ' Both totals are monthly and checked above zero, so there is no division by zero.
            ' Example: 1,500 in bills over 5,000 of income gives 30.0%.
            lcDTIRatio = (lcMonthlyBillTotal / lcGrossIncomeTotal * 100)
            lblDTI_Value.Text = (loStringMethods.MoneyFormat(lcDTIRatio, True, 1, False) & "%")
        Else
            lblDTI_DebtToIncomeRatio.Visible = False
            lblDTI_Value.Visible = False
        End If

        If lcMonthlyBillTotal > 0 Then
            ' The label shows a yearly figure: a monthly total of 1,500 is shown as 18,000.00.
            lblDTI_TotalBills.Text = loStringMethods.MoneyFormat((lcMonthlyBillTotal * 12), False, 2, False)
        Else
            lblDTI_TotalBills.Text = ".00"
        End If

        If lcGrossIncomeTotal > 0 Then
            lblDTI_TotalIncome.Text = loStringMethods.MoneyFormat((lcGrossIncomeTotal * 12), False, 2, False)
        Else
            lblDTI_TotalIncome.Text = ".00"
        End If

        ' Printing stays possible when only one side has items, even though the ratio is then
        ' hidden.
        If (lvwDTI_MonthlyBills.Items.Count <= 0 AndAlso lvwDTI_GrossMonthlyIncome.Items.Count <= 0) Then
            btnDTI_Print.Enabled = False
        Else
            btnDTI_Print.Enabled = True
        End If

        Call loFormMethods.TurnOnArrow()
    End Sub

    Private Sub PopulatePage_HubAccount()
        Dim loTransactionRegister As New C_TransactionRegister

        ' Put the HubAccounts map status in the title header
        lblHubAccount_HasMap.Text = loTransactionRegister.HasMap

        ' Clear out the Statement Dates.
        lvwHubAccount_StatementDates.Items.Clear()

        ' Populate the statement dates list
        Dim loItem As ListViewItem
        Dim loEntries As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

        ' Dates are listed newest first.
        For Each loDate As String In loEntries.StatementDatesDescending()
            loItem = New ListViewItem
            loItem.SubItems(0).Text = loDate
            lvwHubAccount_StatementDates.Items.Add(loItem)
        Next

        lblCheckingAccount_Title.Focus()
    End Sub

    Private Sub PopulatePage_Income()
        ' Contains code to populate the income page
        Dim lbShowHide As Boolean = True

        lvwIncomes_Incomes.BeginUpdate()
        lvwIncomes_Incomes.Items.Clear()

        Dim lsShown As String
        Dim loItem As ListViewItem
        Dim loIncomes As New C_Incomes(gtApp_Incomes_Path)

        For Each loIncome As C_Income In loIncomes.Items
            If loIncome.Shown = lbShowHide Then
                lsShown = "Yes"
            Else
                lsShown = " "
            End If
            loItem = New ListViewItem
            With loItem
                ' The shown flag goes in both the first and the last column.
                .SubItems(0).Text = lsShown
                .SubItems.Add(loIncome.Name)
                If loIncome.TypeOfPattern = M_Enums.PatternType.Unpredictable Then
                    .SubItems.Add("Unpredictable")
                Else
                    Select Case loIncome.TypeOfIncome
                        Case M_Enums.IncomeType.Paycheck
                            .SubItems.Add("Salaried")
                        Case M_Enums.IncomeType.Hourly
                            .SubItems.Add("Hourly")
                        Case Else
                    End Select
                End If
                .SubItems.Add(lsShown)
                .Tag = loIncome.Key
            End With
            lvwIncomes_Incomes.Items.Add(loItem)
        Next

        lvwIncomes_Incomes.EndUpdate()

        ' No row is selected after a populate, so Clone and Delete start disabled.
        btnIncomes_Clone.Enabled = False
        btnIncomes_Delete.Enabled = False

        ' Reordering is only offered with two or more incomes.
        If lvwIncomes_Incomes.Items.Count > 1 Then
            btnIncomes_Reorder.Enabled = True
        Else
            btnIncomes_Reorder.Enabled = False
        End If
    End Sub

    Private Sub PopulatePage_Saving()
        ' Contains code to populate the savings page
        Dim lbShowHide As Boolean = True
        Dim loItem As ListViewItem
        Dim ldBalance As Decimal = 0
        Dim loDateMethods As New C_DateMethods
        Dim ldToday As Date = Now.Date
        Dim loSavings As New C_Savings(gtApp_Savings_Path)
        Dim loStringMethods As New C_StringMethods

        lvwSavings_Savings.BeginUpdate()
        lvwSavings_Savings.Items.Clear()

        For Each loSaving As C_Saving In loSavings.Items
            loItem = New ListViewItem
            With loItem
                ' Name
                .SubItems(0).Text = loSaving.Name

                ' Show / Hide
                If loSaving.Shown = lbShowHide Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' Balance
                ldBalance = loSaving.LedgerBalance
                ' A zero balance is shown as a blank cell.
                If ldBalance = 0 Then
                    .SubItems.Add(" ")
                Else
                    .SubItems.Add(loStringMethods.MoneyFormat(ldBalance, True, 2, False))
                End If

                .Tag = loSaving.Key
            End With

            lvwSavings_Savings.Items.Add(loItem)
        Next
        lvwSavings_Savings.EndUpdate()

        btnSavings_Delete.Enabled = False

        ' Reordering is only offered with two or more savings items.
        If lvwSavings_Savings.Items.Count > 1 Then
            btnSavings_Reorder.Enabled = True
        Else
            btnSavings_Reorder.Enabled = False
        End If
    End Sub

    Private Sub PopulatePage_SpecialFocus()
        ' Contains code to populate the Special Focus page
        Dim lbShowHide As Boolean = True
        Dim loItem As ListViewItem
        Dim ldBalance As Decimal

        lvwSF_Items.BeginUpdate()
        lvwSF_Items.Items.Clear()

        Dim loDateMethods As New C_DateMethods
        Dim ldToday As Date = Now.Date

        Dim loSpecialFocuses As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim loStringMethods As New C_StringMethods

        For Each loSpecialFocus As C_Sinking_Fund In loSpecialFocuses.Items
            loItem = New ListViewItem
            ' Subitems keep their own colors and fonts instead of taking the row's style.
            loItem.UseItemStyleForSubItems = False

            With loItem
                ' Description
                .SubItems(0).Text = loSpecialFocus.Name

                ' Show / Hide
                If loSpecialFocus.Shown = lbShowHide Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' Balance
                ldBalance = loSpecialFocus.LedgerBalance
                If ldBalance <> 0 Then
                    .SubItems.Add(loStringMethods.MoneyFormat(ldBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                .Tag = loSpecialFocus.Key
            End With
            lvwSF_Items.Items.Add(loItem)
        Next

        lvwSF_Items.EndUpdate()
        btnSF_Delete.Enabled = False

        ' Reordering is only offered with two or more items.
        If lvwSF_Items.Items.Count > 1 Then
            btnSF_Reorder.Enabled = True
        Else
            btnSF_Reorder.Enabled = False
        End If
    End Sub
#End Region

#Region "Methods - Other"
    Private Sub ReconcileCreditCard(CCKey As String, Amortized As Boolean)
        ' Show the reconcile form, or bring it to the front if it is already open
        Dim loForm As New F_Credit_Card_Reconcile

        ' Only one reconcile form may be open. It is matched by Name, so a new form is built just
        ' to read that Name, and an already open form keeps its own card; the CCKey and Amortized
        ' passed here are then ignored.
        For Each loOpenForm As Form In Application.OpenForms
            If loOpenForm.Name = loForm.Name Then
                loOpenForm.Focus()
                Return
            End If
        Next

        loForm.CreditCardKey = CCKey
        loForm.Amortized = Amortized
        ' The reconcile form takes its bill start date from the current projection dates, so those
        ' must be set before it opens.
        loForm.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        loForm.Show(Me)
        loForm.Focus()
    End Sub

    Private Sub RemoveRowTotalColumns()
        ' Remove the two row total columns and their values from the projection
        Dim liLastColumn As Integer = lvwProjection_Projection.Columns.Count - 1

        With lvwProjection_Projection.Columns
            .RemoveAt(liLastColumn)
            ' Remove the higher index first so the lower index still points at the next column;
            ' removing in the other order would shift it. Both indexes come from the count taken
            ' before any removal, so this needs at least two columns.
            .RemoveAt(liLastColumn - 1)
        End With

        For Each loItem As ListViewItem In lvwProjection_Projection.Items
            ' Same order as the columns: every row must still hold both total subitems here, or
            ' RemoveAt throws.
            loItem.SubItems.RemoveAt(liLastColumn)
            loItem.SubItems.RemoveAt(liLastColumn - 1)
        Next

        mnuProjection_Spreadsheet_ShowRowTotals.Text = mtShowRowTotals
    End Sub

    Private Sub SaveControlProperties()
        With M_Members.LocalINIValues
            ' Save the column size to the INI file
            .DescriptionColWidth = lvwProjection_Projection.Columns(0).Width

            ' Save the show groups setting
            .ShowGroups = mbShowGroups

            ' Save the last panel as the current panel so when the user
            ' restarts the application, it goes back to where they were.  Prevents a lot of clicking.
            .ShownPanel = moCurrentPanel

            ' Save the subtotal setting
            SaveSubtotalSettings()

            ' Save all the settings back to the INI file
            .WriteINI()
        End With
    End Sub

    Private Sub SaveSubtotalSettings()
        With M_Members.LocalINIValues
            .SubtotalIncome = mnuProjection_Spreadsheet_Subtotal_Income.Checked
            .SubtotalBills = mnuProjection_Spreadsheet_Subtotal_Bills.Checked
            .SubtotalCreditCards = mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
            .SubtotalSpecialFocus = mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
            .SubtotalSavings = mnuProjection_Spreadsheet_Subtotal_Saving.Checked
        End With
    End Sub
#End Region

#Region "Methods - Set and Get"
    Private Sub SetActivationControls()
        ' Grey out buttons not needed
        Select Case M_Members.geAppMode
            ' Any mode other than these two leaves both labels as they are.
            Case M_Enums.AppMode.Evaluation
                lblMenuBar_BuyActivationCode.Visible = True
                lblMenuBar_EnterActivationCode.Visible = True

            Case M_Enums.AppMode.Activation
                lblMenuBar_BuyActivationCode.Visible = False
                lblMenuBar_EnterActivationCode.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Clone, Delete and the contact link all need a selected bill, so they follow the selection
    ''' together.
    ''' </summary>
    Private Sub SetBillSliderButtons()
        ' Enable or disable the slider buttons based on whether there is an item selected in the listview
        If lvwBills_Bills.SelectedItems.Count > 0 Then
            ' Enable
            btnBills_Clone.Enabled = True
            btnBills_Delete.Enabled = True
            lnkBills_ContactInfo.Enabled = True
        Else
            ' Disable
            btnBills_Clone.Enabled = False
            btnBills_Delete.Enabled = False
            lnkBills_ContactInfo.Enabled = False
        End If
    End Sub

    Private Sub SetCalculators(CalcButton As CalculatorButton)
        ' Turn on every button and make its group invisible
        btnCalculators_Income.Enabled = True
        btnCalculators_Saving.Enabled = True
        btnCalculators_Debt.Enabled = True
        btnCalculators_Links.Enabled = True

        grpCalculators_Income.Visible = False
        grpCalculators_Saving.Visible = False
        grpCalculators_Debt.Visible = False
        grpCalculators_Links.Visible = False

        ' Depending on which is pushed in, turn it off and make its group visible
        Select Case CalcButton
            Case CalculatorButton.Income
                btnCalculators_Income.Enabled = False
                grpCalculators_Income.Visible = True
            Case CalculatorButton.Savings
                btnCalculators_Saving.Enabled = False
                grpCalculators_Saving.Visible = True
            Case CalculatorButton.Debt
                btnCalculators_Debt.Enabled = False
                grpCalculators_Debt.Visible = True
            Case CalculatorButton.Links
                btnCalculators_Links.Enabled = False
                grpCalculators_Links.Visible = True
            Case Else
                ' Do nothing
        End Select
    End Sub

    Private Sub SetControlProperties()
        ' Set the properties as to what the user's properties were before closing the application.
        Dim lbTrue As Boolean = True

        With M_Members.LocalINIValues
            ' Set the subtotal settings
            mbIgnoreClick = True
            ' mbIgnoreClick is True only while the saved subtotal values are put onto the menu
            ' items.
            mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
            mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings

            ' Set the show row total setting on reopening the application
            Select Case .ShowRowTotals
                ' Only the menu caption is set here; the row total columns themselves are added or
                ' removed in SetRowTotals.
                Case True
                    If .ShowRowTotals = lbTrue Then
                        mnuProjection_Spreadsheet_ShowRowTotals.Text = mtHideRowTotals
                    End If

                Case Else
                    mnuProjection_Spreadsheet_ShowRowTotals.Text = mtShowRowTotals
            End Select

            ' Set the show groups setting on reopening the application
            mbIgnoreClick = False
            ' mbShowGroups is set to the opposite of the saved value before SwitchShowHideGroups
            ' runs; the saved setting is applied through that call, so keep the two lines together
            ' and in this order.
            mbShowGroups = Not .ShowGroups
            SwitchShowHideGroups()

            .ProjectionMonths.ToString()

            ' Display the default spending money name on restart.
            lblAllowance_Title.Text = gtSpendingMoneyName
        End With
    End Sub

    Friend Sub SetProjectionStatus()
        ' Show the status of the projection so the user knows what basis they are working
        Dim lbTrue As Boolean = True
        If M_Members.LocalINIValues.StaticProjection = lbTrue Then
            Dim loDateMethods As New C_DateMethods
            Dim ldDate As Date = loDateMethods.BuildDate(M_Members.LocalINIValues.StaticProjectionDate)
            lblStaticStatus.Text = "Advance plan with a start date of " & ldDate.ToShortDateString
            lblStaticStatus.Visible = True

            ' Set the Current date to the Static Projection date
            goCurrentDate.BaseDate = ldDate

            ' With a static projection the current date ends one day before the static start date,
            ' not on it.
            goCurrentDate.AddDays(-1)
        Else
            lblStaticStatus.Text = String.Empty
            lblStaticStatus.Visible = False

            ' Reset current date to Now
            goCurrentDate.BaseDate = Now
        End If
    End Sub

    Private Sub SetRowTotals()
        ' Handle whether to use or remove Row Totals
        Dim lbTrue As Boolean = True
        If M_Members.LocalINIValues.ShowRowTotals = lbTrue Then
            Call AddRowTotals()
        Else
            Call RemoveRowTotalColumns()
        End If

        ' The projection is refreshed through the menu item so the added or removed row totals
        ' show at once.
        mnuProjection_Spreadsheet_Refresh.PerformClick()
    End Sub
#End Region

#Region "Functions"
    Private Function ReorderBills(CatKey As String) As Boolean
        ' Loads the Reorder form and determines if the user has changed the order of the items
        ' and displays the Bills panel in the new sort order.  Fires the Loading event.
        Dim loForm As New F_Bill_Reorder_Bills
        Dim lbChangesMade As Boolean
        loForm.CategoryKey = CatKey

        'displaying the form the same way as other add/edit form
        Dim loGreyOut As New C_GreyOutForm(Me)
        loForm.ShowDialog(Me)
        ' ChangesMade can be read after the dialog closes because a form shown with ShowDialog is
        ' hidden, not disposed, when it closes.
        If loForm.ChangesMade Then
            lbChangesMade = True
        Else
            lbChangesMade = False
        End If

        Dim loClear As New C_ClearForm(Me)

        Return lbChangesMade
    End Function

    Private Sub ReorderCreditCards()
        ' Loads the Reorder form and determines if the user has changed the order of the items
        ' and displays the Allowance panel in the new sort order.  Fires the Loading event.
        Dim loForm As New F_Credit_Card_Reorder

        'displaying the form the same way as other add/edit form
        Dim loGreyOut As New C_GreyOutForm(Me)
        loForm.ShowDialog(Me)
        If loForm.ChangesMade Then
            Call ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, String.Empty, String.Empty)
        End If

        Dim loClear As New C_ClearForm(Me)
    End Sub

    Private Function ReorderIncome() As Boolean
        ' Loads the Reorder form and determines if the user has changed the order of the items
        ' and displays the Income panel in the new sort order.  Fires the Loading event.
        Dim loForm As New F_Income_Reorder

        'displaying the form the same way as other add/edit form
        Dim loGreyOut As New C_GreyOutForm(Me)

        loForm.ShowDialog(Me)

        Dim loClear As New C_ClearForm(Me)

        ' The result is read after the grey-out is cleared; the form's properties stay readable
        ' because ShowDialog does not dispose it.
        Return loForm.ChangesMade
    End Function

    Private Sub ReorderSavings()
        ' Loads the Reorder form and determines if the user has changed the order of the items
        ' and displays the Allowance panel in the new sort order.  Fires the Loading event.
        Dim loForm As New F_Savings_Reorder

        'displaying the form the same way as other add/edit form
        Dim loGreyOut As New C_GreyOutForm(Me)
        loForm.ShowDialog(Me)
        If loForm.ChangesMade Then
            Call ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, String.Empty, String.Empty)
        End If

        Dim loClear As New C_ClearForm(Me)
    End Sub

    Private Sub ReorderSpecialFocus()
        ' Loads the Reorder form and determines if the user has changed the order of the items
        ' and displays the Special Focus panel in the new sort order.  Fires the Loading event.
        Dim loForm As New F_Sinking_Fund_Reorder

        'displaying the form the same way as other add/edit form
        Dim loGreyOut As New C_GreyOutForm(Me)
        loForm.ShowDialog(Me)
        If loForm.ChangesMade Then
            ' Only the Special Focus list is rebuilt; nothing is repopulated when the order is
            ' unchanged.
            Call PopulatePage_SpecialFocus()
        End If

        Dim loClear As New C_ClearForm(Me)
    End Sub

    Private Sub RestoreFiles(ByRef backupFolder As System.IO.DirectoryInfo, filesToRestore As String, Optional restoreContacts As Boolean = False)
        ' Restores all the filesToRestore to the live Data folder.
        Dim lsFileName As String
        Dim lbRestore As Boolean

        ' An empty match leaves the data folder untouched; a pattern with wildcards may restore
        ' several files in one call.
        For Each loBackupFile As System.IO.FileInfo In backupFolder.GetFiles(filesToRestore)
            Using loFileStream As System.IO.FileStream = loBackupFile.OpenRead
                ' The contacts check below is a case-sensitive substring match on this name.
                lsFileName = loBackupFile.Name
                ' The backup's last extension is dropped to get the live file name, so
                ' "bills.dat.gz" is restored as "bills.dat".
                lsFileName = lsFileName.Remove(lsFileName.Length - loBackupFile.Extension.Length)

                ' Set whether the file is to be restored
                If lsFileName.Contains("contacts") Then
                    ' Since contacts are triggered to the Restore Contacts field, check that
                    lbRestore = restoreContacts
                Else
                    ' Every file other than contacts is always restored when it matches the search
                    ' pattern.
                    lbRestore = True
                End If

                ' A restore of a file is conditional and triggered either by the lbRestore field
                ' or the filename being contacts.
                If lbRestore Then
                    ' File.Create truncates any existing live file before decompression starts, so
                    ' a damaged archive that throws mid-copy leaves that file partly written. The
                    ' data folder is joined by plain concatenation and so must end with a path
                    ' separator.
                    Using loWriteFile As System.IO.FileStream = System.IO.File.Create(gtApp_Data_Folder & lsFileName)
                        ' The gzip stream reads from the backup stream opened above; it must wrap
                        ' that stream, not the live file.
                        Using loUnzipFile As GZipStream = New GZipStream(loFileStream, CompressionMode.Decompress)
                            loUnzipFile.CopyTo(loWriteFile)
                        End Using
                    End Using
                End If
            End Using
        Next
    End Sub

    Private Function RowKey() As String
        ' Return the selected row's unique key
        Try
            ' No selection or a row without a Tag both land in the Catch, so callers get an empty
            ' string instead of an exception.
            Return lvwProjection_Projection.SelectedItems(0).Tag.ToString
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Private Function RowTotalsTotal() As Decimal
        ' Adds all the totals in vertically for every month and return the value.

        ' Sums the six column totals into one grand total. Example: 200 spending money, 1,500
        ' bills, 300 cards, 100 special focus, 250 savings and 650 remaining give 3,000.
        Return mcSpendingMoneyTotal + mcBillTotal + mcCreditCardTotal + mcSpecialFocusTotal + mcSavingsTotal + mcRemainingTotal
    End Function

#End Region

End Class
