<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Calculate_Net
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
        Me.txtNetHourlyRate = New System.Windows.Forms.TextBox()
        Me.lblNetHourlyRate = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpPaycheck = New System.Windows.Forms.GroupBox()
        Me.txtHours = New System.Windows.Forms.TextBox()
        Me.lblForHours = New System.Windows.Forms.Label()
        Me.txtPaycheckAmount = New System.Windows.Forms.TextBox()
        Me.rdoPaycheckAmount = New System.Windows.Forms.RadioButton()
        Me.grpDeductions = New System.Windows.Forms.GroupBox()
        Me.lblTotalDeductions = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.txtDeductionsPercent = New System.Windows.Forms.TextBox()
        Me.rdoGrossHourlyRate = New System.Windows.Forms.RadioButton()
        Me.txtGrossHourlyRate = New System.Windows.Forms.TextBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpPaycheckCalc = New System.Windows.Forms.GroupBox()
        Me.txtPaycheckCalcGrossAmt = New System.Windows.Forms.TextBox()
        Me.lblPaycheckCalcGrossAmt = New System.Windows.Forms.Label()
        Me.txtPaycheckCalcNetAmt = New System.Windows.Forms.TextBox()
        Me.lblPaycheckCalcNetAmt = New System.Windows.Forms.Label()
        Me.txtPaycheckCalcGrossRate = New System.Windows.Forms.TextBox()
        Me.rdoPaycheckCalcGross = New System.Windows.Forms.RadioButton()
        Me.grpPaycheck.SuspendLayout()
        Me.grpDeductions.SuspendLayout()
        Me.grpPaycheckCalc.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNetHourlyRate
        '
        Me.txtNetHourlyRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetHourlyRate.BackColor = System.Drawing.Color.White
        Me.txtNetHourlyRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetHourlyRate.Location = New System.Drawing.Point(236, 287)
        Me.txtNetHourlyRate.Name = "txtNetHourlyRate"
        Me.txtNetHourlyRate.ReadOnly = True
        Me.txtNetHourlyRate.Size = New System.Drawing.Size(100, 13)
        Me.txtNetHourlyRate.TabIndex = 10
        Me.txtNetHourlyRate.TabStop = False
        Me.txtNetHourlyRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNetHourlyRate
        '
        Me.lblNetHourlyRate.AutoSize = True
        Me.lblNetHourlyRate.Location = New System.Drawing.Point(15, 287)
        Me.lblNetHourlyRate.Name = "lblNetHourlyRate"
        Me.lblNetHourlyRate.Size = New System.Drawing.Size(127, 13)
        Me.lblNetHourlyRate.TabIndex = 9
        Me.lblNetHourlyRate.Text = "Calculated net hourly rate"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(276, 319)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'grpPaycheck
        '
        Me.grpPaycheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPaycheck.Controls.Add(Me.txtHours)
        Me.grpPaycheck.Controls.Add(Me.lblForHours)
        Me.grpPaycheck.Controls.Add(Me.txtPaycheckAmount)
        Me.grpPaycheck.Controls.Add(Me.rdoPaycheckAmount)
        Me.grpPaycheck.Location = New System.Drawing.Point(12, 203)
        Me.grpPaycheck.Name = "grpPaycheck"
        Me.grpPaycheck.Size = New System.Drawing.Size(340, 75)
        Me.grpPaycheck.TabIndex = 2
        Me.grpPaycheck.TabStop = False
        Me.grpPaycheck.Text = "  Using hours worked on a paycheck with no overtime  "
        '
        'txtHours
        '
        Me.txtHours.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHours.Location = New System.Drawing.Point(224, 44)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(100, 20)
        Me.txtHours.TabIndex = 1
        Me.txtHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblForHours
        '
        Me.lblForHours.AutoSize = True
        Me.lblForHours.Location = New System.Drawing.Point(22, 47)
        Me.lblForHours.Name = "lblForHours"
        Me.lblForHours.Size = New System.Drawing.Size(73, 13)
        Me.lblForHours.TabIndex = 11
        Me.lblForHours.Text = "Hours worked"
        '
        'txtPaycheckAmount
        '
        Me.txtPaycheckAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPaycheckAmount.Location = New System.Drawing.Point(224, 18)
        Me.txtPaycheckAmount.Name = "txtPaycheckAmount"
        Me.txtPaycheckAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtPaycheckAmount.TabIndex = 0
        Me.txtPaycheckAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoPaycheckAmount
        '
        Me.rdoPaycheckAmount.AutoSize = True
        Me.rdoPaycheckAmount.Location = New System.Drawing.Point(6, 19)
        Me.rdoPaycheckAmount.Name = "rdoPaycheckAmount"
        Me.rdoPaycheckAmount.Size = New System.Drawing.Size(111, 17)
        Me.rdoPaycheckAmount.TabIndex = 2
        Me.rdoPaycheckAmount.Text = "Paycheck amount"
        Me.rdoPaycheckAmount.UseVisualStyleBackColor = True
        '
        'grpDeductions
        '
        Me.grpDeductions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDeductions.Controls.Add(Me.lblTotalDeductions)
        Me.grpDeductions.Controls.Add(Me.lblPercent)
        Me.grpDeductions.Controls.Add(Me.txtDeductionsPercent)
        Me.grpDeductions.Controls.Add(Me.rdoGrossHourlyRate)
        Me.grpDeductions.Controls.Add(Me.txtGrossHourlyRate)
        Me.grpDeductions.Location = New System.Drawing.Point(12, 120)
        Me.grpDeductions.Name = "grpDeductions"
        Me.grpDeductions.Size = New System.Drawing.Size(340, 77)
        Me.grpDeductions.TabIndex = 1
        Me.grpDeductions.TabStop = False
        Me.grpDeductions.Text = "  Using total deduction percent  "
        '
        'lblTotalDeductions
        '
        Me.lblTotalDeductions.AutoSize = True
        Me.lblTotalDeductions.Location = New System.Drawing.Point(22, 48)
        Me.lblTotalDeductions.Name = "lblTotalDeductions"
        Me.lblTotalDeductions.Size = New System.Drawing.Size(186, 13)
        Me.lblTotalDeductions.TabIndex = 10
        Me.lblTotalDeductions.Text = "Total deductions from each paycheck"
        '
        'lblPercent
        '
        Me.lblPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(324, 48)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 9
        Me.lblPercent.Text = "%"
        '
        'txtDeductionsPercent
        '
        Me.txtDeductionsPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeductionsPercent.Location = New System.Drawing.Point(224, 45)
        Me.txtDeductionsPercent.Name = "txtDeductionsPercent"
        Me.txtDeductionsPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtDeductionsPercent.TabIndex = 1
        Me.txtDeductionsPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoGrossHourlyRate
        '
        Me.rdoGrossHourlyRate.AutoSize = True
        Me.rdoGrossHourlyRate.Location = New System.Drawing.Point(6, 20)
        Me.rdoGrossHourlyRate.Name = "rdoGrossHourlyRate"
        Me.rdoGrossHourlyRate.Size = New System.Drawing.Size(104, 17)
        Me.rdoGrossHourlyRate.TabIndex = 2
        Me.rdoGrossHourlyRate.Text = "Gross hourly rate"
        Me.rdoGrossHourlyRate.UseVisualStyleBackColor = True
        '
        'txtGrossHourlyRate
        '
        Me.txtGrossHourlyRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGrossHourlyRate.Location = New System.Drawing.Point(224, 19)
        Me.txtGrossHourlyRate.Name = "txtGrossHourlyRate"
        Me.txtGrossHourlyRate.Size = New System.Drawing.Size(100, 20)
        Me.txtGrossHourlyRate.TabIndex = 0
        Me.txtGrossHourlyRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpPaycheckCalc
        '
        Me.grpPaycheckCalc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPaycheckCalc.Controls.Add(Me.txtPaycheckCalcGrossAmt)
        Me.grpPaycheckCalc.Controls.Add(Me.lblPaycheckCalcGrossAmt)
        Me.grpPaycheckCalc.Controls.Add(Me.txtPaycheckCalcNetAmt)
        Me.grpPaycheckCalc.Controls.Add(Me.lblPaycheckCalcNetAmt)
        Me.grpPaycheckCalc.Controls.Add(Me.txtPaycheckCalcGrossRate)
        Me.grpPaycheckCalc.Controls.Add(Me.rdoPaycheckCalcGross)
        Me.grpPaycheckCalc.Location = New System.Drawing.Point(12, 12)
        Me.grpPaycheckCalc.Name = "grpPaycheckCalc"
        Me.grpPaycheckCalc.Size = New System.Drawing.Size(340, 102)
        Me.grpPaycheckCalc.TabIndex = 0
        Me.grpPaycheckCalc.TabStop = False
        Me.grpPaycheckCalc.Text = "  Using amounts on a paycheck with no overtime  "
        '
        'txtPaycheckCalcGrossAmt
        '
        Me.txtPaycheckCalcGrossAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPaycheckCalcGrossAmt.Location = New System.Drawing.Point(224, 44)
        Me.txtPaycheckCalcGrossAmt.Name = "txtPaycheckCalcGrossAmt"
        Me.txtPaycheckCalcGrossAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtPaycheckCalcGrossAmt.TabIndex = 1
        Me.txtPaycheckCalcGrossAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaycheckCalcGrossAmt
        '
        Me.lblPaycheckCalcGrossAmt.AutoSize = True
        Me.lblPaycheckCalcGrossAmt.Location = New System.Drawing.Point(22, 47)
        Me.lblPaycheckCalcGrossAmt.Name = "lblPaycheckCalcGrossAmt"
        Me.lblPaycheckCalcGrossAmt.Size = New System.Drawing.Size(193, 13)
        Me.lblPaycheckCalcGrossAmt.TabIndex = 13
        Me.lblPaycheckCalcGrossAmt.Text = "Gross check amount before deductions"
        '
        'txtPaycheckCalcNetAmt
        '
        Me.txtPaycheckCalcNetAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPaycheckCalcNetAmt.Location = New System.Drawing.Point(224, 70)
        Me.txtPaycheckCalcNetAmt.Name = "txtPaycheckCalcNetAmt"
        Me.txtPaycheckCalcNetAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtPaycheckCalcNetAmt.TabIndex = 2
        Me.txtPaycheckCalcNetAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaycheckCalcNetAmt
        '
        Me.lblPaycheckCalcNetAmt.AutoSize = True
        Me.lblPaycheckCalcNetAmt.Location = New System.Drawing.Point(22, 73)
        Me.lblPaycheckCalcNetAmt.Name = "lblPaycheckCalcNetAmt"
        Me.lblPaycheckCalcNetAmt.Size = New System.Drawing.Size(93, 13)
        Me.lblPaycheckCalcNetAmt.TabIndex = 11
        Me.lblPaycheckCalcNetAmt.Text = "Paycheck amount"
        '
        'txtPaycheckCalcGrossRate
        '
        Me.txtPaycheckCalcGrossRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPaycheckCalcGrossRate.Location = New System.Drawing.Point(224, 18)
        Me.txtPaycheckCalcGrossRate.Name = "txtPaycheckCalcGrossRate"
        Me.txtPaycheckCalcGrossRate.Size = New System.Drawing.Size(100, 20)
        Me.txtPaycheckCalcGrossRate.TabIndex = 0
        Me.txtPaycheckCalcGrossRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoPaycheckCalcGross
        '
        Me.rdoPaycheckCalcGross.AutoSize = True
        Me.rdoPaycheckCalcGross.Checked = True
        Me.rdoPaycheckCalcGross.Location = New System.Drawing.Point(6, 19)
        Me.rdoPaycheckCalcGross.Name = "rdoPaycheckCalcGross"
        Me.rdoPaycheckCalcGross.Size = New System.Drawing.Size(104, 17)
        Me.rdoPaycheckCalcGross.TabIndex = 2
        Me.rdoPaycheckCalcGross.TabStop = True
        Me.rdoPaycheckCalcGross.Text = "Gross hourly rate"
        Me.rdoPaycheckCalcGross.UseVisualStyleBackColor = True
        '
        'F_Calculate_Net
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(363, 355)
        Me.Controls.Add(Me.grpPaycheckCalc)
        Me.Controls.Add(Me.grpDeductions)
        Me.Controls.Add(Me.grpPaycheck)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtNetHourlyRate)
        Me.Controls.Add(Me.lblNetHourlyRate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Calculate_Net"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculate Net Hourly Rate"
        Me.grpPaycheck.ResumeLayout(False)
        Me.grpPaycheck.PerformLayout()
        Me.grpDeductions.ResumeLayout(False)
        Me.grpDeductions.PerformLayout()
        Me.grpPaycheckCalc.ResumeLayout(False)
        Me.grpPaycheckCalc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNetHourlyRate As TextBox
    Friend WithEvents lblNetHourlyRate As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents grpPaycheck As GroupBox
    Friend WithEvents txtHours As TextBox
    Friend WithEvents lblForHours As Label
    Friend WithEvents txtPaycheckAmount As TextBox
    Friend WithEvents rdoPaycheckAmount As RadioButton
    Friend WithEvents grpDeductions As GroupBox
    Friend WithEvents lblTotalDeductions As Label
    Friend WithEvents lblPercent As Label
    Friend WithEvents txtDeductionsPercent As TextBox
    Friend WithEvents rdoGrossHourlyRate As RadioButton
    Friend WithEvents txtGrossHourlyRate As TextBox
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents grpPaycheckCalc As GroupBox
    Friend WithEvents txtPaycheckCalcGrossAmt As TextBox
    Friend WithEvents lblPaycheckCalcGrossAmt As Label
    Friend WithEvents txtPaycheckCalcNetAmt As TextBox
    Friend WithEvents lblPaycheckCalcNetAmt As Label
    Friend WithEvents txtPaycheckCalcGrossRate As TextBox
    Friend WithEvents rdoPaycheckCalcGross As RadioButton
End Class
