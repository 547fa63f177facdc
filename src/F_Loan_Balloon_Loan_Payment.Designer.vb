<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Loan_Balloon_Loan_Payment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_Loan_Balloon_Loan_Payment))
        txtCalculatedValue = New TextBox()
        lblPayment = New Label()
        txtBalloonAmount = New TextBox()
        lblBalloonAmount = New Label()
        lblInterestRate = New Label()
        lblPerYear = New Label()
        txtNumberOfPayments = New TextBox()
        txtRate = New TextBox()
        txtLoanAmount = New TextBox()
        lblNumberOfPayments = New Label()
        lblLoanAmount = New Label()
        tlpTooltip = New ToolTip(components)
        picCopy = New PictureBox()
        picCalculate = New PictureBox()
        pnlPeriods = New Panel()
        rdoYears = New RadioButton()
        rdoMonths = New RadioButton()
        CType(picCopy, ComponentModel.ISupportInitialize).BeginInit()
        CType(picCalculate, ComponentModel.ISupportInitialize).BeginInit()
        pnlPeriods.SuspendLayout()
        SuspendLayout()
        ' 
        ' txtCalculatedValue
        ' 
        txtCalculatedValue.BorderStyle = BorderStyle.None
        txtCalculatedValue.Location = New Point(122, 128)
        txtCalculatedValue.Name = "txtCalculatedValue"
        txtCalculatedValue.ReadOnly = True
        txtCalculatedValue.Size = New Size(132, 13)
        txtCalculatedValue.TabIndex = 110
        txtCalculatedValue.TabStop = False
        txtCalculatedValue.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblPayment
        ' 
        lblPayment.AutoSize = True
        lblPayment.Location = New Point(12, 128)
        lblPayment.Name = "lblPayment"
        lblPayment.Size = New Size(48, 13)
        lblPayment.TabIndex = 109
        lblPayment.Text = "Payment"
        ' 
        ' txtBalloonAmount
        ' 
        txtBalloonAmount.Location = New Point(122, 47)
        txtBalloonAmount.Name = "txtBalloonAmount"
        txtBalloonAmount.Size = New Size(132, 20)
        txtBalloonAmount.TabIndex = 1
        txtBalloonAmount.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblBalloonAmount
        ' 
        lblBalloonAmount.AutoSize = True
        lblBalloonAmount.Location = New Point(12, 50)
        lblBalloonAmount.Name = "lblBalloonAmount"
        lblBalloonAmount.Size = New Size(80, 13)
        lblBalloonAmount.TabIndex = 108
        lblBalloonAmount.Text = "Balloon amount"
        ' 
        ' lblInterestRate
        ' 
        lblInterestRate.AutoSize = True
        lblInterestRate.Location = New Point(12, 76)
        lblInterestRate.Name = "lblInterestRate"
        lblInterestRate.Size = New Size(63, 13)
        lblInterestRate.TabIndex = 107
        lblInterestRate.Text = "Interest rate"
        ' 
        ' lblPerYear
        ' 
        lblPerYear.AutoSize = True
        lblPerYear.Location = New Point(256, 76)
        lblPerYear.Name = "lblPerYear"
        lblPerYear.Size = New Size(56, 13)
        lblPerYear.TabIndex = 106
        lblPerYear.Text = "% per year"
        ' 
        ' txtNumberOfPayments
        ' 
        txtNumberOfPayments.Location = New Point(122, 99)
        txtNumberOfPayments.Name = "txtNumberOfPayments"
        txtNumberOfPayments.Size = New Size(132, 20)
        txtNumberOfPayments.TabIndex = 3
        txtNumberOfPayments.TextAlign = HorizontalAlignment.Right
        ' 
        ' txtRate
        ' 
        txtRate.Location = New Point(122, 73)
        txtRate.Name = "txtRate"
        txtRate.Size = New Size(132, 20)
        txtRate.TabIndex = 2
        txtRate.TextAlign = HorizontalAlignment.Right
        ' 
        ' txtLoanAmount
        ' 
        txtLoanAmount.Location = New Point(122, 21)
        txtLoanAmount.Name = "txtLoanAmount"
        txtLoanAmount.Size = New Size(132, 20)
        txtLoanAmount.TabIndex = 0
        txtLoanAmount.TextAlign = HorizontalAlignment.Right
        ' 
        ' lblNumberOfPayments
        ' 
        lblNumberOfPayments.AutoSize = True
        lblNumberOfPayments.Location = New Point(12, 102)
        lblNumberOfPayments.Name = "lblNumberOfPayments"
        lblNumberOfPayments.Size = New Size(104, 13)
        lblNumberOfPayments.TabIndex = 105
        lblNumberOfPayments.Text = "Number of payments"
        ' 
        ' lblLoanAmount
        ' 
        lblLoanAmount.AutoSize = True
        lblLoanAmount.Location = New Point(12, 24)
        lblLoanAmount.Name = "lblLoanAmount"
        lblLoanAmount.Size = New Size(69, 13)
        lblLoanAmount.TabIndex = 111
        lblLoanAmount.Text = "Loan amount"
        ' 
        ' picCopy
        ' 
        picCopy.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        picCopy.Cursor = Cursors.Hand
        picCopy.Image = CType(resources.GetObject("picCopy.Image"), Image)
        picCopy.Location = New Point(357, 174)
        picCopy.Name = "picCopy"
        picCopy.Size = New Size(16, 16)
        picCopy.TabIndex = 121
        picCopy.TabStop = False
        tlpTooltip.SetToolTip(picCopy, "Copy")
        ' 
        ' picCalculate
        ' 
        picCalculate.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        picCalculate.Cursor = Cursors.Hand
        picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), Image)
        picCalculate.Location = New Point(335, 174)
        picCalculate.Name = "picCalculate"
        picCalculate.Size = New Size(16, 16)
        picCalculate.TabIndex = 120
        picCalculate.TabStop = False
        tlpTooltip.SetToolTip(picCalculate, "Calculate")
        ' 
        ' pnlPeriods
        ' 
        pnlPeriods.Controls.Add(rdoYears)
        pnlPeriods.Controls.Add(rdoMonths)
        pnlPeriods.Location = New Point(256, 97)
        pnlPeriods.Name = "pnlPeriods"
        pnlPeriods.Size = New Size(130, 24)
        pnlPeriods.TabIndex = 124
        ' 
        ' rdoYears
        ' 
        rdoYears.AutoSize = True
        rdoYears.Location = New Point(69, 3)
        rdoYears.Name = "rdoYears"
        rdoYears.Size = New Size(52, 17)
        rdoYears.TabIndex = 1
        rdoYears.Text = "Years"
        rdoYears.UseVisualStyleBackColor = True
        ' 
        ' rdoMonths
        ' 
        rdoMonths.AutoSize = True
        rdoMonths.Checked = True
        rdoMonths.Location = New Point(3, 3)
        rdoMonths.Name = "rdoMonths"
        rdoMonths.Size = New Size(60, 17)
        rdoMonths.TabIndex = 0
        rdoMonths.TabStop = True
        rdoMonths.Text = "Months"
        rdoMonths.UseVisualStyleBackColor = True
        ' 
        ' F_Loan_Balloon_Loan_Payment
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(385, 202)
        Controls.Add(pnlPeriods)
        Controls.Add(picCopy)
        Controls.Add(picCalculate)
        Controls.Add(txtCalculatedValue)
        Controls.Add(lblPayment)
        Controls.Add(txtBalloonAmount)
        Controls.Add(lblBalloonAmount)
        Controls.Add(lblInterestRate)
        Controls.Add(lblPerYear)
        Controls.Add(txtNumberOfPayments)
        Controls.Add(txtRate)
        Controls.Add(txtLoanAmount)
        Controls.Add(lblNumberOfPayments)
        Controls.Add(lblLoanAmount)
        FormBorderStyle = FormBorderStyle.FixedDialog
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "F_Loan_Balloon_Loan_Payment"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "Balloon Loan Payment"
        CType(picCopy, ComponentModel.ISupportInitialize).EndInit()
        CType(picCalculate, ComponentModel.ISupportInitialize).EndInit()
        pnlPeriods.ResumeLayout(False)
        pnlPeriods.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents txtCalculatedValue As TextBox
    Friend WithEvents lblPayment As Label
    Friend WithEvents txtBalloonAmount As TextBox
    Friend WithEvents lblBalloonAmount As Label
    Friend WithEvents lblInterestRate As Label
    Friend WithEvents lblPerYear As Label
    Friend WithEvents txtNumberOfPayments As TextBox
    Friend WithEvents txtRate As TextBox
    Friend WithEvents txtLoanAmount As TextBox
    Friend WithEvents lblNumberOfPayments As Label
    Friend WithEvents lblLoanAmount As Label
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents picCopy As PictureBox
    Friend WithEvents picCalculate As PictureBox
    Friend WithEvents pnlPeriods As Panel
    Friend WithEvents rdoYears As RadioButton
    Friend WithEvents rdoMonths As RadioButton
End Class
