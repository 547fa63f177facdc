<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnuityGrowing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AnnuityGrowing))
        Me.pnlPeriods = New System.Windows.Forms.Panel()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.txtPeriods = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtFirstPayment = New System.Windows.Forms.TextBox()
        Me.lblCalculatedValue = New System.Windows.Forms.Label()
        Me.lblPeriods = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblFirstPayment = New System.Windows.Forms.Label()
        Me.txtGrowthRate = New System.Windows.Forms.TextBox()
        Me.lblGrowthRate = New System.Windows.Forms.Label()
        Me.cmbDueAt = New System.Windows.Forms.ComboBox()
        Me.lblPaymentDueAt = New System.Windows.Forms.Label()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.lblPerPeriod = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.pnlPeriods.SuspendLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPeriods
        '
        Me.pnlPeriods.Controls.Add(Me.rdoYears)
        Me.pnlPeriods.Controls.Add(Me.rdoMonths)
        Me.pnlPeriods.Location = New System.Drawing.Point(214, 105)
        Me.pnlPeriods.Name = "pnlPeriods"
        Me.pnlPeriods.Size = New System.Drawing.Size(130, 24)
        Me.pnlPeriods.TabIndex = 5
        '
        'rdoYears
        '
        Me.rdoYears.AutoSize = True
        Me.rdoYears.Checked = True
        Me.rdoYears.Location = New System.Drawing.Point(69, 3)
        Me.rdoYears.Name = "rdoYears"
        Me.rdoYears.Size = New System.Drawing.Size(52, 17)
        Me.rdoYears.TabIndex = 1
        Me.rdoYears.TabStop = True
        Me.rdoYears.Text = "Years"
        Me.rdoYears.UseVisualStyleBackColor = True
        '
        'rdoMonths
        '
        Me.rdoMonths.AutoSize = True
        Me.rdoMonths.Location = New System.Drawing.Point(3, 3)
        Me.rdoMonths.Name = "rdoMonths"
        Me.rdoMonths.Size = New System.Drawing.Size(60, 17)
        Me.rdoMonths.TabIndex = 0
        Me.rdoMonths.Text = "Months"
        Me.rdoMonths.UseVisualStyleBackColor = True
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(112, 163)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCalculatedValue.Size = New System.Drawing.Size(100, 13)
        Me.txtCalculatedValue.TabIndex = 7
        Me.txtCalculatedValue.TabStop = False
        '
        'txtPeriods
        '
        Me.txtPeriods.Location = New System.Drawing.Point(112, 107)
        Me.txtPeriods.Name = "txtPeriods"
        Me.txtPeriods.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPeriods.Size = New System.Drawing.Size(100, 20)
        Me.txtPeriods.TabIndex = 4
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(112, 55)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRate.Size = New System.Drawing.Size(100, 20)
        Me.txtRate.TabIndex = 2
        '
        'txtFirstPayment
        '
        Me.txtFirstPayment.Location = New System.Drawing.Point(112, 29)
        Me.txtFirstPayment.Name = "txtFirstPayment"
        Me.txtFirstPayment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFirstPayment.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstPayment.TabIndex = 1
        '
        'lblCalculatedValue
        '
        Me.lblCalculatedValue.AutoSize = True
        Me.lblCalculatedValue.Location = New System.Drawing.Point(12, 163)
        Me.lblCalculatedValue.Name = "lblCalculatedValue"
        Me.lblCalculatedValue.Size = New System.Drawing.Size(86, 13)
        Me.lblCalculatedValue.TabIndex = 49
        Me.lblCalculatedValue.Text = "Calculated value"
        '
        'lblPeriods
        '
        Me.lblPeriods.AutoSize = True
        Me.lblPeriods.Location = New System.Drawing.Point(12, 110)
        Me.lblPeriods.Name = "lblPeriods"
        Me.lblPeriods.Size = New System.Drawing.Size(42, 13)
        Me.lblPeriods.TabIndex = 46
        Me.lblPeriods.Text = "Periods"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 58)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(63, 13)
        Me.lblRate.TabIndex = 44
        Me.lblRate.Text = "Interest rate"
        '
        'lblFirstPayment
        '
        Me.lblFirstPayment.AutoSize = True
        Me.lblFirstPayment.Location = New System.Drawing.Point(12, 32)
        Me.lblFirstPayment.Name = "lblFirstPayment"
        Me.lblFirstPayment.Size = New System.Drawing.Size(69, 13)
        Me.lblFirstPayment.TabIndex = 42
        Me.lblFirstPayment.Text = "First payment"
        '
        'txtGrowthRate
        '
        Me.txtGrowthRate.Location = New System.Drawing.Point(112, 81)
        Me.txtGrowthRate.Name = "txtGrowthRate"
        Me.txtGrowthRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGrowthRate.Size = New System.Drawing.Size(100, 20)
        Me.txtGrowthRate.TabIndex = 3
        '
        'lblGrowthRate
        '
        Me.lblGrowthRate.AutoSize = True
        Me.lblGrowthRate.Location = New System.Drawing.Point(12, 84)
        Me.lblGrowthRate.Name = "lblGrowthRate"
        Me.lblGrowthRate.Size = New System.Drawing.Size(62, 13)
        Me.lblGrowthRate.TabIndex = 52
        Me.lblGrowthRate.Text = "Growth rate"
        '
        'cmbDueAt
        '
        Me.cmbDueAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDueAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDueAt.FormattingEnabled = True
        Me.cmbDueAt.Location = New System.Drawing.Point(112, 133)
        Me.cmbDueAt.Name = "cmbDueAt"
        Me.cmbDueAt.Size = New System.Drawing.Size(100, 21)
        Me.cmbDueAt.TabIndex = 6
        '
        'lblPaymentDueAt
        '
        Me.lblPaymentDueAt.AutoSize = True
        Me.lblPaymentDueAt.Location = New System.Drawing.Point(12, 137)
        Me.lblPaymentDueAt.Name = "lblPaymentDueAt"
        Me.lblPaymentDueAt.Size = New System.Drawing.Size(81, 13)
        Me.lblPaymentDueAt.TabIndex = 54
        Me.lblPaymentDueAt.Text = "Payment due at"
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(214, 58)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 56
        Me.lblPerYear.Text = "% per year"
        '
        'lblPerPeriod
        '
        Me.lblPerPeriod.AutoSize = True
        Me.lblPerPeriod.Location = New System.Drawing.Point(214, 84)
        Me.lblPerPeriod.Name = "lblPerPeriod"
        Me.lblPerPeriod.Size = New System.Drawing.Size(65, 13)
        Me.lblPerPeriod.TabIndex = 57
        Me.lblPerPeriod.Text = "% per period"
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(313, 188)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 131
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(291, 188)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 130
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'F_AnnuityGrowing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(341, 216)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.lblPerPeriod)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.cmbDueAt)
        Me.Controls.Add(Me.lblPaymentDueAt)
        Me.Controls.Add(Me.txtGrowthRate)
        Me.Controls.Add(Me.lblGrowthRate)
        Me.Controls.Add(Me.pnlPeriods)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtPeriods)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtFirstPayment)
        Me.Controls.Add(Me.lblCalculatedValue)
        Me.Controls.Add(Me.lblPeriods)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblFirstPayment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "F_AnnuityGrowing"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Annuity - Growing"
        Me.pnlPeriods.ResumeLayout(False)
        Me.pnlPeriods.PerformLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlPeriods As Panel
    Friend WithEvents rdoYears As RadioButton
    Friend WithEvents rdoMonths As RadioButton
    Friend WithEvents txtCalculatedValue As TextBox
    Friend WithEvents txtPeriods As TextBox
    Friend WithEvents txtRate As TextBox
    Friend WithEvents txtFirstPayment As TextBox
    Friend WithEvents lblCalculatedValue As Label
    Friend WithEvents lblPeriods As Label
    Friend WithEvents lblRate As Label
    Friend WithEvents lblFirstPayment As Label
    Friend WithEvents txtGrowthRate As TextBox
    Friend WithEvents lblGrowthRate As Label
    Friend WithEvents cmbDueAt As ComboBox
    Friend WithEvents lblPaymentDueAt As Label
    Friend WithEvents lblPerYear As Label
    Friend WithEvents lblPerPeriod As Label
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents picCopy As PictureBox
    Friend WithEvents picCalculate As PictureBox
End Class
