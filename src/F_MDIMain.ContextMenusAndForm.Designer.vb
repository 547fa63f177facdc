Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        cmnuLAGrp_SF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuLAGrp_SF_Subtotal})
        cmnuLAGrp_SF.Name = "cmnuLAGrp_CreditCards"
        cmnuLAGrp_SF.Size = New System.Drawing.Size(241, 26)
        '
        'cmnuLAGrp_SF_Subtotal
        '
        cmnuLAGrp_SF_Subtotal.Name = "cmnuLAGrp_SF_Subtotal"
        cmnuLAGrp_SF_Subtotal.Size = New System.Drawing.Size(240, 22)
        cmnuLAGrp_SF_Subtotal.Text = "Subtotal sinking fund set asides"
        '
        'cmnuLAGrp_Bills
        '
        cmnuLAGrp_Bills.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuLAGrp_Bills_Subtotal})
        cmnuLAGrp_Bills.Name = "cmnuLAGrp_CreditCards"
        cmnuLAGrp_Bills.Size = New System.Drawing.Size(193, 26)
        '
        'cmnuLAGrp_Bills_Subtotal
        '
        cmnuLAGrp_Bills_Subtotal.Name = "cmnuLAGrp_Bills_Subtotal"
        cmnuLAGrp_Bills_Subtotal.Size = New System.Drawing.Size(192, 22)
        cmnuLAGrp_Bills_Subtotal.Text = "Subtotal blll payments"
        '
        'cmnuLAGrp_Savings
        '
        cmnuLAGrp_Savings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuLAGrp_Savings_Subtotal})
        cmnuLAGrp_Savings.Name = "cmnuLAGrp_CreditCards"
        cmnuLAGrp_Savings.Size = New System.Drawing.Size(209, 26)
        '
        'cmnuLAGrp_Savings_Subtotal
        '
        cmnuLAGrp_Savings_Subtotal.Name = "cmnuLAGrp_Savings_Subtotal"
        cmnuLAGrp_Savings_Subtotal.Size = New System.Drawing.Size(208, 22)
        cmnuLAGrp_Savings_Subtotal.Text = "Subtotal saving set asides"
        '
        'cmnuHelp_Contacts
        '
        cmnuHelp_Contacts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Contacts_GoTo})
        cmnuHelp_Contacts.Name = "cmnuHelp_Contacts"
        cmnuHelp_Contacts.Size = New System.Drawing.Size(183, 26)
        '
        'cmnuHelp_Contacts_GoTo
        '
        cmnuHelp_Contacts_GoTo.Name = "cmnuHelp_Contacts_GoTo"
        cmnuHelp_Contacts_GoTo.Size = New System.Drawing.Size(182, 22)
        cmnuHelp_Contacts_GoTo.Text = "Go to Contacts page"
        '
        'cmnuHelp_Calculators
        '
        cmnuHelp_Calculators.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Calculators_GoTo})
        cmnuHelp_Calculators.Name = "cmnuHelp_Calculators"
        cmnuHelp_Calculators.Size = New System.Drawing.Size(195, 26)
        '
        'cmnuHelp_Calculators_GoTo
        '
        cmnuHelp_Calculators_GoTo.Name = "cmnuHelp_Calculators_GoTo"
        cmnuHelp_Calculators_GoTo.Size = New System.Drawing.Size(194, 22)
        cmnuHelp_Calculators_GoTo.Text = "Go to Calculators page"
        '
        'cmnuHelp_Spreadsheet
        '
        cmnuHelp_Spreadsheet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Spreadsheet_GoTo})
        cmnuHelp_Spreadsheet.Name = "cmnuHelp_Spreadsheet"
        cmnuHelp_Spreadsheet.Size = New System.Drawing.Size(188, 26)
        '
        'cmnuHelp_Spreadsheet_GoTo
        '
        cmnuHelp_Spreadsheet_GoTo.Name = "cmnuHelp_Spreadsheet_GoTo"
        cmnuHelp_Spreadsheet_GoTo.Size = New System.Drawing.Size(187, 22)
        cmnuHelp_Spreadsheet_GoTo.Text = "Go to Cash Plan page"
        '
        'cmnuHelp_DTI
        '
        cmnuHelp_DTI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_DTI_GoTo})
        cmnuHelp_DTI.Name = "cmnuHelp_DTI"
        cmnuHelp_DTI.Size = New System.Drawing.Size(183, 26)
        '
        'cmnuHelp_DTI_GoTo
        '
        cmnuHelp_DTI_GoTo.Name = "cmnuHelp_DTI_GoTo"
        cmnuHelp_DTI_GoTo.Size = New System.Drawing.Size(182, 22)
        cmnuHelp_DTI_GoTo.Text = "Go to DTI Ratio page"
        '
        'cmnuHelp_NetWorth
        '
        cmnuHelp_NetWorth.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_NetWorth_GoTo})
        cmnuHelp_NetWorth.Name = "cmnuHelp_NetWorth"
        cmnuHelp_NetWorth.Size = New System.Drawing.Size(191, 26)
        '
        'cmnuHelp_NetWorth_GoTo
        '
        cmnuHelp_NetWorth_GoTo.Name = "cmnuHelp_NetWorth_GoTo"
        cmnuHelp_NetWorth_GoTo.Size = New System.Drawing.Size(190, 22)
        cmnuHelp_NetWorth_GoTo.Text = "Go to Net Worth page"
        '
        'cmnuHelp_Income
        '
        cmnuHelp_Income.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Income_OpenSlider})
        cmnuHelp_Income.Name = "cmnuHelp_Income"
        cmnuHelp_Income.Size = New System.Drawing.Size(178, 26)
        '
        'cmnuHelp_Income_OpenSlider
        '
        cmnuHelp_Income_OpenSlider.Name = "cmnuHelp_Income_OpenSlider"
        cmnuHelp_Income_OpenSlider.Size = New System.Drawing.Size(177, 22)
        cmnuHelp_Income_OpenSlider.Text = "Open Income slider"
        '
        'cmnuHelp_CheckingAccount
        '
        cmnuHelp_CheckingAccount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_CheckingAccount_OpenSlider})
        cmnuHelp_CheckingAccount.Name = "cmnuHelp_CheckingAccount"
        cmnuHelp_CheckingAccount.Size = New System.Drawing.Size(236, 26)
        '
        'cmnuHelp_CheckingAccount_OpenSlider
        '
        cmnuHelp_CheckingAccount_OpenSlider.Name = "cmnuHelp_CheckingAccount_OpenSlider"
        cmnuHelp_CheckingAccount_OpenSlider.Size = New System.Drawing.Size(235, 22)
        cmnuHelp_CheckingAccount_OpenSlider.Text = "Open Checking Account slider"
        '
        'cmnuHelp_Spending
        '
        cmnuHelp_Spending.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Spending_OpenSlider})
        cmnuHelp_Spending.Name = "cmnuHelp_Spending"
        cmnuHelp_Spending.Size = New System.Drawing.Size(193, 26)
        '
        'cmnuHelp_Spending_OpenSlider
        '
        cmnuHelp_Spending_OpenSlider.Name = "cmnuHelp_Spending_OpenSlider"
        cmnuHelp_Spending_OpenSlider.Size = New System.Drawing.Size(192, 22)
        cmnuHelp_Spending_OpenSlider.Text = "Open Allowance slider"
        '
        'cmnuHelp_Bills
        '
        cmnuHelp_Bills.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Bills_OpenSlider})
        cmnuHelp_Bills.Name = "cmnuHelp_Bills"
        cmnuHelp_Bills.Size = New System.Drawing.Size(159, 26)
        '
        'cmnuHelp_Bills_OpenSlider
        '
        cmnuHelp_Bills_OpenSlider.Name = "cmnuHelp_Bills_OpenSlider"
        cmnuHelp_Bills_OpenSlider.Size = New System.Drawing.Size(158, 22)
        cmnuHelp_Bills_OpenSlider.Text = "Open Bills slider"
        '
        'cmnuHelp_CreditCards
        '
        cmnuHelp_CreditCards.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_CreditCards_OpenSlider})
        cmnuHelp_CreditCards.Name = "cmnuHelp_CreditCards"
        cmnuHelp_CreditCards.Size = New System.Drawing.Size(203, 26)
        '
        'cmnuHelp_CreditCards_OpenSlider
        '
        cmnuHelp_CreditCards_OpenSlider.Name = "cmnuHelp_CreditCards_OpenSlider"
        cmnuHelp_CreditCards_OpenSlider.Size = New System.Drawing.Size(202, 22)
        cmnuHelp_CreditCards_OpenSlider.Text = "Open Credit Cards slider"
        '
        'cmnuHelp_SinkingFunds
        '
        cmnuHelp_SinkingFunds.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_SinkingFunds_OpenSlider})
        cmnuHelp_SinkingFunds.Name = "cmnuHelp_SinkingFunds"
        cmnuHelp_SinkingFunds.Size = New System.Drawing.Size(212, 26)
        '
        'cmnuHelp_SinkingFunds_OpenSlider
        '
        cmnuHelp_SinkingFunds_OpenSlider.Name = "cmnuHelp_SinkingFunds_OpenSlider"
        cmnuHelp_SinkingFunds_OpenSlider.Size = New System.Drawing.Size(211, 22)
        cmnuHelp_SinkingFunds_OpenSlider.Text = "Open Sinking Funds slider"
        '
        'cmnuHelp_Savings
        '
        cmnuHelp_Savings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_Savings_OpenSlider})
        cmnuHelp_Savings.Name = "cmnuHelp_Savings"
        cmnuHelp_Savings.Size = New System.Drawing.Size(178, 26)
        '
        'cmnuHelp_Savings_OpenSlider
        '
        cmnuHelp_Savings_OpenSlider.Name = "cmnuHelp_Savings_OpenSlider"
        cmnuHelp_Savings_OpenSlider.Size = New System.Drawing.Size(177, 22)
        cmnuHelp_Savings_OpenSlider.Text = "Open Savings slider"
        '
        'cmnuHelp_CashPlan
        '
        cmnuHelp_CashPlan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_CashPlan_GoToPage})
        cmnuHelp_CashPlan.Name = "cmnuHelp_CashPlan"
        cmnuHelp_CashPlan.Size = New System.Drawing.Size(188, 26)
        '
        'cmnuHelp_CashPlan_GoToPage
        '
        cmnuHelp_CashPlan_GoToPage.Name = "cmnuHelp_CashPlan_GoToPage"
        cmnuHelp_CashPlan_GoToPage.Size = New System.Drawing.Size(187, 22)
        cmnuHelp_CashPlan_GoToPage.Text = "Go to Cash Plan page"
        '
        'cmnuHelp_CashPlans
        '
        cmnuHelp_CashPlans.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmnuHelp_CashPlans_Open})
        cmnuHelp_CashPlans.Name = "cmnuHelp_CashPlans"
        cmnuHelp_CashPlans.Size = New System.Drawing.Size(209, 26)
        '
        'cmnuHelp_CashPlans_Open
        '
        cmnuHelp_CashPlans_Open.Name = "cmnuHelp_CashPlans_Open"
        cmnuHelp_CashPlans_Open.Size = New System.Drawing.Size(208, 22)
        cmnuHelp_CashPlans_Open.Text = "Open Cash Plans window"
        '
        'cmnuHelp_MoreInfo
        '
        cmnuHelp_MoreInfo.Name = "cmnuHelp_MoreInfo"
        cmnuHelp_MoreInfo.Size = New System.Drawing.Size(61, 4)
        '
        'F_MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 634)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1098, 673)
        Me.Name = "F_MDIMain"
        Me.Opacity = 0R
        Me.Text = "You Need A Cash Plan"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlCalculators.ResumeLayout(False)
        Me.pnlCalculators.PerformLayout()
        CType(Me.picCalculators_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCalculators_Links.ResumeLayout(False)
        Me.grpCalculators_Links.PerformLayout()
        Me.grpCalculators_Debt.ResumeLayout(False)
        Me.grpCalculators_Debt.PerformLayout()
        Me.grpCalculators_Saving.ResumeLayout(False)
        Me.grpCalculators_Income.ResumeLayout(False)
        Me.pnlSupport.ResumeLayout(False)
        Me.pnlSupport.PerformLayout()
        CType(Me.picHelp_Connect2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_Connect1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHelp_CashPlan.ResumeLayout(False)
        Me.grpHelp_CashPlanItems.ResumeLayout(False)
        CType(Me.picHelp_RightArrow6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_RightArrow5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_RightArrow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_RightArrow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_RightArrow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_RightArrow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContacts.ResumeLayout(False)
        Me.pnlContacts.PerformLayout()
        CType(Me.picContacts_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBalanceSheet.ResumeLayout(False)
        Me.pnlBalanceSheet.PerformLayout()
        CType(Me.picNetWorth_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBalSht_ClearHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSaving.ResumeLayout(False)
        Me.pnlSaving.PerformLayout()
        CType(Me.picSavings_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSavings_Included.ResumeLayout(False)
        Me.grpSavings_Included.PerformLayout()
        CType(Me.picSavings_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCheckingAccount.ResumeLayout(False)
        Me.pnlCheckingAccount.PerformLayout()
        CType(Me.picCheckingAccount_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheckingAccount_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBills.ResumeLayout(False)
        Me.pnlBills.PerformLayout()
        CType(Me.picBills_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBills_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDTIRatio.ResumeLayout(False)
        Me.pnlDTIRatio.PerformLayout()
        CType(Me.picDTI_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSinkingFund.ResumeLayout(False)
        Me.pnlSinkingFund.PerformLayout()
        CType(Me.picSinkingFunds_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSinkingFunds_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSinkingFunds_Included.ResumeLayout(False)
        Me.grpSinkingFunds_Included.PerformLayout()
        Me.pnlCreditCards.ResumeLayout(False)
        Me.pnlCreditCards.PerformLayout()
        CType(Me.picCreditCards_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCreditCards_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCreditCards_Included.ResumeLayout(False)
        Me.grpCreditCards_Included.PerformLayout()
        Me.pnlAllowance.ResumeLayout(False)
        Me.pnlAllowance.PerformLayout()
        CType(Me.picAllowance_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAllowance_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIncome.ResumeLayout(False)
        Me.pnlIncome.PerformLayout()
        CType(Me.picIncome_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIncomes_Included.ResumeLayout(False)
        Me.grpIncomes_Included.PerformLayout()
        CType(Me.picIncomes_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLookAhead.ResumeLayout(False)
        Me.pnlLookAhead.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuProjection_ButtonBar.ResumeLayout(False)
        Me.mnuProjection_ButtonBar.PerformLayout()
        Me.cmnuLA_Income.ResumeLayout(False)
        Me.cmnuLA_Bills.ResumeLayout(False)
        Me.cmnuLA_Savings.ResumeLayout(False)
        Me.cmnuBalSht.ResumeLayout(False)
        Me.cmnuLA_CreditCards.ResumeLayout(False)
        Me.cmnuLA_SF.ResumeLayout(False)
        Me.cmnuDTIRatio.ResumeLayout(False)
        Me.cmnuLAGrp_CreditCards_Sep1.ResumeLayout(False)
        Me.cmnuLAGrp_SF.ResumeLayout(False)
        Me.cmnuLAGrp_Bills.ResumeLayout(False)
        Me.cmnuLAGrp_Savings.ResumeLayout(False)
        Me.cmnuHelp_Contacts.ResumeLayout(False)
        Me.cmnuHelp_Calculators.ResumeLayout(False)
        Me.cmnuHelp_Spreadsheet.ResumeLayout(False)
        Me.cmnuHelp_DTI.ResumeLayout(False)
        Me.cmnuHelp_NetWorth.ResumeLayout(False)
        Me.cmnuHelp_Income.ResumeLayout(False)
        Me.cmnuHelp_CheckingAccount.ResumeLayout(False)
        Me.cmnuHelp_Spending.ResumeLayout(False)
        Me.cmnuHelp_Bills.ResumeLayout(False)
        Me.cmnuHelp_CreditCards.ResumeLayout(False)
        Me.cmnuHelp_SinkingFunds.ResumeLayout(False)
        Me.cmnuHelp_Savings.ResumeLayout(False)
        Me.cmnuHelp_CashPlan.ResumeLayout(False)
        Me.cmnuHelp_CashPlans.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
