Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblMenuBar_BuyActivationCode = New System.Windows.Forms.Label()
        Me.lblMenuBar_EnterActivationCode = New System.Windows.Forms.Label()
        Me.lblMenuBar_CheckForUpdate = New System.Windows.Forms.Label()
        Me.lblMenuBar_Options = New System.Windows.Forms.Label()
        Me.lblStaticStatus = New System.Windows.Forms.Label()
        Me.lblMenuBar_About = New System.Windows.Forms.Label()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlCalculators = New System.Windows.Forms.Panel()
        Me.lblCalculators_ToHelp = New System.Windows.Forms.Label()
        Me.picCalculators_Icon = New System.Windows.Forms.PictureBox()
        Me.grpCalculators_Links = New System.Windows.Forms.GroupBox()
        Me.lblCalculators_RightClickToEdit = New System.Windows.Forms.Label()
        Me.btnCalculators_LinkCopy = New System.Windows.Forms.Button()
        Me.btnCalculators_LinkGo = New System.Windows.Forms.Button()
        Me.lvwCalculators_Links = New C_FlashFreeListview()
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrURL = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCalculators_RemoveLink = New System.Windows.Forms.Button()
        Me.btnCalculators_AddLink = New System.Windows.Forms.Button()
        Me.grpCalculators_Debt = New System.Windows.Forms.GroupBox()
        Me.lblCalculators_PayoffPlans = New System.Windows.Forms.Label()
        Me.lblCalculators_Loans = New System.Windows.Forms.Label()
        Me.btnCalculators_DebtSnowball = New System.Windows.Forms.Button()
        Me.btnCalculators_OneDebt = New System.Windows.Forms.Button()
        Me.btnCalculators_RemainingBalance = New System.Windows.Forms.Button()
        Me.btnCalculators_NumberOfPayments = New System.Windows.Forms.Button()
        Me.btnCalculators_LoanInterestRate = New System.Windows.Forms.Button()
        Me.btnCalculators_BalloonLoanPayment = New System.Windows.Forms.Button()
        Me.btnCalculators_LoanPayment = New System.Windows.Forms.Button()
        Me.btnCalculators_AmortizeLoan = New System.Windows.Forms.Button()
        Me.grpCalculators_Saving = New System.Windows.Forms.GroupBox()
        Me.btnCalculators_DoublingTime = New System.Windows.Forms.Button()
        Me.btnCalculators_SimpleInterest = New System.Windows.Forms.Button()
        Me.btnCalculators_CompoundInterest = New System.Windows.Forms.Button()
        Me.btnCalculators_SolveForN = New System.Windows.Forms.Button()
        Me.btnCalculators_PaymentAnnuity = New System.Windows.Forms.Button()
        Me.btnCalculators_GrowingAnnuity = New System.Windows.Forms.Button()
        Me.btnCalculators_AnnuityOrdinaryDue = New System.Windows.Forms.Button()
        Me.btnCalculators_AnnualPercentYield = New System.Windows.Forms.Button()
        Me.btnCalculators_Links = New System.Windows.Forms.Button()
        Me.btnCalculators_Debt = New System.Windows.Forms.Button()
        Me.btnCalculators_Saving = New System.Windows.Forms.Button()
        Me.btnCalculators_Income = New System.Windows.Forms.Button()
        Me.lblCalculators_BackToBudget = New System.Windows.Forms.Label()
        Me.lblCalculators_Title = New System.Windows.Forms.Label()
        Me.grpCalculators_Income = New System.Windows.Forms.GroupBox()
        Me.btnCalculators_NetHourlyRate = New System.Windows.Forms.Button()
        Me.pnlSupport = New System.Windows.Forms.Panel()
        Me.btnHelp_MoreInfo = New System.Windows.Forms.Button()
        Me.lblHelp_ClickForMenu = New System.Windows.Forms.Label()
        Me.lblCashPlan = New System.Windows.Forms.Label()
        Me.lblHelp_CashPlan_Spreadsheet_Groups = New System.Windows.Forms.Label()
        Me.picHelp_Connect2 = New System.Windows.Forms.PictureBox()
        Me.picHelp_Connect1 = New System.Windows.Forms.PictureBox()
        Me.grpHelp_CashPlan = New System.Windows.Forms.GroupBox()
        Me.btnHelp_CashPlan_Spreadsheet = New System.Windows.Forms.Button()
        Me.btnHelp_DTIRatio = New System.Windows.Forms.Button()
        Me.btnHelp_NetWorth = New System.Windows.Forms.Button()
        Me.btnHelp_CashPlan = New System.Windows.Forms.Button()
        Me.chkHelp_ShowHelp = New System.Windows.Forms.CheckBox()
        Me.btnHelp_Calculators = New System.Windows.Forms.Button()
        Me.btnHelp_Calendar = New System.Windows.Forms.Button()
        Me.btnHelp_Contacts = New System.Windows.Forms.Button()
        Me.btnHelp_CashPlans = New System.Windows.Forms.Button()
        Me.grpHelp_CashPlanItems = New System.Windows.Forms.GroupBox()
        Me.picHelp_RightArrow6 = New System.Windows.Forms.PictureBox()
        Me.picHelp_RightArrow5 = New System.Windows.Forms.PictureBox()
        Me.picHelp_RightArrow2 = New System.Windows.Forms.PictureBox()
        Me.picHelp_RightArrow3 = New System.Windows.Forms.PictureBox()
        Me.picHelp_RightArrow4 = New System.Windows.Forms.PictureBox()
        Me.picHelp_RightArrow1 = New System.Windows.Forms.PictureBox()
        Me.btnHelp_Savings = New System.Windows.Forms.Button()
        Me.btnHelp_SinkingFunds = New System.Windows.Forms.Button()
        Me.btnHelp_Spending = New System.Windows.Forms.Button()
        Me.btnHelp_Bills = New System.Windows.Forms.Button()
        Me.btnHelp_CreditCards = New System.Windows.Forms.Button()
        Me.btnHelp_CheckingAccount = New System.Windows.Forms.Button()
        Me.btnHelp_Income = New System.Windows.Forms.Button()
        Me.picHelp_Icon = New System.Windows.Forms.PictureBox()
        Me.lblSupport_BackToBudget = New System.Windows.Forms.Label()
        Me.lblSupport_Title = New System.Windows.Forms.Label()
        Me.pnlContacts = New System.Windows.Forms.Panel()
        Me.lblContacts_BackToHelp = New System.Windows.Forms.Label()
        Me.lblContacts_FavoriteContacts = New System.Windows.Forms.Label()
        Me.lvwFavContacts = New System.Windows.Forms.ListView()
        Me.chdrContact = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblContacts_Contacts = New System.Windows.Forms.Label()
        Me.lblOutgoCategory = New System.Windows.Forms.Label()
        Me.cmbContacts_BillOutgoCategory = New System.Windows.Forms.ComboBox()
        Me.picContacts_Icon = New System.Windows.Forms.PictureBox()
        Me.lblContacts_BackToBudget = New System.Windows.Forms.Label()
        Me.lvwContacts_CreditCards_New = New C_FlashFreeListview()
        Me.chdrContacts_CreditCardName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_CreditCardIncluded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblContacts_ListCCInfo = New System.Windows.Forms.Label()
        Me.cmbContacts_CCInfo = New System.Windows.Forms.ComboBox()
        Me.lblContacts_ListBillInfo = New System.Windows.Forms.Label()
        Me.cmbContacts_BillInfo = New System.Windows.Forms.ComboBox()
        Me.lblContacts_ListContacts = New System.Windows.Forms.Label()
        Me.cmbContacts_Contacts = New System.Windows.Forms.ComboBox()
        Me.lblContacts_BillInfo = New System.Windows.Forms.Label()
        Me.lvwContacts_Bills = New C_FlashFreeListview()
        Me.chdrContacts_BillName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_BillIncluded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_BillType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblContacts_CreditCards = New System.Windows.Forms.Label()
        Me.btnContacts_Edit = New System.Windows.Forms.Button()
        Me.lblContacts_Title = New System.Windows.Forms.Label()
        Me.lvwContacts_Contacts = New C_FlashFreeListview()
        Me.chdrContacts = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_Fav = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlBalanceSheet = New System.Windows.Forms.Panel()
        Me.lblBalSht_BackToHelp = New System.Windows.Forms.Label()
        Me.picNetWorth_Icon = New System.Windows.Forms.PictureBox()
        Me.picBalSht_ClearHistory = New System.Windows.Forms.PictureBox()
        Me.btnBalSht_Print = New System.Windows.Forms.Button()
        Me.lblBalSht_BackToBudget = New System.Windows.Forms.Label()
        Me.btnBalSht_CopyPage = New System.Windows.Forms.Button()
        Me.btnBalSht_ChartNetWorth = New System.Windows.Forms.Button()
        Me.lvwBalSht_History = New C_FlashFreeListview()
        Me.chdrHistory_Hidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_Date = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_Assests = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLiabilities = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_NetWorth = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBalSht_History = New System.Windows.Forms.Label()
        Me.btnBalSht_Add = New System.Windows.Forms.Button()
        Me.lblBalSht_TotalAssets = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalLiabilities = New System.Windows.Forms.Label()
        Me.lblBalSht_NetWorth = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalAssetsCaption = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalLiabilitiesCaption = New System.Windows.Forms.Label()
        Me.lblBalSht_NetWorthCaption = New System.Windows.Forms.Label()
        Me.lvwBalSht_Liabilities = New C_FlashFreeListview()
        Me.chdrLiabilities_Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLiabilities_Amount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBalSht_Liabilities = New System.Windows.Forms.Label()
        Me.lvwBalSht_Assets = New C_FlashFreeListview()
        Me.chdrAssests_Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAssets_Amount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBalSht_Assets = New System.Windows.Forms.Label()
        Me.lblBalSht_Title = New System.Windows.Forms.Label()
        Me.pnlSaving = New System.Windows.Forms.Panel()
        Me.picSavings_Icon = New System.Windows.Forms.PictureBox()
        Me.btnSavings_Reorder = New System.Windows.Forms.Button()
        Me.btnSavings_Delete = New System.Windows.Forms.Button()
        Me.grpSavings_Included = New System.Windows.Forms.GroupBox()
        Me.lvwSavings_Savings = New System.Windows.Forms.ListView()
        Me.chdrSaving = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSaving_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSaving_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSavings_Toggle = New System.Windows.Forms.Label()
        Me.picSavings_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnSavings_Add = New System.Windows.Forms.Button()
        Me.lblSaving_Title = New System.Windows.Forms.Label()
        Me.pnlCheckingAccount = New System.Windows.Forms.Panel()
        Me.lblHubAccount_HasMap = New System.Windows.Forms.Label()
        Me.picCheckingAccount_Icon = New System.Windows.Forms.PictureBox()
        Me.btnHubAccount_OtherDeposit = New System.Windows.Forms.Button()
        Me.picCheckingAccount_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnHubAccount_MapTransactionFile = New System.Windows.Forms.Button()
        Me.lblHubAccount_SpendingMoney = New System.Windows.Forms.Label()
        Me.lblHubAccount_Balance = New System.Windows.Forms.Label()
        Me.btnHubAccount_WriteACheck = New System.Windows.Forms.Button()
        Me.btnHubAccount_TransactionRegister = New System.Windows.Forms.Button()
        Me.lvwHubAccount_StatementDates = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblHubAccount_StatementDates = New System.Windows.Forms.Label()
        Me.btnHubAccount_BalanceAccount = New System.Windows.Forms.Button()
        Me.btnHubAccount_DisplayLedgers = New System.Windows.Forms.Button()
        Me.lblHubAccount_CreditCardsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_CreditCards = New System.Windows.Forms.Label()
        Me.lblHubAccount_SavingsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_Savings = New System.Windows.Forms.Label()
        Me.lblHubAccount_LedgerBalancesTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SummaryLine = New System.Windows.Forms.Label()
        Me.lblHubAccount_CushionTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpecialFocusTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_BillsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpendingMoneyTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_Cushion = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpecialFocus = New System.Windows.Forms.Label()
        Me.lblHubAccount_Bills = New System.Windows.Forms.Label()
        Me.lblHubAccount_LedgerBalances = New System.Windows.Forms.Label()
        Me.lblCheckingAccount_Title = New System.Windows.Forms.Label()
        Me.pnlBills = New System.Windows.Forms.Panel()
        Me.lnkBills_ContactInfo = New System.Windows.Forms.LinkLabel()
        Me.picBills_Icon = New System.Windows.Forms.PictureBox()
        Me.btnBills_ReorderBills = New System.Windows.Forms.Button()
        Me.btnBills_Delete = New System.Windows.Forms.Button()
        Me.btnBills_Clone = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picEditCategory = New System.Windows.Forms.PictureBox()
        Me.btnBills_ReorderCategories = New System.Windows.Forms.Button()
        Me.lvwBills_Bills = New System.Windows.Forms.ListView()
        Me.chdrBills_OrigValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLedgerBal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBills_OutgoCategory = New System.Windows.Forms.Label()
        Me.cmbBills_OutgoCategory = New System.Windows.Forms.ComboBox()
        Me.lblBills_Toggle = New System.Windows.Forms.Label()
        Me.picBills_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnBills_Add = New System.Windows.Forms.Button()
        Me.lblBills_Title = New System.Windows.Forms.Label()
        Me.pnlDTIRatio = New System.Windows.Forms.Panel()
        Me.lblDTI_BackToHelp = New System.Windows.Forms.Label()
        Me.lblDTI_TotalIncome = New System.Windows.Forms.Label()
        Me.lblDTI_AnnualIncome = New System.Windows.Forms.Label()
        Me.lblDTI_TotalBills = New System.Windows.Forms.Label()
        Me.lblDTI_AnnualBills = New System.Windows.Forms.Label()
        Me.picDTI_Icon = New System.Windows.Forms.PictureBox()
        Me.btnDTI_Print = New System.Windows.Forms.Button()
        Me.lblDTI_BackToBudget = New System.Windows.Forms.Label()
        Me.btnDTI_CopyPage = New System.Windows.Forms.Button()
        Me.lvwDTI_MonthlyBills = New C_FlashFreeListview()
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDTI_AddIncome = New System.Windows.Forms.Button()
        Me.lblDTI_Value = New System.Windows.Forms.Label()
        Me.btnDTI_AddBill = New System.Windows.Forms.Button()
        Me.lblDTI_DebtToIncomeRatio = New System.Windows.Forms.Label()
        Me.lvwDTI_GrossMonthlyIncome = New C_FlashFreeListview()
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblDTI_GrossMonthlyIncome = New System.Windows.Forms.Label()
        Me.lblDTI_MonthlyBils = New System.Windows.Forms.Label()
        Me.lblDTI_Title = New System.Windows.Forms.Label()
        Me.pnlSinkingFund = New System.Windows.Forms.Panel()
        Me.picSinkingFunds_Icon = New System.Windows.Forms.PictureBox()
        Me.btnSF_Reorder = New System.Windows.Forms.Button()
        Me.btnSF_Delete = New System.Windows.Forms.Button()
        Me.picSinkingFunds_Cancel = New System.Windows.Forms.PictureBox()
        Me.grpSinkingFunds_Included = New System.Windows.Forms.GroupBox()
        Me.lvwSF_Items = New System.Windows.Forms.ListView()
        Me.chdrSF_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSF_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSF_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSinkingFunds_Toggle = New System.Windows.Forms.Label()
        Me.btnSF_Add = New System.Windows.Forms.Button()
        Me.lblSpecialFocus_Title = New System.Windows.Forms.Label()
        Me.pnlCreditCards = New System.Windows.Forms.Panel()
        Me.lnkCreditCards_ContactInfo = New System.Windows.Forms.LinkLabel()
        Me.picCreditCards_Icon = New System.Windows.Forms.PictureBox()
        Me.btnCreditCards_Reorder = New System.Windows.Forms.Button()
        Me.btnCreditCards_Delete = New System.Windows.Forms.Button()
        Me.lnkCreditCards_Payments = New System.Windows.Forms.LinkLabel()
        Me.picCreditCards_Cancel = New System.Windows.Forms.PictureBox()
        Me.grpCreditCards_Included = New System.Windows.Forms.GroupBox()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.lvwCreditCards_Cards = New System.Windows.Forms.ListView()
        Me.chdrCreditCards_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Active = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Map = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCreditCards_Add = New System.Windows.Forms.Button()
        Me.lblCreditCards_Title = New System.Windows.Forms.Label()
        Me.pnlAllowance = New System.Windows.Forms.Panel()
        Me.btnAllowance_Preview = New System.Windows.Forms.Button()
        Me.btnAllowance_Ledger = New System.Windows.Forms.Button()
        Me.picAllowance_Icon = New System.Windows.Forms.PictureBox()
        Me.btnAllowance_Get = New System.Windows.Forms.Button()
        Me.btnAllowance_Edit = New System.Windows.Forms.Button()
        Me.lblAllowance_Balance = New System.Windows.Forms.Label()
        Me.lblAllowance_Bal = New System.Windows.Forms.Label()
        Me.txtAllowance_Included = New System.Windows.Forms.TextBox()
        Me.lblAllowance_Included = New System.Windows.Forms.Label()
        Me.txtAllowance_SetAsideOn = New System.Windows.Forms.TextBox()
        Me.txtAllowance_WeeksBetweenGets = New System.Windows.Forms.TextBox()
        Me.txtAllowance_GetWeekday = New System.Windows.Forms.TextBox()
        Me.lblAllowance_SetAsideOn = New System.Windows.Forms.Label()
        Me.lblAllowance_WeeksBetween = New System.Windows.Forms.Label()
        Me.lblAllowance_GetWeekday = New System.Windows.Forms.Label()
        Me.lblAllowance_Setup = New System.Windows.Forms.Label()
        Me.picAllowance_Cancel = New System.Windows.Forms.PictureBox()
        Me.lblAllowance_Title = New System.Windows.Forms.Label()
        Me.pnlIncome = New System.Windows.Forms.Panel()
        Me.picIncome_Icon = New System.Windows.Forms.PictureBox()
        Me.btnIncomes_Reorder = New System.Windows.Forms.Button()
        Me.btnIncomes_Delete = New System.Windows.Forms.Button()
        Me.btnIncomes_Clone = New System.Windows.Forms.Button()
        Me.btnIncomes_Add = New System.Windows.Forms.Button()
        Me.grpIncomes_Included = New System.Windows.Forms.GroupBox()
        Me.lvwIncomes_Incomes = New System.Windows.Forms.ListView()
        Me.chdrIncomes_OrigValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblIncomes_Toggle = New System.Windows.Forms.Label()
        Me.picIncomes_Cancel = New System.Windows.Forms.PictureBox()
        Me.lblIncome_Title = New System.Windows.Forms.Label()
        Me.pnlLookAhead = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.lblProjection_Adjust = New System.Windows.Forms.Label()
        Me.mnuProjection_ButtonBar = New System.Windows.Forms.MenuStrip()
        Me.mnuProjection_BudgetSpace_Sep4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_CashPlans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Holidays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_DTI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_NetWorth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Zip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_DeleteOldInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_SinkingFunds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_Savings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_PayBills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBills_For = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_PayBills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_Payments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_IncomeVsOutgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_IncomeVsExpenses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_SpendingMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_NetCashFlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_ChgInUnallBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_RowTotals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Expand_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Saving = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Subtotal_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Saving = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_ShowGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_ShowRowTotals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Export_Comma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Export_Tab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_CheckingAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_Allowance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_SinkingFunds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Sliders_Savings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Accessories = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Accessories_Contacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Accessories_Calendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Accessories_Calculators = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblProjection_Title = New System.Windows.Forms.Label()
        Me.lvwProjection_Projection = New C_FlashFreeListview()
        Me.cmnuLA_Income = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Income_EnterADeposit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_WeeklyScheduleChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_SubtotalGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Bills_ChangeNextPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_ChangeNextPayment_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_ChangeNextPayment_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_MakeOneOnlinePayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_MiscPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_LinkToSaving = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_PaymentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Savings_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_UnscheduledAmounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Savings_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Savings_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_SetAsideHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBalSht = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuBalSht_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBalSht_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CreditCards = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_CCs_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Edit_Activity = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Edit_CreditCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_MapTranFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Reconcile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_ListStmtDates = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_LinkToSaving = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_CardsInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_PaymentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_BillsPaid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_Amortize = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_SF_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_SF_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF_SetAsideHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDTIRatio = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuDTIRatio_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDTIRatio_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_CreditCards_Sep1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_CreditCards_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLAGrp_CreditCards_CreditCardPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_SF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_SF_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_Bills = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_Bills_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_Savings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_Savings_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmnuHelp_Contacts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Contacts_GoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Calculators = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Calculators_GoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Spreadsheet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Spreadsheet_GoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_DTI = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_DTI_GoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_NetWorth = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_NetWorth_GoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Income = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Income_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_CheckingAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_CheckingAccount_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Spending = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Spending_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Bills = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Bills_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_CreditCards = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_CreditCards_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_SinkingFunds = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_SinkingFunds_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_Savings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_Savings_OpenSlider = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_CashPlan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_CashPlan_GoToPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_CashPlans = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHelp_CashPlans_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuHelp_MoreInfo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlCalculators.SuspendLayout()
        CType(Me.picCalculators_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCalculators_Links.SuspendLayout()
        Me.grpCalculators_Debt.SuspendLayout()
        Me.grpCalculators_Saving.SuspendLayout()
        Me.grpCalculators_Income.SuspendLayout()
        Me.pnlSupport.SuspendLayout()
        CType(Me.picHelp_Connect2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_Connect1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHelp_CashPlan.SuspendLayout()
        Me.grpHelp_CashPlanItems.SuspendLayout()
        CType(Me.picHelp_RightArrow6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_RightArrow5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_RightArrow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_RightArrow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_RightArrow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_RightArrow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContacts.SuspendLayout()
        CType(Me.picContacts_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBalanceSheet.SuspendLayout()
        CType(Me.picNetWorth_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBalSht_ClearHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSaving.SuspendLayout()
        CType(Me.picSavings_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSavings_Included.SuspendLayout()
        CType(Me.picSavings_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheckingAccount.SuspendLayout()
        CType(Me.picCheckingAccount_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheckingAccount_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBills.SuspendLayout()
        CType(Me.picBills_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBills_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDTIRatio.SuspendLayout()
        CType(Me.picDTI_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSinkingFund.SuspendLayout()
        CType(Me.picSinkingFunds_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSinkingFunds_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSinkingFunds_Included.SuspendLayout()
        Me.pnlCreditCards.SuspendLayout()
        CType(Me.picCreditCards_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCreditCards_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCreditCards_Included.SuspendLayout()
        Me.pnlAllowance.SuspendLayout()
        CType(Me.picAllowance_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAllowance_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIncome.SuspendLayout()
        CType(Me.picIncome_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIncomes_Included.SuspendLayout()
        CType(Me.picIncomes_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLookAhead.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuProjection_ButtonBar.SuspendLayout()
        Me.cmnuLA_Income.SuspendLayout()
        Me.cmnuLA_Bills.SuspendLayout()
        Me.cmnuLA_Savings.SuspendLayout()
        Me.cmnuBalSht.SuspendLayout()
        Me.cmnuLA_CreditCards.SuspendLayout()
        Me.cmnuLA_SF.SuspendLayout()
        Me.cmnuDTIRatio.SuspendLayout()
        Me.cmnuLAGrp_CreditCards_Sep1.SuspendLayout()
        Me.cmnuLAGrp_SF.SuspendLayout()
        Me.cmnuLAGrp_Bills.SuspendLayout()
        Me.cmnuLAGrp_Savings.SuspendLayout()
        Me.cmnuHelp_Contacts.SuspendLayout()
        Me.cmnuHelp_Calculators.SuspendLayout()
        Me.cmnuHelp_Spreadsheet.SuspendLayout()
        Me.cmnuHelp_DTI.SuspendLayout()
        Me.cmnuHelp_NetWorth.SuspendLayout()
        Me.cmnuHelp_Income.SuspendLayout()
        Me.cmnuHelp_CheckingAccount.SuspendLayout()
        Me.cmnuHelp_Spending.SuspendLayout()
        Me.cmnuHelp_Bills.SuspendLayout()
        Me.cmnuHelp_CreditCards.SuspendLayout()
        Me.cmnuHelp_SinkingFunds.SuspendLayout()
        Me.cmnuHelp_Savings.SuspendLayout()
        Me.cmnuHelp_CashPlan.SuspendLayout()
        Me.cmnuHelp_CashPlans.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblMenuBar_BuyActivationCode)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_EnterActivationCode)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_CheckForUpdate)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_Options)
        Me.pnlTop.Controls.Add(Me.lblStaticStatus)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_About)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1082, 35)
        Me.pnlTop.TabIndex = 0
        '
        'lblMenuBar_BuyActivationCode
        '
        Me.lblMenuBar_BuyActivationCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_BuyActivationCode.AutoSize = True
        Me.lblMenuBar_BuyActivationCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_BuyActivationCode.Location = New System.Drawing.Point(696, 11)
        Me.lblMenuBar_BuyActivationCode.Name = "lblMenuBar_BuyActivationCode"
        Me.lblMenuBar_BuyActivationCode.Size = New System.Drawing.Size(101, 13)
        Me.lblMenuBar_BuyActivationCode.TabIndex = 56
        Me.lblMenuBar_BuyActivationCode.Text = "Buy activation code"
        '
        'lblMenuBar_EnterActivationCode
        '
        Me.lblMenuBar_EnterActivationCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_EnterActivationCode.AutoSize = True
        Me.lblMenuBar_EnterActivationCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_EnterActivationCode.Location = New System.Drawing.Point(803, 11)
        Me.lblMenuBar_EnterActivationCode.Name = "lblMenuBar_EnterActivationCode"
        Me.lblMenuBar_EnterActivationCode.Size = New System.Drawing.Size(87, 13)
        Me.lblMenuBar_EnterActivationCode.TabIndex = 55
        Me.lblMenuBar_EnterActivationCode.Text = "Activate program"
        '
        'lblMenuBar_CheckForUpdate
        '
        Me.lblMenuBar_CheckForUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_CheckForUpdate.AutoSize = True
        Me.lblMenuBar_CheckForUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_CheckForUpdate.Location = New System.Drawing.Point(896, 11)
        Me.lblMenuBar_CheckForUpdate.Name = "lblMenuBar_CheckForUpdate"
        Me.lblMenuBar_CheckForUpdate.Size = New System.Drawing.Size(89, 13)
        Me.lblMenuBar_CheckForUpdate.TabIndex = 54
        Me.lblMenuBar_CheckForUpdate.Text = "Check for update"
        '
        'lblMenuBar_Options
        '
        Me.lblMenuBar_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_Options.AutoSize = True
        Me.lblMenuBar_Options.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_Options.Location = New System.Drawing.Point(991, 11)
        Me.lblMenuBar_Options.Name = "lblMenuBar_Options"
        Me.lblMenuBar_Options.Size = New System.Drawing.Size(43, 13)
        Me.lblMenuBar_Options.TabIndex = 53
        Me.lblMenuBar_Options.Text = "Options"
        '
        'lblStaticStatus
        '
        Me.lblStaticStatus.AutoSize = True
        Me.lblStaticStatus.BackColor = System.Drawing.Color.White
        Me.lblStaticStatus.Location = New System.Drawing.Point(22, 11)
        Me.lblStaticStatus.Name = "lblStaticStatus"
        Me.lblStaticStatus.Size = New System.Drawing.Size(22, 13)
        Me.lblStaticStatus.TabIndex = 45
        Me.lblStaticStatus.Text = "xxx"
        Me.lblStaticStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMenuBar_About
        '
        Me.lblMenuBar_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_About.AutoSize = True
        Me.lblMenuBar_About.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_About.Location = New System.Drawing.Point(1040, 11)
        Me.lblMenuBar_About.Name = "lblMenuBar_About"
        Me.lblMenuBar_About.Size = New System.Drawing.Size(35, 13)
        Me.lblMenuBar_About.TabIndex = 48
        Me.lblMenuBar_About.Text = "About"
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlRight.Controls.Add(Me.pnlSupport)
        Me.pnlRight.Controls.Add(Me.pnlCalculators)
        Me.pnlRight.Controls.Add(Me.pnlContacts)
        Me.pnlRight.Controls.Add(Me.pnlBalanceSheet)
        Me.pnlRight.Controls.Add(Me.pnlSaving)
        Me.pnlRight.Controls.Add(Me.pnlCheckingAccount)
        Me.pnlRight.Controls.Add(Me.pnlBills)
        Me.pnlRight.Controls.Add(Me.pnlDTIRatio)
        Me.pnlRight.Controls.Add(Me.pnlSinkingFund)
        Me.pnlRight.Controls.Add(Me.pnlCreditCards)
        Me.pnlRight.Controls.Add(Me.pnlAllowance)
        Me.pnlRight.Controls.Add(Me.pnlIncome)
        Me.pnlRight.Controls.Add(Me.pnlLookAhead)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(0, 35)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(1082, 599)
        Me.pnlRight.TabIndex = 13
        '
        'pnlCalculators
        '
        Me.pnlCalculators.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlCalculators.Controls.Add(Me.lblCalculators_ToHelp)
        Me.pnlCalculators.Controls.Add(Me.picCalculators_Icon)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Links)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Debt)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Saving)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Links)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Debt)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Saving)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Income)
        Me.pnlCalculators.Controls.Add(Me.lblCalculators_BackToBudget)
        Me.pnlCalculators.Controls.Add(Me.lblCalculators_Title)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Income)
        Me.pnlCalculators.Location = New System.Drawing.Point(851, 94)
        Me.pnlCalculators.Name = "pnlCalculators"
        Me.pnlCalculators.Size = New System.Drawing.Size(154, 433)
        Me.pnlCalculators.TabIndex = 37
        '
        'lblCalculators_ToHelp
        '
        Me.lblCalculators_ToHelp.AutoSize = True
        Me.lblCalculators_ToHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalculators_ToHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_ToHelp.Location = New System.Drawing.Point(131, 5)
        Me.lblCalculators_ToHelp.Name = "lblCalculators_ToHelp"
        Me.lblCalculators_ToHelp.Size = New System.Drawing.Size(64, 15)
        Me.lblCalculators_ToHelp.TabIndex = 208
        Me.lblCalculators_ToHelp.Text = "Help page"
        '
        'picCalculators_Icon
        '
        Me.picCalculators_Icon.Image = CType(resources.GetObject("picCalculators_Icon.Image"), System.Drawing.Image)
        Me.picCalculators_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picCalculators_Icon.Name = "picCalculators_Icon"
        Me.picCalculators_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picCalculators_Icon.TabIndex = 207
        Me.picCalculators_Icon.TabStop = False
        '
        'grpCalculators_Links
        '
        Me.grpCalculators_Links.BackColor = System.Drawing.Color.Transparent
        Me.grpCalculators_Links.Controls.Add(Me.lblCalculators_RightClickToEdit)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_LinkCopy)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_LinkGo)
        Me.grpCalculators_Links.Controls.Add(Me.lvwCalculators_Links)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_RemoveLink)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_AddLink)
        Me.grpCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Links.Location = New System.Drawing.Point(732, 100)
        Me.grpCalculators_Links.Name = "grpCalculators_Links"
        Me.grpCalculators_Links.Size = New System.Drawing.Size(333, 367)
        Me.grpCalculators_Links.TabIndex = 206
        Me.grpCalculators_Links.TabStop = False
        Me.grpCalculators_Links.Visible = False
        '
        'lblCalculators_RightClickToEdit
        '
        Me.lblCalculators_RightClickToEdit.AutoSize = True
        Me.lblCalculators_RightClickToEdit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_RightClickToEdit.ForeColor = System.Drawing.Color.White
        Me.lblCalculators_RightClickToEdit.Location = New System.Drawing.Point(15, 335)
        Me.lblCalculators_RightClickToEdit.Name = "lblCalculators_RightClickToEdit"
        Me.lblCalculators_RightClickToEdit.Size = New System.Drawing.Size(202, 19)
        Me.lblCalculators_RightClickToEdit.TabIndex = 203
        Me.lblCalculators_RightClickToEdit.Text = "Select and right-click to edit"
        '
        'btnCalculators_LinkCopy
        '
        Me.btnCalculators_LinkCopy.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LinkCopy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LinkCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LinkCopy.Location = New System.Drawing.Point(85, 28)
        Me.btnCalculators_LinkCopy.Name = "btnCalculators_LinkCopy"
        Me.btnCalculators_LinkCopy.Size = New System.Drawing.Size(61, 30)
        Me.btnCalculators_LinkCopy.TabIndex = 202
        Me.btnCalculators_LinkCopy.TabStop = False
        Me.btnCalculators_LinkCopy.Text = "Copy"
        Me.btnCalculators_LinkCopy.UseVisualStyleBackColor = False
        '
        'btnCalculators_LinkGo
        '
        Me.btnCalculators_LinkGo.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LinkGo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LinkGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LinkGo.Location = New System.Drawing.Point(18, 28)
        Me.btnCalculators_LinkGo.Name = "btnCalculators_LinkGo"
        Me.btnCalculators_LinkGo.Size = New System.Drawing.Size(61, 30)
        Me.btnCalculators_LinkGo.TabIndex = 201
        Me.btnCalculators_LinkGo.TabStop = False
        Me.btnCalculators_LinkGo.Text = "Go"
        Me.btnCalculators_LinkGo.UseVisualStyleBackColor = False
        '
        'lvwCalculators_Links
        '
        Me.lvwCalculators_Links.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrURL})
        Me.lvwCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCalculators_Links.FullRowSelect = True
        Me.lvwCalculators_Links.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwCalculators_Links.HideSelection = False
        Me.lvwCalculators_Links.Location = New System.Drawing.Point(18, 64)
        Me.lvwCalculators_Links.MultiSelect = False
        Me.lvwCalculators_Links.Name = "lvwCalculators_Links"
        Me.lvwCalculators_Links.Size = New System.Drawing.Size(294, 268)
        Me.lvwCalculators_Links.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwCalculators_Links.TabIndex = 200
        Me.lvwCalculators_Links.TabStop = False
        Me.lvwCalculators_Links.UseCompatibleStateImageBehavior = False
        Me.lvwCalculators_Links.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 267
        '
        'chdrURL
        '
        Me.chdrURL.Text = ""
        Me.chdrURL.Width = 0
        '
        'btnCalculators_RemoveLink
        '
        Me.btnCalculators_RemoveLink.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_RemoveLink.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_RemoveLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_RemoveLink.Location = New System.Drawing.Point(235, 28)
        Me.btnCalculators_RemoveLink.Name = "btnCalculators_RemoveLink"
        Me.btnCalculators_RemoveLink.Size = New System.Drawing.Size(77, 30)
        Me.btnCalculators_RemoveLink.TabIndex = 199
        Me.btnCalculators_RemoveLink.TabStop = False
        Me.btnCalculators_RemoveLink.Text = "Remove"
        Me.btnCalculators_RemoveLink.UseVisualStyleBackColor = False
        '
        'btnCalculators_AddLink
        '
        Me.btnCalculators_AddLink.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_AddLink.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AddLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AddLink.Location = New System.Drawing.Point(152, 28)
        Me.btnCalculators_AddLink.Name = "btnCalculators_AddLink"
        Me.btnCalculators_AddLink.Size = New System.Drawing.Size(77, 30)
        Me.btnCalculators_AddLink.TabIndex = 198
        Me.btnCalculators_AddLink.TabStop = False
        Me.btnCalculators_AddLink.Text = "Add"
        Me.btnCalculators_AddLink.UseVisualStyleBackColor = False
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub
End Class
