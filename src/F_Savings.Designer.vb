<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Savings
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.rdoUnscheduled = New System.Windows.Forms.RadioButton()
        Me.txtGoalAmount = New System.Windows.Forms.TextBox()
        Me.grpPercent = New System.Windows.Forms.GroupBox()
        Me.txtPercent = New System.Windows.Forms.TextBox()
        Me.lblIncome = New System.Windows.Forms.Label()
        Me.cmbIncomes = New System.Windows.Forms.ComboBox()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.rdoPercent = New System.Windows.Forms.RadioButton()
        Me.grpFixed = New System.Windows.Forms.GroupBox()
        Me.cmbFundedOn = New System.Windows.Forms.ComboBox()
        Me.lblSetAsideOn = New System.Windows.Forms.Label()
        Me.txtFixedAmount = New System.Windows.Forms.TextBox()
        Me.rdoFixedAmount = New System.Windows.Forms.RadioButton()
        Me.pnlLifespan = New System.Windows.Forms.Panel()
        Me.dtpStopDate = New System.Windows.Forms.DateTimePicker()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.nudOccursNTimes = New System.Windows.Forms.NumericUpDown()
        Me.rdoOccursNTimes = New System.Windows.Forms.RadioButton()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartOnOrAfter = New System.Windows.Forms.Label()
        Me.lblSetAsideLimit = New System.Windows.Forms.Label()
        Me.txtSetAsideLimit = New System.Windows.Forms.TextBox()
        Me.lblZero = New System.Windows.Forms.Label()
        Me.grpPercent.SuspendLayout()
        Me.grpFixed.SuspendLayout()
        Me.pnlLifespan.SuspendLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(53, 24)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 27)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 34
        Me.lblName.Text = "Name"
        '
        'chkShown
        '
        Me.chkShown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShown.AutoSize = True
        Me.chkShown.Checked = True
        Me.chkShown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShown.Location = New System.Drawing.Point(15, 273)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(118, 17)
        Me.chkShown.TabIndex = 6
        Me.chkShown.Text = "Include in Cash Plan"
        Me.chkShown.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(412, 269)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'rdoUnscheduled
        '
        Me.rdoUnscheduled.AutoSize = True
        Me.rdoUnscheduled.Location = New System.Drawing.Point(25, 226)
        Me.rdoUnscheduled.Name = "rdoUnscheduled"
        Me.rdoUnscheduled.Size = New System.Drawing.Size(88, 17)
        Me.rdoUnscheduled.TabIndex = 3
        Me.rdoUnscheduled.TabStop = True
        Me.rdoUnscheduled.Text = "Unscheduled"
        Me.rdoUnscheduled.UseVisualStyleBackColor = True
        '
        'txtGoalAmount
        '
        Me.txtGoalAmount.Location = New System.Drawing.Point(112, 95)
        Me.txtGoalAmount.Name = "txtGoalAmount"
        Me.txtGoalAmount.Size = New System.Drawing.Size(118, 20)
        Me.txtGoalAmount.TabIndex = 54
        Me.txtGoalAmount.TabStop = False
        '
        'grpPercent
        '
        Me.grpPercent.Controls.Add(Me.txtPercent)
        Me.grpPercent.Controls.Add(Me.lblIncome)
        Me.grpPercent.Controls.Add(Me.cmbIncomes)
        Me.grpPercent.Controls.Add(Me.lblPercent)
        Me.grpPercent.Controls.Add(Me.rdoPercent)
        Me.grpPercent.Location = New System.Drawing.Point(15, 54)
        Me.grpPercent.Name = "grpPercent"
        Me.grpPercent.Size = New System.Drawing.Size(239, 80)
        Me.grpPercent.TabIndex = 1
        Me.grpPercent.TabStop = False
        '
        'txtPercent
        '
        Me.txtPercent.Location = New System.Drawing.Point(104, 18)
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.Size = New System.Drawing.Size(105, 20)
        Me.txtPercent.TabIndex = 1
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIncome
        '
        Me.lblIncome.AutoSize = True
        Me.lblIncome.Location = New System.Drawing.Point(26, 48)
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.Size = New System.Drawing.Size(55, 13)
        Me.lblIncome.TabIndex = 57
        Me.lblIncome.Text = "Of income"
        '
        'cmbIncomes
        '
        Me.cmbIncomes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIncomes.FormattingEnabled = True
        Me.cmbIncomes.Items.AddRange(New Object() {"1st", "15th", "1st & 15th"})
        Me.cmbIncomes.Location = New System.Drawing.Point(104, 45)
        Me.cmbIncomes.Name = "cmbIncomes"
        Me.cmbIncomes.Size = New System.Drawing.Size(118, 21)
        Me.cmbIncomes.TabIndex = 2
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(211, 21)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 56
        Me.lblPercent.Text = "%"
        '
        'rdoPercent
        '
        Me.rdoPercent.AutoSize = True
        Me.rdoPercent.Checked = True
        Me.rdoPercent.Location = New System.Drawing.Point(10, 19)
        Me.rdoPercent.Name = "rdoPercent"
        Me.rdoPercent.Size = New System.Drawing.Size(62, 17)
        Me.rdoPercent.TabIndex = 0
        Me.rdoPercent.TabStop = True
        Me.rdoPercent.Text = "Percent"
        Me.rdoPercent.UseVisualStyleBackColor = True
        '
        'grpFixed
        '
        Me.grpFixed.Controls.Add(Me.cmbFundedOn)
        Me.grpFixed.Controls.Add(Me.lblSetAsideOn)
        Me.grpFixed.Controls.Add(Me.txtFixedAmount)
        Me.grpFixed.Controls.Add(Me.rdoFixedAmount)
        Me.grpFixed.Location = New System.Drawing.Point(15, 140)
        Me.grpFixed.Name = "grpFixed"
        Me.grpFixed.Size = New System.Drawing.Size(239, 80)
        Me.grpFixed.TabIndex = 2
        Me.grpFixed.TabStop = False
        '
        'cmbFundedOn
        '
        Me.cmbFundedOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundedOn.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFundedOn.FormattingEnabled = True
        Me.cmbFundedOn.Location = New System.Drawing.Point(104, 44)
        Me.cmbFundedOn.Name = "cmbFundedOn"
        Me.cmbFundedOn.Size = New System.Drawing.Size(118, 22)
        Me.cmbFundedOn.TabIndex = 2
        '
        'lblSetAsideOn
        '
        Me.lblSetAsideOn.AutoSize = True
        Me.lblSetAsideOn.Location = New System.Drawing.Point(25, 47)
        Me.lblSetAsideOn.Name = "lblSetAsideOn"
        Me.lblSetAsideOn.Size = New System.Drawing.Size(66, 13)
        Me.lblSetAsideOn.TabIndex = 60
        Me.lblSetAsideOn.Text = "Set aside on"
        '
        'txtFixedAmount
        '
        Me.txtFixedAmount.Location = New System.Drawing.Point(104, 19)
        Me.txtFixedAmount.Name = "txtFixedAmount"
        Me.txtFixedAmount.Size = New System.Drawing.Size(118, 20)
        Me.txtFixedAmount.TabIndex = 1
        Me.txtFixedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoFixedAmount
        '
        Me.rdoFixedAmount.AutoSize = True
        Me.rdoFixedAmount.Location = New System.Drawing.Point(10, 19)
        Me.rdoFixedAmount.Name = "rdoFixedAmount"
        Me.rdoFixedAmount.Size = New System.Drawing.Size(88, 17)
        Me.rdoFixedAmount.TabIndex = 0
        Me.rdoFixedAmount.TabStop = True
        Me.rdoFixedAmount.Text = "Fixed amount"
        Me.rdoFixedAmount.UseVisualStyleBackColor = True
        '
        'pnlLifespan
        '
        Me.pnlLifespan.Controls.Add(Me.dtpStopDate)
        Me.pnlLifespan.Controls.Add(Me.rdoStopDate)
        Me.pnlLifespan.Controls.Add(Me.lblTimes)
        Me.pnlLifespan.Controls.Add(Me.nudOccursNTimes)
        Me.pnlLifespan.Controls.Add(Me.rdoOccursNTimes)
        Me.pnlLifespan.Controls.Add(Me.rdoNoEndDate)
        Me.pnlLifespan.Controls.Add(Me.dtpStartDate)
        Me.pnlLifespan.Controls.Add(Me.lblStartOnOrAfter)
        Me.pnlLifespan.Location = New System.Drawing.Point(261, 54)
        Me.pnlLifespan.Name = "pnlLifespan"
        Me.pnlLifespan.Size = New System.Drawing.Size(234, 105)
        Me.pnlLifespan.TabIndex = 4
        '
        'dtpStopDate
        '
        Me.dtpStopDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStopDate.Location = New System.Drawing.Point(113, 77)
        Me.dtpStopDate.Name = "dtpStopDate"
        Me.dtpStopDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStopDate.TabIndex = 5
        '
        'rdoStopDate
        '
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(6, 77)
        Me.rdoStopDate.Name = "rdoStopDate"
        Me.rdoStopDate.Size = New System.Drawing.Size(62, 17)
        Me.rdoStopDate.TabIndex = 4
        Me.rdoStopDate.Text = "Stop on"
        Me.rdoStopDate.UseVisualStyleBackColor = True
        '
        'lblTimes
        '
        Me.lblTimes.AutoSize = True
        Me.lblTimes.Enabled = False
        Me.lblTimes.Location = New System.Drawing.Point(173, 55)
        Me.lblTimes.Name = "lblTimes"
        Me.lblTimes.Size = New System.Drawing.Size(37, 13)
        Me.lblTimes.TabIndex = 24
        Me.lblTimes.Text = "time(s)"
        '
        'nudOccursNTimes
        '
        Me.nudOccursNTimes.Enabled = False
        Me.nudOccursNTimes.Location = New System.Drawing.Point(113, 52)
        Me.nudOccursNTimes.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudOccursNTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccursNTimes.Name = "nudOccursNTimes"
        Me.nudOccursNTimes.Size = New System.Drawing.Size(54, 20)
        Me.nudOccursNTimes.TabIndex = 3
        Me.nudOccursNTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoOccursNTimes
        '
        Me.rdoOccursNTimes.AutoSize = True
        Me.rdoOccursNTimes.Enabled = False
        Me.rdoOccursNTimes.Location = New System.Drawing.Point(6, 52)
        Me.rdoOccursNTimes.Name = "rdoOccursNTimes"
        Me.rdoOccursNTimes.Size = New System.Drawing.Size(59, 17)
        Me.rdoOccursNTimes.TabIndex = 2
        Me.rdoOccursNTimes.Text = "Occurs"
        Me.rdoOccursNTimes.UseVisualStyleBackColor = True
        '
        'rdoNoEndDate
        '
        Me.rdoNoEndDate.AutoSize = True
        Me.rdoNoEndDate.Checked = True
        Me.rdoNoEndDate.Location = New System.Drawing.Point(6, 28)
        Me.rdoNoEndDate.Name = "rdoNoEndDate"
        Me.rdoNoEndDate.Size = New System.Drawing.Size(84, 17)
        Me.rdoNoEndDate.TabIndex = 1
        Me.rdoNoEndDate.TabStop = True
        Me.rdoNoEndDate.Text = "No end date"
        Me.rdoNoEndDate.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(113, 3)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStartDate.TabIndex = 0
        '
        'lblStartOnOrAfter
        '
        Me.lblStartOnOrAfter.AutoSize = True
        Me.lblStartOnOrAfter.Location = New System.Drawing.Point(3, 6)
        Me.lblStartOnOrAfter.Name = "lblStartOnOrAfter"
        Me.lblStartOnOrAfter.Size = New System.Drawing.Size(80, 13)
        Me.lblStartOnOrAfter.TabIndex = 19
        Me.lblStartOnOrAfter.Text = "Start on or after"
        '
        'lblSetAsideLimit
        '
        Me.lblSetAsideLimit.AutoSize = True
        Me.lblSetAsideLimit.Location = New System.Drawing.Point(266, 187)
        Me.lblSetAsideLimit.Name = "lblSetAsideLimit"
        Me.lblSetAsideLimit.Size = New System.Drawing.Size(71, 13)
        Me.lblSetAsideLimit.TabIndex = 35
        Me.lblSetAsideLimit.Text = "Set aside limit"
        '
        'txtSetAsideLimit
        '
        Me.txtSetAsideLimit.Location = New System.Drawing.Point(366, 184)
        Me.txtSetAsideLimit.Name = "txtSetAsideLimit"
        Me.txtSetAsideLimit.Size = New System.Drawing.Size(118, 20)
        Me.txtSetAsideLimit.TabIndex = 5
        Me.txtSetAsideLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZero
        '
        Me.lblZero.AutoSize = True
        Me.lblZero.Location = New System.Drawing.Point(363, 207)
        Me.lblZero.Name = "lblZero"
        Me.lblZero.Size = New System.Drawing.Size(98, 13)
        Me.lblZero.TabIndex = 36
        Me.lblZero.Text = "Zero means no limit"
        '
        'F_Savings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(510, 304)
        Me.Controls.Add(Me.lblZero)
        Me.Controls.Add(Me.txtSetAsideLimit)
        Me.Controls.Add(Me.lblSetAsideLimit)
        Me.Controls.Add(Me.pnlLifespan)
        Me.Controls.Add(Me.grpFixed)
        Me.Controls.Add(Me.grpPercent)
        Me.Controls.Add(Me.rdoUnscheduled)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Savings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Saving"
        Me.grpPercent.ResumeLayout(False)
        Me.grpPercent.PerformLayout()
        Me.grpFixed.ResumeLayout(False)
        Me.grpFixed.PerformLayout()
        Me.pnlLifespan.ResumeLayout(False)
        Me.pnlLifespan.PerformLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdoUnscheduled As System.Windows.Forms.RadioButton
    Friend WithEvents txtGoalAmount As System.Windows.Forms.TextBox
    Friend WithEvents grpPercent As System.Windows.Forms.GroupBox
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents cmbIncomes As System.Windows.Forms.ComboBox
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents rdoPercent As System.Windows.Forms.RadioButton
    Friend WithEvents grpFixed As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFundedOn As System.Windows.Forms.ComboBox
    Friend WithEvents lblSetAsideOn As System.Windows.Forms.Label
    Friend WithEvents txtFixedAmount As System.Windows.Forms.TextBox
    Friend WithEvents rdoFixedAmount As System.Windows.Forms.RadioButton
    Friend WithEvents txtPercent As System.Windows.Forms.TextBox
    Friend WithEvents pnlLifespan As System.Windows.Forms.Panel
    Friend WithEvents dtpStopDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdoStopDate As System.Windows.Forms.RadioButton
    Friend WithEvents lblTimes As System.Windows.Forms.Label
    Friend WithEvents nudOccursNTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoOccursNTimes As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNoEndDate As System.Windows.Forms.RadioButton
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStartOnOrAfter As System.Windows.Forms.Label
    Friend WithEvents lblSetAsideLimit As System.Windows.Forms.Label
    Friend WithEvents txtSetAsideLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblZero As System.Windows.Forms.Label
End Class
