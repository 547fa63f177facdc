<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DebtPayoffPlan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DebtPayoffPlan))
        Me.lblCurrentBalance = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.chkShowDates = New System.Windows.Forms.CheckBox()
        Me.dtpFirstPayment = New System.Windows.Forms.DateTimePicker()
        Me.lblFirstPayment = New System.Windows.Forms.Label()
        Me.tabMethod = New System.Windows.Forms.TabControl()
        Me.tpgAmount = New System.Windows.Forms.TabPage()
        Me.lblPaymentAmount = New System.Windows.Forms.Label()
        Me.lblRemainingBalance = New System.Windows.Forms.Label()
        Me.txtResultingRemainingBalance = New System.Windows.Forms.TextBox()
        Me.lblPaymentsTop = New System.Windows.Forms.Label()
        Me.txtResultingNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.lblResultsIn = New System.Windows.Forms.Label()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.tpgMonths = New System.Windows.Forms.TabPage()
        Me.lblMakingPayments = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.txtResultingPayment = New System.Windows.Forms.TextBox()
        Me.lblPaymentsBottom = New System.Windows.Forms.Label()
        Me.txtNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.lblBasis = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwSchedule = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPaymentNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPayment = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPrinciple = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrInterest = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.picExport_Tab = New System.Windows.Forms.PictureBox()
        Me.picExport_Comma = New System.Windows.Forms.PictureBox()
        Me.tabMethod.SuspendLayout()
        Me.tpgAmount.SuspendLayout()
        Me.tpgMonths.SuspendLayout()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExport_Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExport_Comma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCurrentBalance
        '
        Me.lblCurrentBalance.AutoSize = True
        Me.lblCurrentBalance.Location = New System.Drawing.Point(11, 50)
        Me.lblCurrentBalance.Name = "lblCurrentBalance"
        Me.lblCurrentBalance.Size = New System.Drawing.Size(82, 13)
        Me.lblCurrentBalance.TabIndex = 15
        Me.lblCurrentBalance.Text = "Current balance"
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(134, 73)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(100, 20)
        Me.txtRate.TabIndex = 2
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Location = New System.Drawing.Point(11, 76)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(63, 13)
        Me.lblInterestRate.TabIndex = 19
        Me.lblInterestRate.Text = "Interest rate"
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(234, 76)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 20
        Me.lblPercent.Text = "%"
        '
        'txtBalance
        '
        Me.txtBalance.Location = New System.Drawing.Point(134, 47)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(100, 20)
        Me.txtBalance.TabIndex = 1
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkShowDates
        '
        Me.chkShowDates.AutoSize = True
        Me.chkShowDates.Checked = True
        Me.chkShowDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowDates.Location = New System.Drawing.Point(240, 104)
        Me.chkShowDates.Name = "chkShowDates"
        Me.chkShowDates.Size = New System.Drawing.Size(103, 17)
        Me.chkShowDates.TabIndex = 4
        Me.chkShowDates.Text = "Show due dates"
        Me.chkShowDates.UseVisualStyleBackColor = True
        '
        'dtpFirstPayment
        '
        Me.dtpFirstPayment.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFirstPayment.Location = New System.Drawing.Point(134, 99)
        Me.dtpFirstPayment.Name = "dtpFirstPayment"
        Me.dtpFirstPayment.Size = New System.Drawing.Size(100, 20)
        Me.dtpFirstPayment.TabIndex = 3
        '
        'lblFirstPayment
        '
        Me.lblFirstPayment.AutoSize = True
        Me.lblFirstPayment.Location = New System.Drawing.Point(11, 103)
        Me.lblFirstPayment.Name = "lblFirstPayment"
        Me.lblFirstPayment.Size = New System.Drawing.Size(114, 13)
        Me.lblFirstPayment.TabIndex = 63
        Me.lblFirstPayment.Text = "First payment due date"
        '
        'tabMethod
        '
        Me.tabMethod.Controls.Add(Me.tpgAmount)
        Me.tabMethod.Controls.Add(Me.tpgMonths)
        Me.tabMethod.Location = New System.Drawing.Point(134, 142)
        Me.tabMethod.Name = "tabMethod"
        Me.tabMethod.SelectedIndex = 0
        Me.tabMethod.Size = New System.Drawing.Size(385, 139)
        Me.tabMethod.TabIndex = 5
        '
        'tpgAmount
        '
        Me.tpgAmount.Controls.Add(Me.lblPaymentAmount)
        Me.tpgAmount.Controls.Add(Me.lblRemainingBalance)
        Me.tpgAmount.Controls.Add(Me.txtResultingRemainingBalance)
        Me.tpgAmount.Controls.Add(Me.lblPaymentsTop)
        Me.tpgAmount.Controls.Add(Me.txtResultingNumberOfPayments)
        Me.tpgAmount.Controls.Add(Me.lblResultsIn)
        Me.tpgAmount.Controls.Add(Me.txtPayment)
        Me.tpgAmount.Location = New System.Drawing.Point(4, 22)
        Me.tpgAmount.Name = "tpgAmount"
        Me.tpgAmount.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgAmount.Size = New System.Drawing.Size(377, 113)
        Me.tpgAmount.TabIndex = 0
        Me.tpgAmount.Text = "Payment Amount"
        Me.tpgAmount.UseVisualStyleBackColor = True
        '
        'lblPaymentAmount
        '
        Me.lblPaymentAmount.AutoSize = True
        Me.lblPaymentAmount.Location = New System.Drawing.Point(19, 19)
        Me.lblPaymentAmount.Name = "lblPaymentAmount"
        Me.lblPaymentAmount.Size = New System.Drawing.Size(175, 13)
        Me.lblPaymentAmount.TabIndex = 55
        Me.lblPaymentAmount.Text = "A monthly payment in the amount of"
        '
        'lblRemainingBalance
        '
        Me.lblRemainingBalance.AutoSize = True
        Me.lblRemainingBalance.Location = New System.Drawing.Point(19, 71)
        Me.lblRemainingBalance.Name = "lblRemainingBalance"
        Me.lblRemainingBalance.Size = New System.Drawing.Size(129, 13)
        Me.lblRemainingBalance.TabIndex = 54
        Me.lblRemainingBalance.Text = "plus one residual payment"
        '
        'txtResultingRemainingBalance
        '
        Me.txtResultingRemainingBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingRemainingBalance.Location = New System.Drawing.Point(200, 71)
        Me.txtResultingRemainingBalance.Name = "txtResultingRemainingBalance"
        Me.txtResultingRemainingBalance.ReadOnly = True
        Me.txtResultingRemainingBalance.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingRemainingBalance.TabIndex = 2
        Me.txtResultingRemainingBalance.TabStop = False
        Me.txtResultingRemainingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResultingRemainingBalance.Visible = False
        '
        'lblPaymentsTop
        '
        Me.lblPaymentsTop.AutoSize = True
        Me.lblPaymentsTop.Location = New System.Drawing.Point(306, 45)
        Me.lblPaymentsTop.Name = "lblPaymentsTop"
        Me.lblPaymentsTop.Size = New System.Drawing.Size(52, 13)
        Me.lblPaymentsTop.TabIndex = 52
        Me.lblPaymentsTop.Text = "payments"
        '
        'txtResultingNumberOfPayments
        '
        Me.txtResultingNumberOfPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingNumberOfPayments.Location = New System.Drawing.Point(200, 45)
        Me.txtResultingNumberOfPayments.Name = "txtResultingNumberOfPayments"
        Me.txtResultingNumberOfPayments.ReadOnly = True
        Me.txtResultingNumberOfPayments.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingNumberOfPayments.TabIndex = 1
        Me.txtResultingNumberOfPayments.TabStop = False
        Me.txtResultingNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResultsIn
        '
        Me.lblResultsIn.AutoSize = True
        Me.lblResultsIn.Location = New System.Drawing.Point(19, 45)
        Me.lblResultsIn.Name = "lblResultsIn"
        Me.lblResultsIn.Size = New System.Drawing.Size(48, 13)
        Me.lblResultsIn.TabIndex = 50
        Me.lblResultsIn.Text = "results in"
        '
        'txtPayment
        '
        Me.txtPayment.Location = New System.Drawing.Point(200, 16)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.Size = New System.Drawing.Size(100, 20)
        Me.txtPayment.TabIndex = 0
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpgMonths
        '
        Me.tpgMonths.Controls.Add(Me.lblMakingPayments)
        Me.tpgMonths.Controls.Add(Me.lblMonths)
        Me.tpgMonths.Controls.Add(Me.txtResultingPayment)
        Me.tpgMonths.Controls.Add(Me.lblPaymentsBottom)
        Me.tpgMonths.Controls.Add(Me.txtNumberOfPayments)
        Me.tpgMonths.Location = New System.Drawing.Point(4, 22)
        Me.tpgMonths.Name = "tpgMonths"
        Me.tpgMonths.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgMonths.Size = New System.Drawing.Size(377, 113)
        Me.tpgMonths.TabIndex = 1
        Me.tpgMonths.Text = "Number Of Payments"
        Me.tpgMonths.UseVisualStyleBackColor = True
        '
        'lblMakingPayments
        '
        Me.lblMakingPayments.AutoSize = True
        Me.lblMakingPayments.Location = New System.Drawing.Point(19, 19)
        Me.lblMakingPayments.Name = "lblMakingPayments"
        Me.lblMakingPayments.Size = New System.Drawing.Size(107, 13)
        Me.lblMakingPayments.TabIndex = 40
        Me.lblMakingPayments.Text = "Monthly payments for"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(282, 21)
        Me.lblMonths.Name = "lblMonths"
        Me.lblMonths.Size = New System.Drawing.Size(41, 13)
        Me.lblMonths.TabIndex = 39
        Me.lblMonths.Text = "months"
        '
        'txtResultingPayment
        '
        Me.txtResultingPayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingPayment.Location = New System.Drawing.Point(176, 45)
        Me.txtResultingPayment.Name = "txtResultingPayment"
        Me.txtResultingPayment.ReadOnly = True
        Me.txtResultingPayment.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingPayment.TabIndex = 1
        Me.txtResultingPayment.TabStop = False
        Me.txtResultingPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaymentsBottom
        '
        Me.lblPaymentsBottom.AutoSize = True
        Me.lblPaymentsBottom.Location = New System.Drawing.Point(19, 45)
        Me.lblPaymentsBottom.Name = "lblPaymentsBottom"
        Me.lblPaymentsBottom.Size = New System.Drawing.Size(151, 13)
        Me.lblPaymentsBottom.TabIndex = 37
        Me.lblPaymentsBottom.Text = "results in a monthly payment of"
        '
        'txtNumberOfPayments
        '
        Me.txtNumberOfPayments.Location = New System.Drawing.Point(176, 16)
        Me.txtNumberOfPayments.Name = "txtNumberOfPayments"
        Me.txtNumberOfPayments.Size = New System.Drawing.Size(100, 20)
        Me.txtNumberOfPayments.TabIndex = 0
        Me.txtNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBasis
        '
        Me.lblBasis.Location = New System.Drawing.Point(12, 142)
        Me.lblBasis.Name = "lblBasis"
        Me.lblBasis.Size = New System.Drawing.Size(102, 35)
        Me.lblBasis.TabIndex = 65
        Me.lblBasis.Text = "Calculation method"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 24)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 67
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(134, 21)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(247, 20)
        Me.txtName.TabIndex = 0
        '
        'picCalculate
        '
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(525, 261)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 69
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'picPrint
        '
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(547, 261)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 124
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwSchedule
        '
        Me.lvwSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSchedule.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSchedule.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrPaymentNumber, Me.chdrDate, Me.chdrPayment, Me.chdrPrinciple, Me.chdrInterest, Me.chdrBalance})
        Me.lvwSchedule.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSchedule.FullRowSelect = True
        Me.lvwSchedule.HideSelection = False
        Me.lvwSchedule.Location = New System.Drawing.Point(15, 287)
        Me.lvwSchedule.Name = "lvwSchedule"
        Me.lvwSchedule.Size = New System.Drawing.Size(588, 255)
        Me.lvwSchedule.TabIndex = 66
        Me.lvwSchedule.TabStop = False
        Me.lvwSchedule.UseCompatibleStateImageBehavior = False
        Me.lvwSchedule.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrPaymentNumber
        '
        Me.chdrPaymentNumber.Text = "Number"
        Me.chdrPaymentNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Due Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 90
        '
        'chdrPayment
        '
        Me.chdrPayment.Text = "Payment"
        Me.chdrPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPayment.Width = 90
        '
        'chdrPrinciple
        '
        Me.chdrPrinciple.Text = "Principle"
        Me.chdrPrinciple.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPrinciple.Width = 90
        '
        'chdrInterest
        '
        Me.chdrInterest.Text = "Interest"
        Me.chdrInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrInterest.Width = 90
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'picExport_Tab
        '
        Me.picExport_Tab.BackColor = System.Drawing.Color.Transparent
        Me.picExport_Tab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExport_Tab.Image = CType(resources.GetObject("picExport_Tab.Image"), System.Drawing.Image)
        Me.picExport_Tab.Location = New System.Drawing.Point(591, 261)
        Me.picExport_Tab.Name = "picExport_Tab"
        Me.picExport_Tab.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Tab.TabIndex = 134
        Me.picExport_Tab.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picExport_Tab, "Export tab delimited")
        '
        'picExport_Comma
        '
        Me.picExport_Comma.BackColor = System.Drawing.Color.Transparent
        Me.picExport_Comma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExport_Comma.Image = CType(resources.GetObject("picExport_Comma.Image"), System.Drawing.Image)
        Me.picExport_Comma.Location = New System.Drawing.Point(569, 261)
        Me.picExport_Comma.Name = "picExport_Comma"
        Me.picExport_Comma.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Comma.TabIndex = 133
        Me.picExport_Comma.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picExport_Comma, "Export comma delimited")
        '
        'F_DebtPayoffPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(615, 572)
        Me.Controls.Add(Me.picExport_Tab)
        Me.Controls.Add(Me.picExport_Comma)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lvwSchedule)
        Me.Controls.Add(Me.lblBasis)
        Me.Controls.Add(Me.tabMethod)
        Me.Controls.Add(Me.chkShowDates)
        Me.Controls.Add(Me.dtpFirstPayment)
        Me.Controls.Add(Me.lblFirstPayment)
        Me.Controls.Add(Me.txtBalance)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblCurrentBalance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(421, 504)
        Me.Name = "F_DebtPayoffPlan"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debt Payoff Plan"
        Me.tabMethod.ResumeLayout(False)
        Me.tpgAmount.ResumeLayout(False)
        Me.tpgAmount.PerformLayout()
        Me.tpgMonths.ResumeLayout(False)
        Me.tpgMonths.PerformLayout()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExport_Tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExport_Comma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCurrentBalance As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents chkShowDates As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFirstPayment As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFirstPayment As System.Windows.Forms.Label
    Friend WithEvents tabMethod As System.Windows.Forms.TabControl
    Friend WithEvents tpgAmount As System.Windows.Forms.TabPage
    Friend WithEvents tpgMonths As System.Windows.Forms.TabPage
    Friend WithEvents lblPaymentAmount As System.Windows.Forms.Label
    Friend WithEvents lblRemainingBalance As System.Windows.Forms.Label
    Friend WithEvents txtResultingRemainingBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentsTop As System.Windows.Forms.Label
    Friend WithEvents txtResultingNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents lblResultsIn As System.Windows.Forms.Label
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblMakingPayments As System.Windows.Forms.Label
    Friend WithEvents lblMonths As System.Windows.Forms.Label
    Friend WithEvents txtResultingPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentsBottom As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents lblBasis As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaymentNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPayment As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lvwSchedule As C_FlashFreeListview
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents chdrPrinciple As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrInterest As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents picExport_Tab As PictureBox
    Friend WithEvents picExport_Comma As PictureBox
End Class
