<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Loan_Amortize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Loan_Amortize))
        Me.pnlPeriods = New System.Windows.Forms.Panel()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        Me.chkShowDates = New System.Windows.Forms.CheckBox()
        Me.dtpFirstPayment = New System.Windows.Forms.DateTimePicker()
        Me.cmbDueAt = New System.Windows.Forms.ComboBox()
        Me.lblPaymentDueAt = New System.Windows.Forms.Label()
        Me.lblFirstPayment = New System.Windows.Forms.Label()
        Me.cmbFrequency = New System.Windows.Forms.ComboBox()
        Me.lblPaymentInterval = New System.Windows.Forms.Label()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.txtNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtLoanAmount = New System.Windows.Forms.TextBox()
        Me.lblNumberOfPayments = New System.Windows.Forms.Label()
        Me.lblLoanAmount = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwSchedule = New C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrPaymentNumber = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrPayment = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrPrincipal = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrInterest = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.picExport_Tab = New System.Windows.Forms.PictureBox()
        Me.picExport_Comma = New System.Windows.Forms.PictureBox()
        Me.pnlPeriods.SuspendLayout
        CType(Me.picCalculate,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picPrint,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picExport_Tab,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picExport_Comma,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'pnlPeriods
        '
        Me.pnlPeriods.Controls.Add(Me.rdoYears)
        Me.pnlPeriods.Controls.Add(Me.rdoMonths)
        Me.pnlPeriods.Location = New System.Drawing.Point(261, 71)
        Me.pnlPeriods.Name = "pnlPeriods"
        Me.pnlPeriods.Size = New System.Drawing.Size(156, 24)
        Me.pnlPeriods.TabIndex = 3
        '
        'rdoYears
        '
        Me.rdoYears.AutoSize = true
        Me.rdoYears.Location = New System.Drawing.Point(77, 3)
        Me.rdoYears.Name = "rdoYears"
        Me.rdoYears.Size = New System.Drawing.Size(52, 17)
        Me.rdoYears.TabIndex = 1
        Me.rdoYears.Text = "Years"
        Me.rdoYears.UseVisualStyleBackColor = true
        '
        'rdoMonths
        '
        Me.rdoMonths.AutoSize = true
        Me.rdoMonths.Checked = true
        Me.rdoMonths.Location = New System.Drawing.Point(3, 3)
        Me.rdoMonths.Name = "rdoMonths"
        Me.rdoMonths.Size = New System.Drawing.Size(71, 17)
        Me.rdoMonths.TabIndex = 0
        Me.rdoMonths.TabStop = true
        Me.rdoMonths.Text = "Payments"
        Me.rdoMonths.UseVisualStyleBackColor = true
        '
        'chkShowDates
        '
        Me.chkShowDates.AutoSize = true
        Me.chkShowDates.Checked = true
        Me.chkShowDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowDates.Location = New System.Drawing.Point(268, 154)
        Me.chkShowDates.Name = "chkShowDates"
        Me.chkShowDates.Size = New System.Drawing.Size(122, 17)
        Me.chkShowDates.TabIndex = 7
        Me.chkShowDates.Text = "Include date column"
        Me.chkShowDates.UseVisualStyleBackColor = true
        '
        'dtpFirstPayment
        '
        Me.dtpFirstPayment.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFirstPayment.Location = New System.Drawing.Point(127, 152)
        Me.dtpFirstPayment.Name = "dtpFirstPayment"
        Me.dtpFirstPayment.Size = New System.Drawing.Size(133, 20)
        Me.dtpFirstPayment.TabIndex = 6
        '
        'cmbDueAt
        '
        Me.cmbDueAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDueAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbDueAt.FormattingEnabled = true
        Me.cmbDueAt.Location = New System.Drawing.Point(127, 125)
        Me.cmbDueAt.Name = "cmbDueAt"
        Me.cmbDueAt.Size = New System.Drawing.Size(132, 21)
        Me.cmbDueAt.TabIndex = 5
        '
        'lblPaymentDueAt
        '
        Me.lblPaymentDueAt.AutoSize = true
        Me.lblPaymentDueAt.Location = New System.Drawing.Point(14, 128)
        Me.lblPaymentDueAt.Name = "lblPaymentDueAt"
        Me.lblPaymentDueAt.Size = New System.Drawing.Size(81, 13)
        Me.lblPaymentDueAt.TabIndex = 115
        Me.lblPaymentDueAt.Text = "Payment due at"
        '
        'lblFirstPayment
        '
        Me.lblFirstPayment.AutoSize = true
        Me.lblFirstPayment.Location = New System.Drawing.Point(14, 155)
        Me.lblFirstPayment.Name = "lblFirstPayment"
        Me.lblFirstPayment.Size = New System.Drawing.Size(104, 13)
        Me.lblFirstPayment.TabIndex = 114
        Me.lblFirstPayment.Text = "Date of first payment"
        '
        'cmbFrequency
        '
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbFrequency.FormattingEnabled = true
        Me.cmbFrequency.Location = New System.Drawing.Point(127, 98)
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.Size = New System.Drawing.Size(132, 21)
        Me.cmbFrequency.TabIndex = 4
        '
        'lblPaymentInterval
        '
        Me.lblPaymentInterval.AutoSize = true
        Me.lblPaymentInterval.Location = New System.Drawing.Point(14, 101)
        Me.lblPaymentInterval.Name = "lblPaymentInterval"
        Me.lblPaymentInterval.Size = New System.Drawing.Size(85, 13)
        Me.lblPaymentInterval.TabIndex = 113
        Me.lblPaymentInterval.Text = "Payment interval"
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = true
        Me.lblInterestRate.Location = New System.Drawing.Point(14, 49)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(63, 13)
        Me.lblInterestRate.TabIndex = 112
        Me.lblInterestRate.Text = "Interest rate"
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = true
        Me.lblPerYear.Location = New System.Drawing.Point(261, 49)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 111
        Me.lblPerYear.Text = "% per year"
        '
        'txtNumberOfPayments
        '
        Me.txtNumberOfPayments.Location = New System.Drawing.Point(127, 72)
        Me.txtNumberOfPayments.Name = "txtNumberOfPayments"
        Me.txtNumberOfPayments.Size = New System.Drawing.Size(132, 20)
        Me.txtNumberOfPayments.TabIndex = 2
        Me.txtNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(127, 46)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(132, 20)
        Me.txtRate.TabIndex = 1
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmount
        '
        Me.txtLoanAmount.Location = New System.Drawing.Point(127, 20)
        Me.txtLoanAmount.Name = "txtLoanAmount"
        Me.txtLoanAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtLoanAmount.TabIndex = 0
        Me.txtLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNumberOfPayments
        '
        Me.lblNumberOfPayments.AutoSize = true
        Me.lblNumberOfPayments.Location = New System.Drawing.Point(14, 75)
        Me.lblNumberOfPayments.Name = "lblNumberOfPayments"
        Me.lblNumberOfPayments.Size = New System.Drawing.Size(104, 13)
        Me.lblNumberOfPayments.TabIndex = 110
        Me.lblNumberOfPayments.Text = "Number of payments"
        '
        'lblLoanAmount
        '
        Me.lblLoanAmount.AutoSize = true
        Me.lblLoanAmount.Location = New System.Drawing.Point(14, 23)
        Me.lblLoanAmount.Name = "lblLoanAmount"
        Me.lblLoanAmount.Size = New System.Drawing.Size(69, 13)
        Me.lblLoanAmount.TabIndex = 116
        Me.lblLoanAmount.Text = "Loan amount"
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"),System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(487, 152)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 120
        Me.picCalculate.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"),System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(509, 152)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 121
        Me.picPrint.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwSchedule
        '
        Me.lvwSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvwSchedule.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSchedule.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrPaymentNumber, Me.chdrDate, Me.chdrPayment, Me.chdrPrincipal, Me.chdrInterest, Me.chdrBalance})
        Me.lvwSchedule.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lvwSchedule.FullRowSelect = true
        Me.lvwSchedule.HideSelection = false
        Me.lvwSchedule.Location = New System.Drawing.Point(17, 178)
        Me.lvwSchedule.Name = "lvwSchedule"
        Me.lvwSchedule.Size = New System.Drawing.Size(552, 376)
        Me.lvwSchedule.TabIndex = 8
        Me.lvwSchedule.TabStop = false
        Me.lvwSchedule.UseCompatibleStateImageBehavior = false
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
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 90
        '
        'chdrPayment
        '
        Me.chdrPayment.Text = "Payment"
        Me.chdrPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPayment.Width = 90
        '
        'chdrPrincipal
        '
        Me.chdrPrincipal.Text = "Principal"
        Me.chdrPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPrincipal.Width = 90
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
        Me.picExport_Tab.Image = CType(resources.GetObject("picExport_Tab.Image"),System.Drawing.Image)
        Me.picExport_Tab.Location = New System.Drawing.Point(553, 152)
        Me.picExport_Tab.Name = "picExport_Tab"
        Me.picExport_Tab.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Tab.TabIndex = 136
        Me.picExport_Tab.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picExport_Tab, "Export tab delimited")
        '
        'picExport_Comma
        '
        Me.picExport_Comma.BackColor = System.Drawing.Color.Transparent
        Me.picExport_Comma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExport_Comma.Image = CType(resources.GetObject("picExport_Comma.Image"),System.Drawing.Image)
        Me.picExport_Comma.Location = New System.Drawing.Point(531, 152)
        Me.picExport_Comma.Name = "picExport_Comma"
        Me.picExport_Comma.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Comma.TabIndex = 135
        Me.picExport_Comma.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picExport_Comma, "Export comma delimited")
        '
        'F_Loan_Amortize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(581, 566)
        Me.Controls.Add(Me.picExport_Tab)
        Me.Controls.Add(Me.picExport_Comma)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.pnlPeriods)
        Me.Controls.Add(Me.chkShowDates)
        Me.Controls.Add(Me.dtpFirstPayment)
        Me.Controls.Add(Me.cmbDueAt)
        Me.Controls.Add(Me.lblPaymentDueAt)
        Me.Controls.Add(Me.lblFirstPayment)
        Me.Controls.Add(Me.lvwSchedule)
        Me.Controls.Add(Me.cmbFrequency)
        Me.Controls.Add(Me.lblPaymentInterval)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.txtNumberOfPayments)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtLoanAmount)
        Me.Controls.Add(Me.lblNumberOfPayments)
        Me.Controls.Add(Me.lblLoanAmount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(587, 595)
        Me.Name = "F_Loan_Amortize"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Amortize Loan"
        Me.pnlPeriods.ResumeLayout(false)
        Me.pnlPeriods.PerformLayout
        CType(Me.picCalculate,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picPrint,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picExport_Tab,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picExport_Comma,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents pnlPeriods As System.Windows.Forms.Panel
    Friend WithEvents rdoYears As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMonths As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowDates As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFirstPayment As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbDueAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentDueAt As System.Windows.Forms.Label
    Friend WithEvents lblFirstPayment As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaymentNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPayment As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPrincipal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrInterest As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentInterval As System.Windows.Forms.Label
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblNumberOfPayments As System.Windows.Forms.Label
    Friend WithEvents lblLoanAmount As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwSchedule As C_FlashFreeListview
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents picExport_Tab As System.Windows.Forms.PictureBox
    Friend WithEvents picExport_Comma As System.Windows.Forms.PictureBox
End Class
