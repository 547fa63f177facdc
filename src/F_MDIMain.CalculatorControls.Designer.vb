Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnCalculators_SimpleInterest As Button
    Friend WithEvents btnCalculators_CompoundInterest As Button
    Friend WithEvents btnCalculators_SolveForN As Button
    Friend WithEvents btnCalculators_PaymentAnnuity As Button
    Friend WithEvents btnCalculators_GrowingAnnuity As Button
    Friend WithEvents btnCalculators_AnnuityOrdinaryDue As Button
    Friend WithEvents btnCalculators_AnnualPercentYield As Button
    Friend WithEvents grpCalculators_Links As GroupBox
    Friend WithEvents lblCalculators_RightClickToEdit As Label
    Friend WithEvents btnCalculators_LinkCopy As Button

    Friend WithEvents btnCalculators_LinkGo As Button
    Friend WithEvents lvwCalculators_Links As C_FlashFreeListview
    Friend WithEvents chdrName As ColumnHeader
    Friend WithEvents chdrURL As ColumnHeader
    Friend WithEvents btnCalculators_RemoveLink As Button
    Friend WithEvents btnCalculators_AddLink As Button

    '-------- Projection Budget X BudgetSpace Tools
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_Payments As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_ByOutgoCategory As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBills As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_DTI As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_NetWorth As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Sep3 As ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_PayBills_For As ToolStripMenuItem

    Friend WithEvents picCheckingAccount_Icon As PictureBox
    Friend WithEvents picIncome_Icon As PictureBox
    Friend WithEvents picBills_Icon As PictureBox
    Friend WithEvents picAllowance_Icon As PictureBox
    Friend WithEvents picCreditCards_Icon As PictureBox
    Friend WithEvents picSavings_Icon As PictureBox
    Friend WithEvents picSinkingFunds_Icon As PictureBox
    Friend WithEvents picNetWorth_Icon As PictureBox
    Friend WithEvents picDTI_Icon As PictureBox
    Friend WithEvents picCalculators_Icon As PictureBox
    Friend WithEvents picHelp_Icon As PictureBox
    Friend WithEvents picContacts_Icon As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents grpHelp_CashPlanItems As GroupBox
    Friend WithEvents picHelp_RightArrow4 As PictureBox
    Friend WithEvents picHelp_RightArrow1 As PictureBox
    Friend WithEvents btnHelp_Savings As Button
    Friend WithEvents btnHelp_SinkingFunds As Button
    Friend WithEvents btnHelp_Spending As Button
    Friend WithEvents btnHelp_Bills As Button
    Friend WithEvents btnHelp_CreditCards As Button
    Friend WithEvents btnHelp_CheckingAccount As Button
    Friend WithEvents btnHelp_Income As Button
End Class
