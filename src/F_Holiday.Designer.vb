<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Holiday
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
        Me.components = New System.ComponentModel.Container
        Me.cmbYearlyDayOfWeek = New System.Windows.Forms.ComboBox
        Me.rdoYearlyWeekdayInTheMonth = New System.Windows.Forms.RadioButton
        Me.cmbYearlyWeekInTheMonth = New System.Windows.Forms.ComboBox
        Me.rdoYearlyWorkdayInTheMonth = New System.Windows.Forms.RadioButton
        Me.lblYearlyWorkdayInTheMonth = New System.Windows.Forms.Label
        Me.cmbYearlyWorkdayInMonth = New System.Windows.Forms.ComboBox
        Me.rdoYearlyDayInTheMonth = New System.Windows.Forms.RadioButton
        Me.lblYearlyDayInTheMonth = New System.Windows.Forms.Label
        Me.cmbYearlyDayInMonth = New System.Windows.Forms.ComboBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmbYearlyMonth = New System.Windows.Forms.ComboBox
        Me.lblOnThe = New System.Windows.Forms.Label
        Me.lblHappensIn = New System.Windows.Forms.Label
        Me.btnTest = New System.Windows.Forms.Button
        Me.lblLastsFor = New System.Windows.Forms.Label
        Me.nudLastsFor = New System.Windows.Forms.NumericUpDown
        Me.lblDays = New System.Windows.Forms.Label
        Me.lblYearlyEvery = New System.Windows.Forms.Label
        Me.lblYearlyYears = New System.Windows.Forms.Label
        Me.nudYearlyEveryYYears = New System.Windows.Forms.NumericUpDown
        Me.chkOnWeekendsAddWeekday = New System.Windows.Forms.CheckBox
        Me.txtNextObservance = New System.Windows.Forms.TextBox
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblOnWeekends = New System.Windows.Forms.Label
        Me.lblWhenOnSunday = New System.Windows.Forms.Label
        Me.lblHappensNextIn = New System.Windows.Forms.Label
        CType(Me.nudLastsFor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbYearlyDayOfWeek
        '
        Me.cmbYearlyDayOfWeek.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayOfWeek.FormattingEnabled = True
        Me.cmbYearlyDayOfWeek.Location = New System.Drawing.Point(197, 133)
        Me.cmbYearlyDayOfWeek.Name = "cmbYearlyDayOfWeek"
        Me.cmbYearlyDayOfWeek.Size = New System.Drawing.Size(121, 22)
        Me.cmbYearlyDayOfWeek.TabIndex = 8
        '
        'rdoYearlyWeekdayInTheMonth
        '
        Me.rdoYearlyWeekdayInTheMonth.AutoSize = True
        Me.rdoYearlyWeekdayInTheMonth.Location = New System.Drawing.Point(101, 136)
        Me.rdoYearlyWeekdayInTheMonth.Name = "rdoYearlyWeekdayInTheMonth"
        Me.rdoYearlyWeekdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWeekdayInTheMonth.TabIndex = 6
        Me.rdoYearlyWeekdayInTheMonth.UseVisualStyleBackColor = True
        '
        'cmbYearlyWeekInTheMonth
        '
        Me.cmbYearlyWeekInTheMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyWeekInTheMonth.FormattingEnabled = True
        Me.cmbYearlyWeekInTheMonth.Location = New System.Drawing.Point(121, 133)
        Me.cmbYearlyWeekInTheMonth.Name = "cmbYearlyWeekInTheMonth"
        Me.cmbYearlyWeekInTheMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyWeekInTheMonth.TabIndex = 7
        '
        'rdoYearlyWorkdayInTheMonth
        '
        Me.rdoYearlyWorkdayInTheMonth.AutoSize = True
        Me.rdoYearlyWorkdayInTheMonth.Location = New System.Drawing.Point(101, 109)
        Me.rdoYearlyWorkdayInTheMonth.Name = "rdoYearlyWorkdayInTheMonth"
        Me.rdoYearlyWorkdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWorkdayInTheMonth.TabIndex = 4
        Me.rdoYearlyWorkdayInTheMonth.UseVisualStyleBackColor = True
        '
        'lblYearlyWorkdayInTheMonth
        '
        Me.lblYearlyWorkdayInTheMonth.AutoSize = True
        Me.lblYearlyWorkdayInTheMonth.Location = New System.Drawing.Point(194, 109)
        Me.lblYearlyWorkdayInTheMonth.Name = "lblYearlyWorkdayInTheMonth"
        Me.lblYearlyWorkdayInTheMonth.Size = New System.Drawing.Size(47, 13)
        Me.lblYearlyWorkdayInTheMonth.TabIndex = 57
        Me.lblYearlyWorkdayInTheMonth.Text = "workday"
        '
        'cmbYearlyWorkdayInMonth
        '
        Me.cmbYearlyWorkdayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyWorkdayInMonth.FormattingEnabled = True
        Me.cmbYearlyWorkdayInMonth.Location = New System.Drawing.Point(121, 106)
        Me.cmbYearlyWorkdayInMonth.Name = "cmbYearlyWorkdayInMonth"
        Me.cmbYearlyWorkdayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyWorkdayInMonth.TabIndex = 5
        '
        'rdoYearlyDayInTheMonth
        '
        Me.rdoYearlyDayInTheMonth.AutoSize = True
        Me.rdoYearlyDayInTheMonth.Checked = True
        Me.rdoYearlyDayInTheMonth.Location = New System.Drawing.Point(101, 81)
        Me.rdoYearlyDayInTheMonth.Name = "rdoYearlyDayInTheMonth"
        Me.rdoYearlyDayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyDayInTheMonth.TabIndex = 2
        Me.rdoYearlyDayInTheMonth.TabStop = True
        Me.rdoYearlyDayInTheMonth.UseVisualStyleBackColor = True
        '
        'lblYearlyDayInTheMonth
        '
        Me.lblYearlyDayInTheMonth.AutoSize = True
        Me.lblYearlyDayInTheMonth.Location = New System.Drawing.Point(194, 81)
        Me.lblYearlyDayInTheMonth.Name = "lblYearlyDayInTheMonth"
        Me.lblYearlyDayInTheMonth.Size = New System.Drawing.Size(24, 13)
        Me.lblYearlyDayInTheMonth.TabIndex = 56
        Me.lblYearlyDayInTheMonth.Text = "day"
        '
        'cmbYearlyDayInMonth
        '
        Me.cmbYearlyDayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayInMonth.FormattingEnabled = True
        Me.cmbYearlyDayInMonth.Location = New System.Drawing.Point(121, 78)
        Me.cmbYearlyDayInMonth.Name = "cmbYearlyDayInMonth"
        Me.cmbYearlyDayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyDayInMonth.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(103, 25)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(268, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 28)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 60
        Me.lblName.Text = "Name"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(296, 307)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cmbYearlyMonth
        '
        Me.cmbYearlyMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyMonth.FormattingEnabled = True
        Me.cmbYearlyMonth.Location = New System.Drawing.Point(103, 51)
        Me.cmbYearlyMonth.Name = "cmbYearlyMonth"
        Me.cmbYearlyMonth.Size = New System.Drawing.Size(121, 21)
        Me.cmbYearlyMonth.TabIndex = 1
        '
        'lblOnThe
        '
        Me.lblOnThe.AutoSize = True
        Me.lblOnThe.Location = New System.Drawing.Point(12, 81)
        Me.lblOnThe.Name = "lblOnThe"
        Me.lblOnThe.Size = New System.Drawing.Size(39, 13)
        Me.lblOnThe.TabIndex = 64
        Me.lblOnThe.Text = "On the"
        '
        'lblHappensIn
        '
        Me.lblHappensIn.AutoSize = True
        Me.lblHappensIn.Location = New System.Drawing.Point(12, 54)
        Me.lblHappensIn.Name = "lblHappensIn"
        Me.lblHappensIn.Size = New System.Drawing.Size(61, 13)
        Me.lblHappensIn.TabIndex = 65
        Me.lblHappensIn.Text = "Happens in"
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTest.Location = New System.Drawing.Point(12, 307)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 24)
        Me.btnTest.TabIndex = 13
        Me.btnTest.TabStop = False
        Me.btnTest.Text = "Test"
        Me.tlpTooltip.SetToolTip(Me.btnTest, "Verify holiday settings (Ctrl+Shift+T)")
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'lblLastsFor
        '
        Me.lblLastsFor.AutoSize = True
        Me.lblLastsFor.Location = New System.Drawing.Point(12, 163)
        Me.lblLastsFor.Name = "lblLastsFor"
        Me.lblLastsFor.Size = New System.Drawing.Size(65, 13)
        Me.lblLastsFor.TabIndex = 66
        Me.lblLastsFor.Text = "And lasts for"
        '
        'nudLastsFor
        '
        Me.nudLastsFor.Location = New System.Drawing.Point(103, 161)
        Me.nudLastsFor.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudLastsFor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLastsFor.Name = "nudLastsFor"
        Me.nudLastsFor.Size = New System.Drawing.Size(54, 20)
        Me.nudLastsFor.TabIndex = 9
        Me.nudLastsFor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(163, 163)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(35, 13)
        Me.lblDays.TabIndex = 68
        Me.lblDays.Text = "day(s)"
        '
        'lblYearlyEvery
        '
        Me.lblYearlyEvery.AutoSize = True
        Me.lblYearlyEvery.Location = New System.Drawing.Point(12, 208)
        Me.lblYearlyEvery.Name = "lblYearlyEvery"
        Me.lblYearlyEvery.Size = New System.Drawing.Size(79, 13)
        Me.lblYearlyEvery.TabIndex = 71
        Me.lblYearlyEvery.Text = "Happens every"
        '
        'lblYearlyYears
        '
        Me.lblYearlyYears.AutoSize = True
        Me.lblYearlyYears.Location = New System.Drawing.Point(163, 208)
        Me.lblYearlyYears.Name = "lblYearlyYears"
        Me.lblYearlyYears.Size = New System.Drawing.Size(38, 13)
        Me.lblYearlyYears.TabIndex = 70
        Me.lblYearlyYears.Text = "year(s)"
        '
        'nudYearlyEveryYYears
        '
        Me.nudYearlyEveryYYears.Location = New System.Drawing.Point(103, 206)
        Me.nudYearlyEveryYYears.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudYearlyEveryYYears.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudYearlyEveryYYears.Name = "nudYearlyEveryYYears"
        Me.nudYearlyEveryYYears.Size = New System.Drawing.Size(54, 20)
        Me.nudYearlyEveryYYears.TabIndex = 10
        Me.nudYearlyEveryYYears.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkOnWeekendsAddWeekday
        '
        Me.chkOnWeekendsAddWeekday.AutoSize = True
        Me.chkOnWeekendsAddWeekday.Location = New System.Drawing.Point(103, 234)
        Me.chkOnWeekendsAddWeekday.Name = "chkOnWeekendsAddWeekday"
        Me.chkOnWeekendsAddWeekday.Size = New System.Drawing.Size(236, 17)
        Me.chkOnWeekendsAddWeekday.TabIndex = 12
        Me.chkOnWeekendsAddWeekday.Text = "When on Saturday, also observed on Friday."
        Me.chkOnWeekendsAddWeekday.UseVisualStyleBackColor = True
        '
        'txtNextObservance
        '
        Me.txtNextObservance.Location = New System.Drawing.Point(320, 205)
        Me.txtNextObservance.MaxLength = 4
        Me.txtNextObservance.Name = "txtNextObservance"
        Me.txtNextObservance.Size = New System.Drawing.Size(51, 20)
        Me.txtNextObservance.TabIndex = 11
        '
        'lblOnWeekends
        '
        Me.lblOnWeekends.AutoSize = True
        Me.lblOnWeekends.Location = New System.Drawing.Point(13, 234)
        Me.lblOnWeekends.Name = "lblOnWeekends"
        Me.lblOnWeekends.Size = New System.Drawing.Size(73, 13)
        Me.lblOnWeekends.TabIndex = 72
        Me.lblOnWeekends.Text = "On weekends"
        '
        'lblWhenOnSunday
        '
        Me.lblWhenOnSunday.AutoSize = True
        Me.lblWhenOnSunday.Location = New System.Drawing.Point(118, 254)
        Me.lblWhenOnSunday.Name = "lblWhenOnSunday"
        Me.lblWhenOnSunday.Size = New System.Drawing.Size(221, 13)
        Me.lblWhenOnSunday.TabIndex = 73
        Me.lblWhenOnSunday.Text = "When on Sunday, also observed on Monday."
        '
        'lblHappensNextIn
        '
        Me.lblHappensNextIn.AutoSize = True
        Me.lblHappensNextIn.Location = New System.Drawing.Point(234, 208)
        Me.lblHappensNextIn.Name = "lblHappensNextIn"
        Me.lblHappensNextIn.Size = New System.Drawing.Size(84, 13)
        Me.lblHappensNextIn.TabIndex = 74
        Me.lblHappensNextIn.Text = "Happens next in"
        '
        'F_Holiday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(385, 343)
        Me.Controls.Add(Me.lblHappensNextIn)
        Me.Controls.Add(Me.lblWhenOnSunday)
        Me.Controls.Add(Me.lblOnWeekends)
        Me.Controls.Add(Me.txtNextObservance)
        Me.Controls.Add(Me.chkOnWeekendsAddWeekday)
        Me.Controls.Add(Me.lblYearlyEvery)
        Me.Controls.Add(Me.lblYearlyYears)
        Me.Controls.Add(Me.nudYearlyEveryYYears)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.nudLastsFor)
        Me.Controls.Add(Me.lblLastsFor)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.lblHappensIn)
        Me.Controls.Add(Me.lblOnThe)
        Me.Controls.Add(Me.cmbYearlyMonth)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cmbYearlyDayOfWeek)
        Me.Controls.Add(Me.rdoYearlyWeekdayInTheMonth)
        Me.Controls.Add(Me.cmbYearlyWeekInTheMonth)
        Me.Controls.Add(Me.rdoYearlyWorkdayInTheMonth)
        Me.Controls.Add(Me.lblYearlyWorkdayInTheMonth)
        Me.Controls.Add(Me.cmbYearlyWorkdayInMonth)
        Me.Controls.Add(Me.rdoYearlyDayInTheMonth)
        Me.Controls.Add(Me.lblYearlyDayInTheMonth)
        Me.Controls.Add(Me.cmbYearlyDayInMonth)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Holiday"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Holiday"
        CType(Me.nudLastsFor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbYearlyDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents rdoYearlyWeekdayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbYearlyWeekInTheMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoYearlyWorkdayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents lblYearlyWorkdayInTheMonth As System.Windows.Forms.Label
    Friend WithEvents cmbYearlyWorkdayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoYearlyDayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents lblYearlyDayInTheMonth As System.Windows.Forms.Label
    Friend WithEvents cmbYearlyDayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbYearlyMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnThe As System.Windows.Forms.Label
    Friend WithEvents lblHappensIn As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lblLastsFor As System.Windows.Forms.Label
    Friend WithEvents nudLastsFor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblYearlyEvery As System.Windows.Forms.Label
    Friend WithEvents lblYearlyYears As System.Windows.Forms.Label
    Friend WithEvents nudYearlyEveryYYears As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOnWeekendsAddWeekday As System.Windows.Forms.CheckBox
    Friend WithEvents txtNextObservance As System.Windows.Forms.TextBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lblOnWeekends As System.Windows.Forms.Label
    Friend WithEvents lblWhenOnSunday As System.Windows.Forms.Label
    Friend WithEvents lblHappensNextIn As System.Windows.Forms.Label
End Class
