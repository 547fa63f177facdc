<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Sinking_Fund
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtGoalAmount = New System.Windows.Forms.TextBox()
        Me.lblGoalAmount = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartOnOrAfter = New System.Windows.Forms.Label()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.cmbFundedOn = New System.Windows.Forms.ComboBox()
        Me.lblSetAsideOn = New System.Windows.Forms.Label()
        Me.dtpReachByDate = New System.Windows.Forms.DateTimePicker()
        Me.lblReachBy = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(56, 25)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(249, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(15, 28)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 32
        Me.lblName.Text = "Name"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(230, 183)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtGoalAmount
        '
        Me.txtGoalAmount.Location = New System.Drawing.Point(195, 51)
        Me.txtGoalAmount.Name = "txtGoalAmount"
        Me.txtGoalAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtGoalAmount.TabIndex = 1
        Me.txtGoalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGoalAmount
        '
        Me.lblGoalAmount.AutoSize = True
        Me.lblGoalAmount.Location = New System.Drawing.Point(15, 54)
        Me.lblGoalAmount.Name = "lblGoalAmount"
        Me.lblGoalAmount.Size = New System.Drawing.Size(152, 13)
        Me.lblGoalAmount.TabIndex = 37
        Me.lblGoalAmount.Text = "Goal amount of money needed"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(195, 77)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStartDate.TabIndex = 2
        '
        'lblStartOnOrAfter
        '
        Me.lblStartOnOrAfter.AutoSize = True
        Me.lblStartOnOrAfter.Location = New System.Drawing.Point(15, 80)
        Me.lblStartOnOrAfter.Name = "lblStartOnOrAfter"
        Me.lblStartOnOrAfter.Size = New System.Drawing.Size(171, 13)
        Me.lblStartOnOrAfter.TabIndex = 39
        Me.lblStartOnOrAfter.Text = "Start to set aside money on or after"
        '
        'chkShown
        '
        Me.chkShown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShown.AutoSize = True
        Me.chkShown.Checked = True
        Me.chkShown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShown.Location = New System.Drawing.Point(18, 187)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(109, 17)
        Me.chkShown.TabIndex = 5
        Me.chkShown.Text = "Include in Cash Plan"
        Me.chkShown.UseVisualStyleBackColor = True
        '
        'cmbFundedOn
        '
        Me.cmbFundedOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundedOn.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFundedOn.FormattingEnabled = True
        Me.cmbFundedOn.Location = New System.Drawing.Point(195, 103)
        Me.cmbFundedOn.Name = "cmbFundedOn"
        Me.cmbFundedOn.Size = New System.Drawing.Size(110, 22)
        Me.cmbFundedOn.TabIndex = 3
        '
        'lblSetAsideOn
        '
        Me.lblSetAsideOn.AutoSize = True
        Me.lblSetAsideOn.Location = New System.Drawing.Point(15, 106)
        Me.lblSetAsideOn.Name = "lblSetAsideOn"
        Me.lblSetAsideOn.Size = New System.Drawing.Size(100, 13)
        Me.lblSetAsideOn.TabIndex = 41
        Me.lblSetAsideOn.Text = "Set aside money on"
        '
        'dtpReachByDate
        '
        Me.dtpReachByDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpReachByDate.Location = New System.Drawing.Point(195, 130)
        Me.dtpReachByDate.Name = "dtpReachByDate"
        Me.dtpReachByDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpReachByDate.TabIndex = 4
        '
        'lblReachBy
        '
        Me.lblReachBy.AutoSize = True
        Me.lblReachBy.Location = New System.Drawing.Point(15, 133)
        Me.lblReachBy.Name = "lblReachBy"
        Me.lblReachBy.Size = New System.Drawing.Size(178, 13)
        Me.lblReachBy.TabIndex = 44
        Me.lblReachBy.Text = "Reach the goal amount of money by"
        '
        'F_Sinking_Fund
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 218)
        Me.Controls.Add(Me.lblReachBy)
        Me.Controls.Add(Me.dtpReachByDate)
        Me.Controls.Add(Me.cmbFundedOn)
        Me.Controls.Add(Me.lblSetAsideOn)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartOnOrAfter)
        Me.Controls.Add(Me.txtGoalAmount)
        Me.Controls.Add(Me.lblGoalAmount)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Sinking_Fund"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sinking Fund"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtGoalAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblGoalAmount As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStartOnOrAfter As System.Windows.Forms.Label
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents cmbFundedOn As System.Windows.Forms.ComboBox
    Friend WithEvents lblSetAsideOn As System.Windows.Forms.Label
    Friend WithEvents dtpReachByDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReachBy As System.Windows.Forms.Label
End Class
