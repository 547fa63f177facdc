Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAllowance_GetWeekday As System.Windows.Forms.Label
    Friend WithEvents lblAllowance_Setup As System.Windows.Forms.Label
    Friend WithEvents lblAllowance_Bal As System.Windows.Forms.Label
    Friend WithEvents lblAllowance_Balance As System.Windows.Forms.Label
    Friend WithEvents cmnuLA_CCs_LinkToSaving As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Reconcile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Amortize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picCheckingAccount_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents btnHubAccount_OtherDeposit As System.Windows.Forms.Button
    Friend WithEvents btnAllowance_Edit As System.Windows.Forms.Button
    Friend WithEvents btnAllowance_Get As System.Windows.Forms.Button
    Friend WithEvents lblMenuBar_BuyActivationCode As System.Windows.Forms.Label
    Friend WithEvents lblMenuBar_EnterActivationCode As System.Windows.Forms.Label
    Friend WithEvents lblMenuBar_CheckForUpdate As System.Windows.Forms.Label
    Friend WithEvents lnkCreditCards_Payments As System.Windows.Forms.LinkLabel
    Friend WithEvents cmnuLA_CCs_Edit_Activity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Edit_CreditCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Backup As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Restore As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Sep1 As ToolStripSeparator
    Friend WithEvents cmnuLA_Bills_Ledger As ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Ledger As ToolStripMenuItem
    Friend WithEvents cmnuLA_SF_Ledger As ToolStripMenuItem
    Friend WithEvents cmnuLA_Savings_Ledger As ToolStripMenuItem
    Friend WithEvents btnBalSht_CopyPage As Button
    Friend WithEvents btnDTI_CopyPage As Button
    Friend WithEvents mnuProjection_Budget As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Sep2 As ToolStripSeparator
    Friend WithEvents lblDTI_BackToBudget As Label
    Friend WithEvents lblBalSht_BackToBudget As Label
    Friend WithEvents lblCalculators_BackToBudget As Label
    Friend WithEvents lblContacts_BackToBudget As Label
    Friend WithEvents mnuProjection_Budget_ListAll As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_Bills As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_CreditCards As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_SinkingFunds As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_Savings As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_PayBills As ToolStripMenuItem
End Class
