Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuProjection_Budget_Charts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_Income As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_IncomeVsOutgo As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuProjection_Budget_Charts_IncomeVsExpenses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_SpendingMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_NetCashFlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_ChgInUnallBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo_Amts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Charts_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Charts_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Charts_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Spreadsheet_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBalSht_Print As System.Windows.Forms.Button
    Friend WithEvents mnuProjection_Spreadsheet_months As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picBalSht_ClearHistory As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnIncomes_Delete As System.Windows.Forms.Button
    Friend WithEvents btnIncomes_Clone As Button
End Class
