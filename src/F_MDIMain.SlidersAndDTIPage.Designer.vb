Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.lblHubAccount_CreditCardsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_CreditCards.AutoSize = True
        Me.lblHubAccount_CreditCards.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CreditCards.Location = New System.Drawing.Point(44, 161)
        Me.lblHubAccount_CreditCards.Name = "lblHubAccount_CreditCards"
        Me.lblHubAccount_CreditCards.Size = New System.Drawing.Size(63, 13)
        Me.lblHubAccount_CreditCards.TabIndex = 63
        Me.lblHubAccount_CreditCards.Text = "Credit cards"
        Me.lblHubAccount_SavingsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SavingsTotal.Location = New System.Drawing.Point(122, 193)
        Me.lblHubAccount_SavingsTotal.Name = "lblHubAccount_SavingsTotal"
        Me.lblHubAccount_SavingsTotal.Size = New System.Drawing.Size(88, 13)
        Me.lblHubAccount_SavingsTotal.TabIndex = 62
        Me.lblHubAccount_SavingsTotal.Text = ".00"
        Me.lblHubAccount_SavingsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_Savings.AutoSize = True
        Me.lblHubAccount_Savings.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Savings.Location = New System.Drawing.Point(44, 193)
        Me.lblHubAccount_Savings.Name = "lblHubAccount_Savings"
        Me.lblHubAccount_Savings.Size = New System.Drawing.Size(45, 13)
        Me.lblHubAccount_Savings.TabIndex = 61
        Me.lblHubAccount_Savings.Text = "Savings"
        Me.lblHubAccount_LedgerBalancesTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_LedgerBalancesTotal.Location = New System.Drawing.Point(119, 219)
        Me.lblHubAccount_LedgerBalancesTotal.Name = "lblHubAccount_LedgerBalancesTotal"
        Me.lblHubAccount_LedgerBalancesTotal.Size = New System.Drawing.Size(91, 16)
        Me.lblHubAccount_LedgerBalancesTotal.TabIndex = 60
        Me.lblHubAccount_LedgerBalancesTotal.Text = ".00"
        Me.lblHubAccount_LedgerBalancesTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_SummaryLine.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SummaryLine.Location = New System.Drawing.Point(92, 206)
        Me.lblHubAccount_SummaryLine.Name = "lblHubAccount_SummaryLine"
        Me.lblHubAccount_SummaryLine.Size = New System.Drawing.Size(118, 13)
        Me.lblHubAccount_SummaryLine.TabIndex = 59
        Me.lblHubAccount_SummaryLine.Text = "--------------------"
        Me.lblHubAccount_SummaryLine.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_CushionTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CushionTotal.Location = New System.Drawing.Point(122, 114)
        Me.lblHubAccount_CushionTotal.Name = "lblHubAccount_CushionTotal"
        Me.lblHubAccount_CushionTotal.Size = New System.Drawing.Size(88, 17)
        Me.lblHubAccount_CushionTotal.TabIndex = 58
        Me.lblHubAccount_CushionTotal.Text = ".00"
        Me.lblHubAccount_CushionTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_SpecialFocusTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpecialFocusTotal.Location = New System.Drawing.Point(122, 177)
        Me.lblHubAccount_SpecialFocusTotal.Name = "lblHubAccount_SpecialFocusTotal"
        Me.lblHubAccount_SpecialFocusTotal.Size = New System.Drawing.Size(88, 19)
        Me.lblHubAccount_SpecialFocusTotal.TabIndex = 57
        Me.lblHubAccount_SpecialFocusTotal.Text = ".00"
        Me.lblHubAccount_SpecialFocusTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_BillsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_BillsTotal.Location = New System.Drawing.Point(122, 146)
        Me.lblHubAccount_BillsTotal.Name = "lblHubAccount_BillsTotal"
        Me.lblHubAccount_BillsTotal.Size = New System.Drawing.Size(88, 15)
        Me.lblHubAccount_BillsTotal.TabIndex = 56
        Me.lblHubAccount_BillsTotal.Text = ".00"
        Me.lblHubAccount_BillsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_SpendingMoneyTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpendingMoneyTotal.Location = New System.Drawing.Point(122, 130)
        Me.lblHubAccount_SpendingMoneyTotal.Name = "lblHubAccount_SpendingMoneyTotal"
        Me.lblHubAccount_SpendingMoneyTotal.Size = New System.Drawing.Size(88, 16)
        Me.lblHubAccount_SpendingMoneyTotal.TabIndex = 55
        Me.lblHubAccount_SpendingMoneyTotal.Text = ".00"
        Me.lblHubAccount_SpendingMoneyTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHubAccount_Cushion.AutoSize = True
        Me.lblHubAccount_Cushion.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Cushion.Location = New System.Drawing.Point(44, 114)
        Me.lblHubAccount_Cushion.Name = "lblHubAccount_Cushion"
        Me.lblHubAccount_Cushion.Size = New System.Drawing.Size(64, 13)
        Me.lblHubAccount_Cushion.TabIndex = 54
        Me.lblHubAccount_Cushion.Text = "Unallocated"
        Me.lblHubAccount_SpecialFocus.AutoSize = True
        Me.lblHubAccount_SpecialFocus.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpecialFocus.Location = New System.Drawing.Point(44, 177)
        Me.lblHubAccount_SpecialFocus.Name = "lblHubAccount_SpecialFocus"
        Me.lblHubAccount_SpecialFocus.Size = New System.Drawing.Size(71, 13)
        Me.lblHubAccount_SpecialFocus.TabIndex = 53
        Me.lblHubAccount_SpecialFocus.Text = "Sinking funds"
        Me.lblHubAccount_Bills.AutoSize = True
        Me.lblHubAccount_Bills.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Bills.Location = New System.Drawing.Point(44, 146)
        Me.lblHubAccount_Bills.Name = "lblHubAccount_Bills"
        Me.lblHubAccount_Bills.Size = New System.Drawing.Size(25, 13)
        Me.lblHubAccount_Bills.TabIndex = 52
        Me.lblHubAccount_Bills.Text = "Bills"
        Me.lblHubAccount_LedgerBalances.BackColor = System.Drawing.Color.Transparent
        Me.lblHubAccount_LedgerBalances.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHubAccount_LedgerBalances.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_LedgerBalances.Location = New System.Drawing.Point(29, 90)
        Me.lblHubAccount_LedgerBalances.Name = "lblHubAccount_LedgerBalances"
        Me.lblHubAccount_LedgerBalances.Size = New System.Drawing.Size(184, 20)
        Me.lblHubAccount_LedgerBalances.TabIndex = 50
        Me.lblHubAccount_LedgerBalances.Text = "Ledger summary"
        Me.lblCheckingAccount_Title.AutoSize = True
        Me.lblCheckingAccount_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckingAccount_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblCheckingAccount_Title.Name = "lblCheckingAccount_Title"
        Me.lblCheckingAccount_Title.Size = New System.Drawing.Size(234, 32)
        Me.lblCheckingAccount_Title.TabIndex = 0
        Me.lblCheckingAccount_Title.Text = "Checking Account"
        '
        'pnlBills
        '
        Me.pnlBills.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlBills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBills.Controls.Add(Me.lnkBills_ContactInfo)
        Me.pnlBills.Controls.Add(Me.picBills_Icon)
        Me.pnlBills.Controls.Add(Me.btnBills_ReorderBills)
        Me.pnlBills.Controls.Add(Me.btnBills_Delete)
        Me.pnlBills.Controls.Add(Me.btnBills_Clone)
        Me.pnlBills.Controls.Add(Me.GroupBox1)
        Me.pnlBills.Controls.Add(Me.picBills_Cancel)
        Me.pnlBills.Controls.Add(Me.btnBills_Add)
        Me.pnlBills.Controls.Add(Me.lblBills_Title)
        Me.pnlBills.Location = New System.Drawing.Point(345, 142)
        Me.pnlBills.Name = "pnlBills"
        Me.pnlBills.Size = New System.Drawing.Size(165, 387)
        Me.pnlBills.TabIndex = 33
        '
        'lnkBills_ContactInfo
        '
        Me.lnkBills_ContactInfo.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkBills_ContactInfo.AutoSize = True
        Me.lnkBills_ContactInfo.Enabled = False
        Me.lnkBills_ContactInfo.LinkColor = System.Drawing.Color.Black
        Me.lnkBills_ContactInfo.Location = New System.Drawing.Point(24, 518)
        Me.lnkBills_ContactInfo.Name = "lnkBills_ContactInfo"
        Me.lnkBills_ContactInfo.Size = New System.Drawing.Size(64, 13)
        Me.lnkBills_ContactInfo.TabIndex = 198
        Me.lnkBills_ContactInfo.TabStop = True
        Me.lnkBills_ContactInfo.Text = "Contact info"
        Me.lnkBills_ContactInfo.VisitedLinkColor = System.Drawing.Color.Black
        '
        'picBills_Icon
        '
        Me.picBills_Icon.Image = CType(resources.GetObject("picBills_Icon.Image"), System.Drawing.Image)
        Me.picBills_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picBills_Icon.Name = "picBills_Icon"
        Me.picBills_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picBills_Icon.TabIndex = 196
        Me.picBills_Icon.TabStop = False
        '
        'btnBills_ReorderBills
        '
        Me.btnBills_ReorderBills.Location = New System.Drawing.Point(296, 459)
        Me.btnBills_ReorderBills.Name = "btnBills_ReorderBills"
        Me.btnBills_ReorderBills.Size = New System.Drawing.Size(112, 23)
        Me.btnBills_ReorderBills.TabIndex = 125
        Me.btnBills_ReorderBills.TabStop = False
        Me.btnBills_ReorderBills.Text = "Reorder listed bills"
        Me.btnBills_ReorderBills.UseVisualStyleBackColor = True
        '
        'btnBills_Delete
        '
        Me.btnBills_Delete.Location = New System.Drawing.Point(206, 459)
        Me.btnBills_Delete.Name = "btnBills_Delete"
        Me.btnBills_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Delete.TabIndex = 124
        Me.btnBills_Delete.TabStop = False
        Me.btnBills_Delete.Text = "Delete"
        Me.btnBills_Delete.UseVisualStyleBackColor = True
        '
        'btnBills_Clone
        '
        Me.btnBills_Clone.Location = New System.Drawing.Point(116, 459)
        Me.btnBills_Clone.Name = "btnBills_Clone"
        Me.btnBills_Clone.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Clone.TabIndex = 123
        Me.btnBills_Clone.TabStop = False
        Me.btnBills_Clone.Text = "Clone"
        Me.btnBills_Clone.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picEditCategory)
        Me.GroupBox1.Controls.Add(Me.btnBills_ReorderCategories)
        Me.GroupBox1.Controls.Add(Me.lvwBills_Bills)
        Me.GroupBox1.Controls.Add(Me.lblBills_OutgoCategory)
        Me.GroupBox1.Controls.Add(Me.cmbBills_OutgoCategory)
        Me.GroupBox1.Controls.Add(Me.lblBills_Toggle)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 369)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'picEditCategory
        '
        Me.picEditCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditCategory.Image = CType(resources.GetObject("picEditCategory.Image"), System.Drawing.Image)
        Me.picEditCategory.Location = New System.Drawing.Point(248, 21)
        Me.picEditCategory.Name = "picEditCategory"
        Me.picEditCategory.Size = New System.Drawing.Size(16, 16)
        Me.picEditCategory.TabIndex = 129
        Me.picEditCategory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditCategory, "Edit outgo categories")
        '
        'btnBills_ReorderCategories
        '
        Me.btnBills_ReorderCategories.Location = New System.Drawing.Point(270, 17)
        Me.btnBills_ReorderCategories.Name = "btnBills_ReorderCategories"
        Me.btnBills_ReorderCategories.Size = New System.Drawing.Size(153, 23)
        Me.btnBills_ReorderCategories.TabIndex = 128
        Me.btnBills_ReorderCategories.TabStop = False
        Me.btnBills_ReorderCategories.Text = "Reorder outgo categories"
        Me.btnBills_ReorderCategories.UseVisualStyleBackColor = True
        '
        'lvwBills_Bills
        '
        Me.lvwBills_Bills.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwBills_Bills.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwBills_Bills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrBills_OrigValue, Me.chdrBills_Name, Me.chdrBills_Type, Me.chdrBills_Included, Me.chdrLedgerBal})
        Me.lvwBills_Bills.FullRowSelect = True
        Me.lvwBills_Bills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBills_Bills.HideSelection = False
        Me.lvwBills_Bills.Location = New System.Drawing.Point(6, 46)
        Me.lvwBills_Bills.MultiSelect = False
        Me.lvwBills_Bills.Name = "lvwBills_Bills"
        Me.lvwBills_Bills.Size = New System.Drawing.Size(438, 285)
        Me.lvwBills_Bills.TabIndex = 1
        Me.lvwBills_Bills.TabStop = False
        Me.lvwBills_Bills.UseCompatibleStateImageBehavior = False
        Me.lvwBills_Bills.View = System.Windows.Forms.View.Details
        '
        'chdrBills_OrigValue
        '
        Me.chdrBills_OrigValue.Text = ""
        Me.chdrBills_OrigValue.Width = 0
        '
        'chdrBills_Name
        '
        Me.chdrBills_Name.Text = ""
        Me.chdrBills_Name.Width = 155
        '
        'chdrBills_Type
        '
        Me.chdrBills_Type.Text = "Type"
        Me.chdrBills_Type.Width = 115
        '
        'chdrBills_Included
        '
        Me.chdrBills_Included.Text = "Included"
        Me.chdrBills_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrLedgerBal
        '
        Me.chdrLedgerBal.Text = "Ledger Bal"
        Me.chdrLedgerBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLedgerBal.Width = 90
        '
        'lblBills_OutgoCategory
        '
        Me.lblBills_OutgoCategory.AutoSize = True
        Me.lblBills_OutgoCategory.Location = New System.Drawing.Point(8, 22)
        Me.lblBills_OutgoCategory.Name = "lblBills_OutgoCategory"
        Me.lblBills_OutgoCategory.Size = New System.Drawing.Size(81, 13)
        Me.lblBills_OutgoCategory.TabIndex = 127
        Me.lblBills_OutgoCategory.Text = "Outgo Category"
        '
        'cmbBills_OutgoCategory
        '
        Me.cmbBills_OutgoCategory.FormattingEnabled = True
        Me.cmbBills_OutgoCategory.Location = New System.Drawing.Point(93, 19)
        Me.cmbBills_OutgoCategory.Name = "cmbBills_OutgoCategory"
        Me.cmbBills_OutgoCategory.Size = New System.Drawing.Size(149, 21)
        Me.cmbBills_OutgoCategory.TabIndex = 0
        Me.cmbBills_OutgoCategory.TabStop = False
        '
        'lblBills_Toggle
        '
        Me.lblBills_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBills_Toggle.AutoSize = True
        Me.lblBills_Toggle.Location = New System.Drawing.Point(9, 346)
        Me.lblBills_Toggle.Name = "lblBills_Toggle"
        Me.lblBills_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblBills_Toggle.TabIndex = 125
        Me.lblBills_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'picBills_Cancel
        '
        Me.picBills_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBills_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBills_Cancel.Image = CType(resources.GetObject("picBills_Cancel.Image"), System.Drawing.Image)
        Me.picBills_Cancel.Location = New System.Drawing.Point(125, 12)
        Me.picBills_Cancel.Name = "picBills_Cancel"
        Me.picBills_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picBills_Cancel.TabIndex = 121
        Me.picBills_Cancel.TabStop = False
        '
        'btnBills_Add
        '
        Me.btnBills_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnBills_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBills_Add.Location = New System.Drawing.Point(26, 459)
        Me.btnBills_Add.Name = "btnBills_Add"
        Me.btnBills_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Add.TabIndex = 1
        Me.btnBills_Add.TabStop = False
        Me.btnBills_Add.Text = "Add"
        Me.btnBills_Add.UseVisualStyleBackColor = True
        '
        'lblBills_Title
        '
        Me.lblBills_Title.AutoSize = True
        Me.lblBills_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblBills_Title.Name = "lblBills_Title"
        Me.lblBills_Title.Size = New System.Drawing.Size(64, 32)
        Me.lblBills_Title.TabIndex = 67
        Me.lblBills_Title.Text = "Bills"
        '
        'pnlDTIRatio
        '
        Me.pnlDTIRatio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_BackToHelp)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_TotalIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_AnnualIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_TotalBills)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_AnnualBills)
        Me.pnlDTIRatio.Controls.Add(Me.picDTI_Icon)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_Print)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_BackToBudget)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_CopyPage)
        Me.pnlDTIRatio.Controls.Add(Me.lvwDTI_MonthlyBills)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_AddIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_Value)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_AddBill)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_DebtToIncomeRatio)
        Me.pnlDTIRatio.Controls.Add(Me.lvwDTI_GrossMonthlyIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_GrossMonthlyIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_MonthlyBils)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_Title)
        Me.pnlDTIRatio.Location = New System.Drawing.Point(686, 6)
        Me.pnlDTIRatio.Name = "pnlDTIRatio"
        Me.pnlDTIRatio.Size = New System.Drawing.Size(159, 370)
        Me.pnlDTIRatio.TabIndex = 41
        '
        'lblDTI_BackToHelp
        '
        Me.lblDTI_BackToHelp.AutoSize = True
        Me.lblDTI_BackToHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDTI_BackToHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_BackToHelp.Location = New System.Drawing.Point(131, 5)
        Me.lblDTI_BackToHelp.Name = "lblDTI_BackToHelp"
        Me.lblDTI_BackToHelp.Size = New System.Drawing.Size(64, 15)
        Me.lblDTI_BackToHelp.TabIndex = 202
        Me.lblDTI_BackToHelp.Text = "Help page"
        '
        'lblDTI_TotalIncome
        '
        Me.lblDTI_TotalIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_TotalIncome.Location = New System.Drawing.Point(879, 151)
        Me.lblDTI_TotalIncome.Name = "lblDTI_TotalIncome"
        Me.lblDTI_TotalIncome.Size = New System.Drawing.Size(143, 19)
        Me.lblDTI_TotalIncome.TabIndex = 201
        Me.lblDTI_TotalIncome.Text = ".00"
        Me.lblDTI_TotalIncome.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDTI_AnnualIncome
        '
        Me.lblDTI_AnnualIncome.AutoSize = True
        Me.lblDTI_AnnualIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_AnnualIncome.Location = New System.Drawing.Point(693, 151)
        Me.lblDTI_AnnualIncome.Name = "lblDTI_AnnualIncome"
        Me.lblDTI_AnnualIncome.Size = New System.Drawing.Size(124, 15)
        Me.lblDTI_AnnualIncome.TabIndex = 200
        Me.lblDTI_AnnualIncome.Text = "Annual gross income"
        '
        'lblDTI_TotalBills
        '
        Me.lblDTI_TotalBills.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_TotalBills.Location = New System.Drawing.Point(879, 126)
        Me.lblDTI_TotalBills.Name = "lblDTI_TotalBills"
        Me.lblDTI_TotalBills.Size = New System.Drawing.Size(143, 19)
        Me.lblDTI_TotalBills.TabIndex = 199
        Me.lblDTI_TotalBills.Text = ".00"
        Me.lblDTI_TotalBills.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDTI_AnnualBills
        '
        Me.lblDTI_AnnualBills.AutoSize = True
        Me.lblDTI_AnnualBills.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_AnnualBills.Location = New System.Drawing.Point(693, 126)
        Me.lblDTI_AnnualBills.Name = "lblDTI_AnnualBills"
        Me.lblDTI_AnnualBills.Size = New System.Drawing.Size(121, 15)
        Me.lblDTI_AnnualBills.TabIndex = 198
        Me.lblDTI_AnnualBills.Text = "Annual included bills"
        '
        'picDTI_Icon
        '
        Me.picDTI_Icon.Image = CType(resources.GetObject("picDTI_Icon.Image"), System.Drawing.Image)
        Me.picDTI_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picDTI_Icon.Name = "picDTI_Icon"
        Me.picDTI_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picDTI_Icon.TabIndex = 197
        Me.picDTI_Icon.TabStop = False
        '
        'btnDTI_Print
        '
        Me.btnDTI_Print.BackColor = System.Drawing.Color.White
        Me.btnDTI_Print.Location = New System.Drawing.Point(917, 20)
        Me.btnDTI_Print.Name = "btnDTI_Print"
        Me.btnDTI_Print.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_Print.TabIndex = 196
        Me.btnDTI_Print.TabStop = False
        Me.btnDTI_Print.Text = "Print"
        Me.btnDTI_Print.UseVisualStyleBackColor = False
        '
        'lblDTI_BackToBudget
        '
        Me.lblDTI_BackToBudget.AutoSize = True
        Me.lblDTI_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDTI_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblDTI_BackToBudget.Name = "lblDTI_BackToBudget"
        Me.lblDTI_BackToBudget.Size = New System.Drawing.Size(96, 15)
        Me.lblDTI_BackToBudget.TabIndex = 193
        Me.lblDTI_BackToBudget.Text = "Cash Plan page"
        '
        'btnDTI_CopyPage
        '
        Me.btnDTI_CopyPage.BackColor = System.Drawing.Color.White
        Me.btnDTI_CopyPage.Location = New System.Drawing.Point(810, 20)
        Me.btnDTI_CopyPage.Name = "btnDTI_CopyPage"
        Me.btnDTI_CopyPage.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_CopyPage.TabIndex = 192
        Me.btnDTI_CopyPage.TabStop = False
        Me.btnDTI_CopyPage.Text = "Copy page"
        Me.btnDTI_CopyPage.UseVisualStyleBackColor = False
        '
        'lvwDTI_MonthlyBills
        '
        Me.lvwDTI_MonthlyBills.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwDTI_MonthlyBills.BackColor = System.Drawing.Color.White
        Me.lvwDTI_MonthlyBills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvwDTI_MonthlyBills.FullRowSelect = True
        Me.lvwDTI_MonthlyBills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDTI_MonthlyBills.HideSelection = False
        Me.lvwDTI_MonthlyBills.Location = New System.Drawing.Point(23, 126)
        Me.lvwDTI_MonthlyBills.MultiSelect = False
        Me.lvwDTI_MonthlyBills.Name = "lvwDTI_MonthlyBills"
        Me.lvwDTI_MonthlyBills.Size = New System.Drawing.Size(326, 217)
        Me.lvwDTI_MonthlyBills.TabIndex = 191
        Me.lvwDTI_MonthlyBills.TabStop = False
        Me.lvwDTI_MonthlyBills.UseCompatibleStateImageBehavior = False
        Me.lvwDTI_MonthlyBills.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Description"
        Me.ColumnHeader18.Width = 206
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Amount"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader19.Width = 90
        '
        'btnDTI_AddIncome
        '
        Me.btnDTI_AddIncome.BackColor = System.Drawing.Color.White
        Me.btnDTI_AddIncome.Location = New System.Drawing.Point(581, 97)
        Me.btnDTI_AddIncome.Name = "btnDTI_AddIncome"
        Me.btnDTI_AddIncome.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_AddIncome.TabIndex = 190
        Me.btnDTI_AddIncome.TabStop = False
        Me.btnDTI_AddIncome.Text = "Add income"
        Me.btnDTI_AddIncome.UseVisualStyleBackColor = False
        '
        'lblDTI_Value
        '
        Me.lblDTI_Value.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_Value.Location = New System.Drawing.Point(879, 206)
        Me.lblDTI_Value.Name = "lblDTI_Value"
        Me.lblDTI_Value.Size = New System.Drawing.Size(143, 19)
        Me.lblDTI_Value.TabIndex = 177
        Me.lblDTI_Value.Text = "0%"
        Me.lblDTI_Value.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDTI_AddBill
        '
        Me.btnDTI_AddBill.BackColor = System.Drawing.Color.White
        Me.btnDTI_AddBill.Location = New System.Drawing.Point(249, 97)
        Me.btnDTI_AddBill.Name = "btnDTI_AddBill"
        Me.btnDTI_AddBill.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_AddBill.TabIndex = 180
        Me.btnDTI_AddBill.TabStop = False
        Me.btnDTI_AddBill.Text = "Add bill"
        Me.btnDTI_AddBill.UseVisualStyleBackColor = False
        '
        'lblDTI_DebtToIncomeRatio
        '
        Me.lblDTI_DebtToIncomeRatio.AutoSize = True
        Me.lblDTI_DebtToIncomeRatio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_DebtToIncomeRatio.Location = New System.Drawing.Point(693, 206)
        Me.lblDTI_DebtToIncomeRatio.Name = "lblDTI_DebtToIncomeRatio"
        Me.lblDTI_DebtToIncomeRatio.Size = New System.Drawing.Size(119, 15)
        Me.lblDTI_DebtToIncomeRatio.TabIndex = 174
        Me.lblDTI_DebtToIncomeRatio.Text = "Debt-to-income ratio"
        '
        'lvwDTI_GrossMonthlyIncome
        '
        Me.lvwDTI_GrossMonthlyIncome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwDTI_GrossMonthlyIncome.BackColor = System.Drawing.Color.White
        Me.lvwDTI_GrossMonthlyIncome.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23, Me.ColumnHeader24})
        Me.lvwDTI_GrossMonthlyIncome.FullRowSelect = True
        Me.lvwDTI_GrossMonthlyIncome.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDTI_GrossMonthlyIncome.HideSelection = False
        Me.lvwDTI_GrossMonthlyIncome.Location = New System.Drawing.Point(355, 126)
        Me.lvwDTI_GrossMonthlyIncome.MultiSelect = False
        Me.lvwDTI_GrossMonthlyIncome.Name = "lvwDTI_GrossMonthlyIncome"
        Me.lvwDTI_GrossMonthlyIncome.Size = New System.Drawing.Size(326, 217)
        Me.lvwDTI_GrossMonthlyIncome.TabIndex = 173
        Me.lvwDTI_GrossMonthlyIncome.TabStop = False
        Me.lvwDTI_GrossMonthlyIncome.UseCompatibleStateImageBehavior = False
        Me.lvwDTI_GrossMonthlyIncome.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Description"
        Me.ColumnHeader23.Width = 206
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Amount"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader24.Width = 90
        '
        'lblDTI_GrossMonthlyIncome
        '
        Me.lblDTI_GrossMonthlyIncome.AutoSize = True
        Me.lblDTI_GrossMonthlyIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_GrossMonthlyIncome.Location = New System.Drawing.Point(356, 109)
        Me.lblDTI_GrossMonthlyIncome.Name = "lblDTI_GrossMonthlyIncome"
        Me.lblDTI_GrossMonthlyIncome.Size = New System.Drawing.Size(131, 15)
        Me.lblDTI_GrossMonthlyIncome.TabIndex = 172
        Me.lblDTI_GrossMonthlyIncome.Text = "Gross monthly income"
        '
        'lblDTI_MonthlyBils
        '
        Me.lblDTI_MonthlyBils.AutoSize = True
        Me.lblDTI_MonthlyBils.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_MonthlyBils.Location = New System.Drawing.Point(23, 109)
        Me.lblDTI_MonthlyBils.Name = "lblDTI_MonthlyBils"
        Me.lblDTI_MonthlyBils.Size = New System.Drawing.Size(126, 15)
        Me.lblDTI_MonthlyBils.TabIndex = 170
        Me.lblDTI_MonthlyBils.Text = "Included monthly bills"
        '
        'lblDTI_Title
        '
        Me.lblDTI_Title.AutoSize = True
        Me.lblDTI_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblDTI_Title.Name = "lblDTI_Title"
        Me.lblDTI_Title.Size = New System.Drawing.Size(279, 32)
        Me.lblDTI_Title.TabIndex = 67
        Me.lblDTI_Title.Text = "Debt-To-Income Ratio"
        '
        'pnlSinkingFund
        '
        Me.pnlSinkingFund.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlSinkingFund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSinkingFund.Controls.Add(Me.picSinkingFunds_Icon)
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Reorder)
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Delete)
        Me.pnlSinkingFund.Controls.Add(Me.picSinkingFunds_Cancel)
        Me.pnlSinkingFund.Controls.Add(Me.grpSinkingFunds_Included)
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Add)
        Me.pnlSinkingFund.Controls.Add(Me.lblSpecialFocus_Title)
        Me.pnlSinkingFund.Location = New System.Drawing.Point(516, 71)
        Me.pnlSinkingFund.Name = "pnlSinkingFund"
        Me.pnlSinkingFund.Size = New System.Drawing.Size(164, 454)
        Me.pnlSinkingFund.TabIndex = 35
        '
        'picSinkingFunds_Icon
        '
        Me.picSinkingFunds_Icon.Image = CType(resources.GetObject("picSinkingFunds_Icon.Image"), System.Drawing.Image)
        Me.picSinkingFunds_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picSinkingFunds_Icon.Name = "picSinkingFunds_Icon"
        Me.picSinkingFunds_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picSinkingFunds_Icon.TabIndex = 196
        Me.picSinkingFunds_Icon.TabStop = False
        '
        'btnSF_Reorder
        '
        Me.btnSF_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Reorder.Location = New System.Drawing.Point(206, 419)
        Me.btnSF_Reorder.Name = "btnSF_Reorder"
        Me.btnSF_Reorder.Size = New System.Drawing.Size(129, 23)
        Me.btnSF_Reorder.TabIndex = 123
        Me.btnSF_Reorder.TabStop = False
        Me.btnSF_Reorder.Text = "Reorder sinking funds"
        Me.btnSF_Reorder.UseVisualStyleBackColor = True
        '
        'btnSF_Delete
        '
        Me.btnSF_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Delete.Location = New System.Drawing.Point(116, 419)
        Me.btnSF_Delete.Name = "btnSF_Delete"
        Me.btnSF_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnSF_Delete.TabIndex = 122
        Me.btnSF_Delete.TabStop = False
        Me.btnSF_Delete.Text = "Delete"
        Me.btnSF_Delete.UseVisualStyleBackColor = True
        '
        'picSinkingFunds_Cancel
        '
        Me.picSinkingFunds_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSinkingFunds_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSinkingFunds_Cancel.Image = CType(resources.GetObject("picSinkingFunds_Cancel.Image"), System.Drawing.Image)
        Me.picSinkingFunds_Cancel.Location = New System.Drawing.Point(122, 12)
        Me.picSinkingFunds_Cancel.Name = "picSinkingFunds_Cancel"
        Me.picSinkingFunds_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picSinkingFunds_Cancel.TabIndex = 121
        Me.picSinkingFunds_Cancel.TabStop = False
        '
        'grpSinkingFunds_Included
        '
        Me.grpSinkingFunds_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpSinkingFunds_Included.Controls.Add(Me.lvwSF_Items)
        Me.grpSinkingFunds_Included.Controls.Add(Me.lblSinkingFunds_Toggle)
        Me.grpSinkingFunds_Included.Location = New System.Drawing.Point(26, 84)
        Me.grpSinkingFunds_Included.Name = "grpSinkingFunds_Included"
        Me.grpSinkingFunds_Included.Size = New System.Drawing.Size(351, 329)
        Me.grpSinkingFunds_Included.TabIndex = 0
        Me.grpSinkingFunds_Included.TabStop = False
        '
        'lvwSF_Items
        '
        Me.lvwSF_Items.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSF_Items.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSF_Items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrSF_Name, Me.chdrSF_Included, Me.chdrSF_Bal})
        Me.lvwSF_Items.FullRowSelect = True
        Me.lvwSF_Items.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSF_Items.HideSelection = False
        Me.lvwSF_Items.Location = New System.Drawing.Point(6, 11)
        Me.lvwSF_Items.MultiSelect = False
        Me.lvwSF_Items.Name = "lvwSF_Items"
        Me.lvwSF_Items.Size = New System.Drawing.Size(339, 289)
        Me.lvwSF_Items.TabIndex = 128
        Me.lvwSF_Items.TabStop = False
        Me.lvwSF_Items.UseCompatibleStateImageBehavior = False
        Me.lvwSF_Items.View = System.Windows.Forms.View.Details
        '
        'chdrSF_Name
        '
        Me.chdrSF_Name.Text = ""
        Me.chdrSF_Name.Width = 170
        '
        'chdrSF_Included
        '
        Me.chdrSF_Included.Text = "Included"
        Me.chdrSF_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrSF_Included.Width = 57
        '
        'chdrSF_Bal
        '
        Me.chdrSF_Bal.Text = "Ledger Bal"
        Me.chdrSF_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSF_Bal.Width = 90
        '
        'lblSinkingFunds_Toggle
        '
        Me.lblSinkingFunds_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSinkingFunds_Toggle.AutoSize = True
        Me.lblSinkingFunds_Toggle.BackColor = System.Drawing.Color.Transparent
        Me.lblSinkingFunds_Toggle.Location = New System.Drawing.Point(6, 308)
        Me.lblSinkingFunds_Toggle.Name = "lblSinkingFunds_Toggle"
        Me.lblSinkingFunds_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblSinkingFunds_Toggle.TabIndex = 127
        Me.lblSinkingFunds_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'btnSF_Add
        '
        Me.btnSF_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Add.Location = New System.Drawing.Point(26, 419)
        Me.btnSF_Add.Name = "btnSF_Add"
        Me.btnSF_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnSF_Add.TabIndex = 1
        Me.btnSF_Add.TabStop = False
        Me.btnSF_Add.Text = "Add"
        Me.btnSF_Add.UseVisualStyleBackColor = True
        '
        'lblSpecialFocus_Title
        '
        Me.lblSpecialFocus_Title.AutoSize = True
        Me.lblSpecialFocus_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecialFocus_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblSpecialFocus_Title.Name = "lblSpecialFocus_Title"
        Me.lblSpecialFocus_Title.Size = New System.Drawing.Size(187, 32)
        Me.lblSpecialFocus_Title.TabIndex = 0
        Me.lblSpecialFocus_Title.Text = "Sinking Funds"
        '
        'pnlCreditCards
        '
        Me.pnlCreditCards.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlCreditCards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCreditCards.Controls.Add(Me.lnkCreditCards_ContactInfo)
        Me.pnlCreditCards.Controls.Add(Me.picCreditCards_Icon)
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Reorder)
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Delete)
        Me.pnlCreditCards.Controls.Add(Me.lnkCreditCards_Payments)
        Me.pnlCreditCards.Controls.Add(Me.picCreditCards_Cancel)
        Me.pnlCreditCards.Controls.Add(Me.grpCreditCards_Included)
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Add)
        Me.pnlCreditCards.Controls.Add(Me.lblCreditCards_Title)
        Me.pnlCreditCards.Location = New System.Drawing.Point(516, 6)
        Me.pnlCreditCards.Name = "pnlCreditCards"
        Me.pnlCreditCards.Size = New System.Drawing.Size(164, 496)
        Me.pnlCreditCards.TabIndex = 34
        '
        'lnkCreditCards_ContactInfo
        '
        Me.lnkCreditCards_ContactInfo.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_ContactInfo.AutoSize = True
        Me.lnkCreditCards_ContactInfo.Enabled = False
        Me.lnkCreditCards_ContactInfo.LinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_ContactInfo.Location = New System.Drawing.Point(21, 507)
        Me.lnkCreditCards_ContactInfo.Name = "lnkCreditCards_ContactInfo"
        Me.lnkCreditCards_ContactInfo.Size = New System.Drawing.Size(64, 13)
        Me.lnkCreditCards_ContactInfo.TabIndex = 197
        Me.lnkCreditCards_ContactInfo.TabStop = True
        Me.lnkCreditCards_ContactInfo.Text = "Contact info"
        Me.lnkCreditCards_ContactInfo.VisitedLinkColor = System.Drawing.Color.Black
        '
        'picCreditCards_Icon
        '
        Me.picCreditCards_Icon.Image = CType(resources.GetObject("picCreditCards_Icon.Image"), System.Drawing.Image)
        Me.picCreditCards_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picCreditCards_Icon.Name = "picCreditCards_Icon"
        Me.picCreditCards_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picCreditCards_Icon.TabIndex = 196
        Me.picCreditCards_Icon.TabStop = False
        '
        'btnCreditCards_Reorder
        '
        Me.btnCreditCards_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Reorder.Location = New System.Drawing.Point(204, 419)
        Me.btnCreditCards_Reorder.Name = "btnCreditCards_Reorder"
        Me.btnCreditCards_Reorder.Size = New System.Drawing.Size(125, 23)
        Me.btnCreditCards_Reorder.TabIndex = 125
        Me.btnCreditCards_Reorder.TabStop = False
        Me.btnCreditCards_Reorder.Text = "Reorder credit cards"
        Me.btnCreditCards_Reorder.UseVisualStyleBackColor = True
        '
        'btnCreditCards_Delete
        '
        Me.btnCreditCards_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Delete.Location = New System.Drawing.Point(114, 419)
        Me.btnCreditCards_Delete.Name = "btnCreditCards_Delete"
        Me.btnCreditCards_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnCreditCards_Delete.TabIndex = 124
        Me.btnCreditCards_Delete.TabStop = False
        Me.btnCreditCards_Delete.Text = "Delete"
        Me.btnCreditCards_Delete.UseVisualStyleBackColor = True
        '
        'lnkCreditCards_Payments
        '
        Me.lnkCreditCards_Payments.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_Payments.AutoSize = True
        Me.lnkCreditCards_Payments.LinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_Payments.Location = New System.Drawing.Point(21, 475)
        Me.lnkCreditCards_Payments.Name = "lnkCreditCards_Payments"
        Me.lnkCreditCards_Payments.Size = New System.Drawing.Size(108, 13)
        Me.lnkCreditCards_Payments.TabIndex = 123
        Me.lnkCreditCards_Payments.TabStop = True
        Me.lnkCreditCards_Payments.Text = "Credit Card Payments"
        Me.lnkCreditCards_Payments.VisitedLinkColor = System.Drawing.Color.Black
        '
        'picCreditCards_Cancel
        '
        Me.picCreditCards_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCreditCards_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCreditCards_Cancel.Image = CType(resources.GetObject("picCreditCards_Cancel.Image"), System.Drawing.Image)
        Me.picCreditCards_Cancel.Location = New System.Drawing.Point(124, 12)
        Me.picCreditCards_Cancel.Name = "picCreditCards_Cancel"
        Me.picCreditCards_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picCreditCards_Cancel.TabIndex = 122
        Me.picCreditCards_Cancel.TabStop = False
        '
        'grpCreditCards_Included
        '
        Me.grpCreditCards_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpCreditCards_Included.Controls.Add(Me.lblDoubleClick)
        Me.grpCreditCards_Included.Controls.Add(Me.lvwCreditCards_Cards)
        Me.grpCreditCards_Included.Location = New System.Drawing.Point(25, 84)
        Me.grpCreditCards_Included.Name = "grpCreditCards_Included"
        Me.grpCreditCards_Included.Size = New System.Drawing.Size(398, 329)
        Me.grpCreditCards_Included.TabIndex = 0
        Me.grpCreditCards_Included.TabStop = False
        '
        'lblDoubleClick
        '
        Me.lblDoubleClick.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDoubleClick.AutoSize = True
        Me.lblDoubleClick.Location = New System.Drawing.Point(6, 308)
        Me.lblDoubleClick.Name = "lblDoubleClick"
        Me.lblDoubleClick.Size = New System.Drawing.Size(216, 13)
        Me.lblDoubleClick.TabIndex = 127
        Me.lblDoubleClick.Text = "Double-click for Included. Right-click to edit."
        '
        'lvwCreditCards_Cards
        '
        Me.lvwCreditCards_Cards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCreditCards_Cards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCreditCards_Cards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCreditCards_Name, Me.chdrCreditCards_Active, Me.chdrCreditCards_Map, Me.chdrCreditCards_Bal})
        Me.lvwCreditCards_Cards.FullRowSelect = True
        Me.lvwCreditCards_Cards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCreditCards_Cards.HideSelection = False
        Me.lvwCreditCards_Cards.Location = New System.Drawing.Point(6, 14)
        Me.lvwCreditCards_Cards.MultiSelect = False
        Me.lvwCreditCards_Cards.Name = "lvwCreditCards_Cards"
        Me.lvwCreditCards_Cards.Size = New System.Drawing.Size(385, 291)
        Me.lvwCreditCards_Cards.TabIndex = 100
        Me.lvwCreditCards_Cards.TabStop = False
        Me.lvwCreditCards_Cards.UseCompatibleStateImageBehavior = False
        Me.lvwCreditCards_Cards.View = System.Windows.Forms.View.Details
        '
        'chdrCreditCards_Name
        '
        Me.chdrCreditCards_Name.Text = ""
        Me.chdrCreditCards_Name.Width = 161
        '
        'chdrCreditCards_Active
        '
        Me.chdrCreditCards_Active.Text = "Included"
        Me.chdrCreditCards_Active.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCreditCards_Active.Width = 58
        '
        'chdrCreditCards_Map
        '
        Me.chdrCreditCards_Map.Text = "Map"
        Me.chdrCreditCards_Map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCreditCards_Map.Width = 58
        '
        'chdrCreditCards_Bal
        '
        Me.chdrCreditCards_Bal.Text = "Ledger Bal"
        Me.chdrCreditCards_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCards_Bal.Width = 90
        '
        'btnCreditCards_Add
        '
        Me.btnCreditCards_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Add.Location = New System.Drawing.Point(24, 419)
        Me.btnCreditCards_Add.Name = "btnCreditCards_Add"
        Me.btnCreditCards_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnCreditCards_Add.TabIndex = 1
        Me.btnCreditCards_Add.TabStop = False
        Me.btnCreditCards_Add.Text = "Add"
        Me.btnCreditCards_Add.UseVisualStyleBackColor = True
        '
        'lblCreditCards_Title
        '
        Me.lblCreditCards_Title.AutoSize = True
        Me.lblCreditCards_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditCards_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblCreditCards_Title.Name = "lblCreditCards_Title"
        Me.lblCreditCards_Title.Size = New System.Drawing.Size(168, 32)
        Me.lblCreditCards_Title.TabIndex = 67
        Me.lblCreditCards_Title.Text = "Credit Cards"
        '
        'pnlAllowance
        '
        Me.pnlAllowance.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlAllowance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Preview)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Ledger)
        Me.pnlAllowance.Controls.Add(Me.picAllowance_Icon)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Get)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Edit)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Balance)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Bal)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_Included)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Included)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_SetAsideOn)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_WeeksBetweenGets)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_GetWeekday)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_SetAsideOn)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_WeeksBetween)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_GetWeekday)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Setup)
        Me.pnlAllowance.Controls.Add(Me.picAllowance_Cancel)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Title)
        Me.pnlAllowance.Location = New System.Drawing.Point(345, 75)
        Me.pnlAllowance.Name = "pnlAllowance"
        Me.pnlAllowance.Size = New System.Drawing.Size(165, 329)
        Me.pnlAllowance.TabIndex = 42
        '
        'btnAllowance_Preview
        '
        Me.btnAllowance_Preview.Location = New System.Drawing.Point(116, 305)
        Me.btnAllowance_Preview.Name = "btnAllowance_Preview"
        Me.btnAllowance_Preview.Size = New System.Drawing.Size(84, 23)
        Me.btnAllowance_Preview.TabIndex = 198
        Me.btnAllowance_Preview.TabStop = False
        Me.btnAllowance_Preview.Text = "Preview"
        Me.btnAllowance_Preview.UseVisualStyleBackColor = True
        '
        'btnAllowance_Ledger
        '
        Me.btnAllowance_Ledger.AccessibleDescription = ""
        Me.btnAllowance_Ledger.Location = New System.Drawing.Point(26, 305)
        Me.btnAllowance_Ledger.Name = "btnAllowance_Ledger"
        Me.btnAllowance_Ledger.Size = New System.Drawing.Size(84, 23)
        Me.btnAllowance_Ledger.TabIndex = 197
        Me.btnAllowance_Ledger.TabStop = False
        Me.btnAllowance_Ledger.Text = "Ledger"
        Me.btnAllowance_Ledger.UseVisualStyleBackColor = True
        '
        'picAllowance_Icon
        '
        Me.picAllowance_Icon.Image = CType(resources.GetObject("picAllowance_Icon.Image"), System.Drawing.Image)
        Me.picAllowance_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picAllowance_Icon.Name = "picAllowance_Icon"
        Me.picAllowance_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picAllowance_Icon.TabIndex = 196
        Me.picAllowance_Icon.TabStop = False
        '
        'btnAllowance_Get
        '
        Me.btnAllowance_Get.Location = New System.Drawing.Point(225, 251)
        Me.btnAllowance_Get.Name = "btnAllowance_Get"
        Me.btnAllowance_Get.Size = New System.Drawing.Size(75, 23)
        Me.btnAllowance_Get.TabIndex = 3
        Me.btnAllowance_Get.TabStop = False
        Me.btnAllowance_Get.Text = "Get"
        Me.btnAllowance_Get.UseVisualStyleBackColor = True
        '
        'btnAllowance_Edit
        '
        Me.btnAllowance_Edit.Location = New System.Drawing.Point(225, 94)
        Me.btnAllowance_Edit.Name = "btnAllowance_Edit"
        Me.btnAllowance_Edit.Size = New System.Drawing.Size(75, 23)
        Me.btnAllowance_Edit.TabIndex = 2
        Me.btnAllowance_Edit.TabStop = False
        Me.btnAllowance_Edit.Text = "Edit"
        Me.btnAllowance_Edit.UseVisualStyleBackColor = True
        '
        'lblAllowance_Balance
        '
        Me.lblAllowance_Balance.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Balance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Balance.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Balance.Location = New System.Drawing.Point(86, 252)
        Me.lblAllowance_Balance.Name = "lblAllowance_Balance"
        Me.lblAllowance_Balance.Size = New System.Drawing.Size(122, 20)
        Me.lblAllowance_Balance.TabIndex = 138
        Me.lblAllowance_Balance.Text = "0.0"
        Me.lblAllowance_Balance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAllowance_Bal
        '
        Me.lblAllowance_Bal.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Bal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Bal.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Bal.Location = New System.Drawing.Point(23, 252)
        Me.lblAllowance_Bal.Name = "lblAllowance_Bal"
        Me.lblAllowance_Bal.Size = New System.Drawing.Size(66, 20)
        Me.lblAllowance_Bal.TabIndex = 137
        Me.lblAllowance_Bal.Text = "Balance"
        '
        'txtAllowance_Included
        '
        Me.txtAllowance_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_Included.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_Included.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_Included.Location = New System.Drawing.Point(166, 199)
        Me.txtAllowance_Included.Name = "txtAllowance_Included"
        Me.txtAllowance_Included.ReadOnly = True
        Me.txtAllowance_Included.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_Included.TabIndex = 136
        Me.txtAllowance_Included.TabStop = False
        Me.txtAllowance_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllowance_Included
        '
        Me.lblAllowance_Included.AutoSize = True
        Me.lblAllowance_Included.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Included.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Included.Location = New System.Drawing.Point(38, 201)
        Me.lblAllowance_Included.Name = "lblAllowance_Included"
        Me.lblAllowance_Included.Size = New System.Drawing.Size(54, 15)
        Me.lblAllowance_Included.TabIndex = 135
        Me.lblAllowance_Included.Text = "Included"
        '
        'txtAllowance_SetAsideOn
        '
        Me.txtAllowance_SetAsideOn.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_SetAsideOn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_SetAsideOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_SetAsideOn.Location = New System.Drawing.Point(148, 173)
        Me.txtAllowance_SetAsideOn.Name = "txtAllowance_SetAsideOn"
        Me.txtAllowance_SetAsideOn.ReadOnly = True
        Me.txtAllowance_SetAsideOn.Size = New System.Drawing.Size(56, 14)
        Me.txtAllowance_SetAsideOn.TabIndex = 134
        Me.txtAllowance_SetAsideOn.TabStop = False
        Me.txtAllowance_SetAsideOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAllowance_WeeksBetweenGets
        '
        Me.txtAllowance_WeeksBetweenGets.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_WeeksBetweenGets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_WeeksBetweenGets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_WeeksBetweenGets.Location = New System.Drawing.Point(166, 147)
        Me.txtAllowance_WeeksBetweenGets.Name = "txtAllowance_WeeksBetweenGets"
        Me.txtAllowance_WeeksBetweenGets.ReadOnly = True
        Me.txtAllowance_WeeksBetweenGets.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_WeeksBetweenGets.TabIndex = 133
        Me.txtAllowance_WeeksBetweenGets.TabStop = False
        Me.txtAllowance_WeeksBetweenGets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAllowance_GetWeekday
        '
        Me.txtAllowance_GetWeekday.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_GetWeekday.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_GetWeekday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_GetWeekday.Location = New System.Drawing.Point(166, 121)
        Me.txtAllowance_GetWeekday.Name = "txtAllowance_GetWeekday"
        Me.txtAllowance_GetWeekday.ReadOnly = True
        Me.txtAllowance_GetWeekday.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_GetWeekday.TabIndex = 132
        Me.txtAllowance_GetWeekday.TabStop = False
        Me.txtAllowance_GetWeekday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllowance_SetAsideOn
        '
        Me.lblAllowance_SetAsideOn.AutoSize = True
        Me.lblAllowance_SetAsideOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_SetAsideOn.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_SetAsideOn.Location = New System.Drawing.Point(38, 175)
        Me.lblAllowance_SetAsideOn.Name = "lblAllowance_SetAsideOn"
        Me.lblAllowance_SetAsideOn.Size = New System.Drawing.Size(75, 15)
        Me.lblAllowance_SetAsideOn.TabIndex = 131
        Me.lblAllowance_SetAsideOn.Text = "Set aside on"
        '
        'lblAllowance_WeeksBetween
        '
        Me.lblAllowance_WeeksBetween.AutoSize = True
        Me.lblAllowance_WeeksBetween.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_WeeksBetween.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_WeeksBetween.Location = New System.Drawing.Point(37, 149)
        Me.lblAllowance_WeeksBetween.Name = "lblAllowance_WeeksBetween"
        Me.lblAllowance_WeeksBetween.Size = New System.Drawing.Size(120, 15)
        Me.lblAllowance_WeeksBetween.TabIndex = 130
        Me.lblAllowance_WeeksBetween.Text = "Weeks between gets"
        '
        'lblAllowance_GetWeekday
        '
        Me.lblAllowance_GetWeekday.AutoSize = True
        Me.lblAllowance_GetWeekday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_GetWeekday.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_GetWeekday.Location = New System.Drawing.Point(38, 123)
        Me.lblAllowance_GetWeekday.Name = "lblAllowance_GetWeekday"
        Me.lblAllowance_GetWeekday.Size = New System.Drawing.Size(77, 15)
        Me.lblAllowance_GetWeekday.TabIndex = 129
        Me.lblAllowance_GetWeekday.Text = "Get weekday"
        '
        'lblAllowance_Setup
        '
        Me.lblAllowance_Setup.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Setup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Setup.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Setup.Location = New System.Drawing.Point(23, 97)
        Me.lblAllowance_Setup.Name = "lblAllowance_Setup"
        Me.lblAllowance_Setup.Size = New System.Drawing.Size(86, 20)
        Me.lblAllowance_Setup.TabIndex = 128
        Me.lblAllowance_Setup.Text = "Setup"
        '
        'picAllowance_Cancel
        '
        Me.picAllowance_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAllowance_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAllowance_Cancel.Image = CType(resources.GetObject("picAllowance_Cancel.Image"), System.Drawing.Image)
        Me.picAllowance_Cancel.Location = New System.Drawing.Point(125, 12)
        Me.picAllowance_Cancel.Name = "picAllowance_Cancel"
        Me.picAllowance_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picAllowance_Cancel.TabIndex = 120
        Me.picAllowance_Cancel.TabStop = False
        '
        'lblAllowance_Title
        '
        Me.lblAllowance_Title.AutoSize = True
        Me.lblAllowance_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblAllowance_Title.Name = "lblAllowance_Title"
        Me.lblAllowance_Title.Size = New System.Drawing.Size(137, 32)
        Me.lblAllowance_Title.TabIndex = 67
        Me.lblAllowance_Title.Text = "Allowance"
        '
        'pnlIncome
        '
        Me.pnlIncome.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncome.Controls.Add(Me.picIncome_Icon)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Reorder)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Delete)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Clone)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Add)
        Me.pnlIncome.Controls.Add(Me.grpIncomes_Included)
        Me.pnlIncome.Controls.Add(Me.picIncomes_Cancel)
    End Sub

End Class
