<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Amortize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Amortize))
        Me.btnApply = New System.Windows.Forms.Button()
        Me.lblCreditCard = New System.Windows.Forms.Label()
        Me.txtScheduledPayments = New System.Windows.Forms.TextBox()
        Me.lblSchedulePayments = New System.Windows.Forms.Label()
        Me.txtUncovered = New System.Windows.Forms.TextBox()
        Me.lblUncovered = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.grpAmount = New System.Windows.Forms.GroupBox()
        Me.lblRemainingBalance = New System.Windows.Forms.Label()
        Me.txtResultingRemainingBalance = New System.Windows.Forms.TextBox()
        Me.lblPaymentsTop = New System.Windows.Forms.Label()
        Me.txtResultingNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.lblResultsIn = New System.Windows.Forms.Label()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.rdoPayment = New System.Windows.Forms.RadioButton()
        Me.grpMonths = New System.Windows.Forms.GroupBox()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.txtResultingPayment = New System.Windows.Forms.TextBox()
        Me.lblPaymentsBottom = New System.Windows.Forms.Label()
        Me.txtNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.rdoNumberOfPayments = New System.Windows.Forms.RadioButton()
        Me.txtCreditCard = New System.Windows.Forms.TextBox()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAmount.SuspendLayout()
        Me.grpMonths.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnApply.Location = New System.Drawing.Point(313, 388)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 24)
        Me.btnApply.TabIndex = 4
        Me.btnApply.Text = "Apply"
        Me.tlpTooltip.SetToolTip(Me.btnApply, "Amortize the credit card (Enter)")
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'lblCreditCard
        '
        Me.lblCreditCard.AutoSize = True
        Me.lblCreditCard.Location = New System.Drawing.Point(12, 27)
        Me.lblCreditCard.Name = "lblCreditCard"
        Me.lblCreditCard.Size = New System.Drawing.Size(58, 13)
        Me.lblCreditCard.TabIndex = 8
        Me.lblCreditCard.Text = "Credit card"
        '
        'txtScheduledPayments
        '
        Me.txtScheduledPayments.BackColor = System.Drawing.Color.White
        Me.txtScheduledPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtScheduledPayments.Location = New System.Drawing.Point(221, 54)
        Me.txtScheduledPayments.Name = "txtScheduledPayments"
        Me.txtScheduledPayments.ReadOnly = True
        Me.txtScheduledPayments.Size = New System.Drawing.Size(100, 13)
        Me.txtScheduledPayments.TabIndex = 14
        Me.txtScheduledPayments.TabStop = False
        Me.txtScheduledPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSchedulePayments
        '
        Me.lblSchedulePayments.AutoSize = True
        Me.lblSchedulePayments.Location = New System.Drawing.Point(12, 54)
        Me.lblSchedulePayments.Name = "lblSchedulePayments"
        Me.lblSchedulePayments.Size = New System.Drawing.Size(106, 13)
        Me.lblSchedulePayments.TabIndex = 13
        Me.lblSchedulePayments.Text = "Scheduled payments"
        '
        'txtUncovered
        '
        Me.txtUncovered.BackColor = System.Drawing.Color.White
        Me.txtUncovered.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUncovered.Location = New System.Drawing.Point(221, 80)
        Me.txtUncovered.Name = "txtUncovered"
        Me.txtUncovered.ReadOnly = True
        Me.txtUncovered.Size = New System.Drawing.Size(100, 13)
        Me.txtUncovered.TabIndex = 16
        Me.txtUncovered.TabStop = False
        Me.txtUncovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUncovered
        '
        Me.lblUncovered.AutoSize = True
        Me.lblUncovered.Location = New System.Drawing.Point(12, 80)
        Me.lblUncovered.Name = "lblUncovered"
        Me.lblUncovered.Size = New System.Drawing.Size(60, 13)
        Me.lblUncovered.TabIndex = 15
        Me.lblUncovered.Text = "Uncovered"
        '
        'picTrash
        '
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(327, 52)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 34
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete all scheduled payments")
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.Color.White
        Me.txtRate.Location = New System.Drawing.Point(221, 103)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(100, 20)
        Me.txtRate.TabIndex = 0
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Location = New System.Drawing.Point(12, 106)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(184, 13)
        Me.lblInterestRate.TabIndex = 19
        Me.lblInterestRate.Text = "Highest interest rate on last statement"
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(321, 106)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 20
        Me.lblPercent.Text = "%"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(221, 331)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpStartDate.TabIndex = 3
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(12, 334)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(53, 13)
        Me.lblStartDate.TabIndex = 32
        Me.lblStartDate.Text = "Start date"
        '
        'grpAmount
        '
        Me.grpAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAmount.Controls.Add(Me.lblRemainingBalance)
        Me.grpAmount.Controls.Add(Me.txtResultingRemainingBalance)
        Me.grpAmount.Controls.Add(Me.lblPaymentsTop)
        Me.grpAmount.Controls.Add(Me.txtResultingNumberOfPayments)
        Me.grpAmount.Controls.Add(Me.lblResultsIn)
        Me.grpAmount.Controls.Add(Me.txtPayment)
        Me.grpAmount.Controls.Add(Me.rdoPayment)
        Me.grpAmount.Location = New System.Drawing.Point(15, 129)
        Me.grpAmount.Name = "grpAmount"
        Me.grpAmount.Size = New System.Drawing.Size(373, 107)
        Me.grpAmount.TabIndex = 1
        Me.grpAmount.TabStop = False
        Me.grpAmount.Text = "  Pick a payment amount  "
        '
        'lblRemainingBalance
        '
        Me.lblRemainingBalance.AutoSize = True
        Me.lblRemainingBalance.Location = New System.Drawing.Point(38, 74)
        Me.lblRemainingBalance.Name = "lblRemainingBalance"
        Me.lblRemainingBalance.Size = New System.Drawing.Size(136, 13)
        Me.lblRemainingBalance.TabIndex = 41
        Me.lblRemainingBalance.Text = "with a remaining balance of"
        '
        'txtResultingRemainingBalance
        '
        Me.txtResultingRemainingBalance.BackColor = System.Drawing.Color.White
        Me.txtResultingRemainingBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingRemainingBalance.Location = New System.Drawing.Point(206, 74)
        Me.txtResultingRemainingBalance.Name = "txtResultingRemainingBalance"
        Me.txtResultingRemainingBalance.ReadOnly = True
        Me.txtResultingRemainingBalance.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingRemainingBalance.TabIndex = 40
        Me.txtResultingRemainingBalance.TabStop = False
        Me.txtResultingRemainingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaymentsTop
        '
        Me.lblPaymentsTop.AutoSize = True
        Me.lblPaymentsTop.Location = New System.Drawing.Point(312, 48)
        Me.lblPaymentsTop.Name = "lblPaymentsTop"
        Me.lblPaymentsTop.Size = New System.Drawing.Size(52, 13)
        Me.lblPaymentsTop.TabIndex = 39
        Me.lblPaymentsTop.Text = "payments"
        '
        'txtResultingNumberOfPayments
        '
        Me.txtResultingNumberOfPayments.BackColor = System.Drawing.Color.White
        Me.txtResultingNumberOfPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingNumberOfPayments.Location = New System.Drawing.Point(206, 48)
        Me.txtResultingNumberOfPayments.Name = "txtResultingNumberOfPayments"
        Me.txtResultingNumberOfPayments.ReadOnly = True
        Me.txtResultingNumberOfPayments.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingNumberOfPayments.TabIndex = 38
        Me.txtResultingNumberOfPayments.TabStop = False
        Me.txtResultingNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResultsIn
        '
        Me.lblResultsIn.AutoSize = True
        Me.lblResultsIn.Location = New System.Drawing.Point(37, 48)
        Me.lblResultsIn.Name = "lblResultsIn"
        Me.lblResultsIn.Size = New System.Drawing.Size(48, 13)
        Me.lblResultsIn.TabIndex = 37
        Me.lblResultsIn.Text = "results in"
        '
        'txtPayment
        '
        Me.txtPayment.BackColor = System.Drawing.Color.White
        Me.txtPayment.Location = New System.Drawing.Point(206, 19)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.Size = New System.Drawing.Size(100, 20)
        Me.txtPayment.TabIndex = 1
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoPayment
        '
        Me.rdoPayment.AutoSize = True
        Me.rdoPayment.Checked = True
        Me.rdoPayment.Location = New System.Drawing.Point(19, 20)
        Me.rdoPayment.Name = "rdoPayment"
        Me.rdoPayment.Size = New System.Drawing.Size(154, 17)
        Me.rdoPayment.TabIndex = 0
        Me.rdoPayment.TabStop = True
        Me.rdoPayment.Text = "A payment in the amount of"
        Me.rdoPayment.UseVisualStyleBackColor = True
        '
        'grpMonths
        '
        Me.grpMonths.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMonths.Controls.Add(Me.lblMonths)
        Me.grpMonths.Controls.Add(Me.txtResultingPayment)
        Me.grpMonths.Controls.Add(Me.lblPaymentsBottom)
        Me.grpMonths.Controls.Add(Me.txtNumberOfPayments)
        Me.grpMonths.Controls.Add(Me.rdoNumberOfPayments)
        Me.grpMonths.Location = New System.Drawing.Point(15, 242)
        Me.grpMonths.Name = "grpMonths"
        Me.grpMonths.Size = New System.Drawing.Size(373, 83)
        Me.grpMonths.TabIndex = 2
        Me.grpMonths.TabStop = False
        Me.grpMonths.Text = "  Choose the number of monthly payments  "
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(312, 24)
        Me.lblMonths.Name = "lblMonths"
        Me.lblMonths.Size = New System.Drawing.Size(41, 13)
        Me.lblMonths.TabIndex = 35
        Me.lblMonths.Text = "months"
        '
        'txtResultingPayment
        '
        Me.txtResultingPayment.BackColor = System.Drawing.Color.White
        Me.txtResultingPayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResultingPayment.Location = New System.Drawing.Point(206, 50)
        Me.txtResultingPayment.Name = "txtResultingPayment"
        Me.txtResultingPayment.ReadOnly = True
        Me.txtResultingPayment.Size = New System.Drawing.Size(100, 13)
        Me.txtResultingPayment.TabIndex = 34
        Me.txtResultingPayment.TabStop = False
        Me.txtResultingPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaymentsBottom
        '
        Me.lblPaymentsBottom.AutoSize = True
        Me.lblPaymentsBottom.Location = New System.Drawing.Point(37, 50)
        Me.lblPaymentsBottom.Name = "lblPaymentsBottom"
        Me.lblPaymentsBottom.Size = New System.Drawing.Size(151, 13)
        Me.lblPaymentsBottom.TabIndex = 33
        Me.lblPaymentsBottom.Text = "results in a monthly payment of"
        '
        'txtNumberOfPayments
        '
        Me.txtNumberOfPayments.BackColor = System.Drawing.Color.White
        Me.txtNumberOfPayments.Location = New System.Drawing.Point(206, 19)
        Me.txtNumberOfPayments.Name = "txtNumberOfPayments"
        Me.txtNumberOfPayments.Size = New System.Drawing.Size(100, 20)
        Me.txtNumberOfPayments.TabIndex = 1
        Me.txtNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoNumberOfPayments
        '
        Me.rdoNumberOfPayments.AutoSize = True
        Me.rdoNumberOfPayments.Location = New System.Drawing.Point(19, 22)
        Me.rdoNumberOfPayments.Name = "rdoNumberOfPayments"
        Me.rdoNumberOfPayments.Size = New System.Drawing.Size(123, 17)
        Me.rdoNumberOfPayments.TabIndex = 0
        Me.rdoNumberOfPayments.TabStop = True
        Me.rdoNumberOfPayments.Text = "Making payments for"
        Me.rdoNumberOfPayments.UseVisualStyleBackColor = True
        '
        'txtCreditCard
        '
        Me.txtCreditCard.BackColor = System.Drawing.Color.White
        Me.txtCreditCard.Location = New System.Drawing.Point(158, 25)
        Me.txtCreditCard.Name = "txtCreditCard"
        Me.txtCreditCard.ReadOnly = True
        Me.txtCreditCard.Size = New System.Drawing.Size(163, 20)
        Me.txtCreditCard.TabIndex = 33
        Me.txtCreditCard.TabStop = False
        '
        'F_Credit_Card_Amortize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 424)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.txtCreditCard)
        Me.Controls.Add(Me.grpMonths)
        Me.Controls.Add(Me.grpAmount)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtUncovered)
        Me.Controls.Add(Me.lblUncovered)
        Me.Controls.Add(Me.txtScheduledPayments)
        Me.Controls.Add(Me.lblSchedulePayments)
        Me.Controls.Add(Me.lblCreditCard)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Amortize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Amortize Credit Card"
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAmount.ResumeLayout(False)
        Me.grpAmount.PerformLayout()
        Me.grpMonths.ResumeLayout(False)
        Me.grpMonths.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lblCreditCard As System.Windows.Forms.Label
    Friend WithEvents txtScheduledPayments As System.Windows.Forms.TextBox
    Friend WithEvents lblSchedulePayments As System.Windows.Forms.Label
    Friend WithEvents txtUncovered As System.Windows.Forms.TextBox
    Friend WithEvents lblUncovered As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents grpAmount As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemainingBalance As System.Windows.Forms.Label
    Friend WithEvents txtResultingRemainingBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentsTop As System.Windows.Forms.Label
    Friend WithEvents txtResultingNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents lblResultsIn As System.Windows.Forms.Label
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents rdoPayment As System.Windows.Forms.RadioButton
    Friend WithEvents grpMonths As System.Windows.Forms.GroupBox
    Friend WithEvents lblMonths As System.Windows.Forms.Label
    Friend WithEvents txtResultingPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentsBottom As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents rdoNumberOfPayments As System.Windows.Forms.RadioButton
    Friend WithEvents txtCreditCard As System.Windows.Forms.TextBox
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
End Class
