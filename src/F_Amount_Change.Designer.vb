<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Amount_Change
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
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.grpLifespan = New System.Windows.Forms.GroupBox()
        Me.dtpStopDate = New System.Windows.Forms.DateTimePicker()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.nudOccursNTimes = New System.Windows.Forms.NumericUpDown()
        Me.rdoOccursNTimes = New System.Windows.Forms.RadioButton()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpLifespan.SuspendLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(100, 12)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(250, 20)
        Me.txtDescription.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 15)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 10
        Me.lblDescription.Text = "Description"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(100, 38)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStartDate.TabIndex = 1
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(12, 41)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(60, 13)
        Me.lblStartDate.TabIndex = 11
        Me.lblStartDate.Text = "Starting on"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(100, 64)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtAmount.TabIndex = 2
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 67)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblAmount.TabIndex = 12
        Me.lblAmount.Text = "New amount"
        '
        'grpLifespan
        '
        Me.grpLifespan.Controls.Add(Me.dtpStopDate)
        Me.grpLifespan.Controls.Add(Me.rdoStopDate)
        Me.grpLifespan.Controls.Add(Me.lblTimes)
        Me.grpLifespan.Controls.Add(Me.nudOccursNTimes)
        Me.grpLifespan.Controls.Add(Me.rdoOccursNTimes)
        Me.grpLifespan.Controls.Add(Me.rdoNoEndDate)
        Me.grpLifespan.Location = New System.Drawing.Point(15, 94)
        Me.grpLifespan.Name = "grpLifespan"
        Me.grpLifespan.Size = New System.Drawing.Size(335, 113)
        Me.grpLifespan.TabIndex = 3
        Me.grpLifespan.TabStop = False
        Me.grpLifespan.Text = "  The new amount will last  "
        '
        'dtpStopDate
        '
        Me.dtpStopDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStopDate.Location = New System.Drawing.Point(62, 78)
        Me.dtpStopDate.Name = "dtpStopDate"
        Me.dtpStopDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStopDate.TabIndex = 4
        '
        'rdoStopDate
        '
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(17, 79)
        Me.rdoStopDate.Name = "rdoStopDate"
        Me.rdoStopDate.Size = New System.Drawing.Size(44, 17)
        Me.rdoStopDate.TabIndex = 3
        Me.rdoStopDate.Text = "until"
        Me.rdoStopDate.UseVisualStyleBackColor = True
        '
        'lblTimes
        '
        Me.lblTimes.AutoSize = True
        Me.lblTimes.Location = New System.Drawing.Point(115, 54)
        Me.lblTimes.Name = "lblTimes"
        Me.lblTimes.Size = New System.Drawing.Size(37, 13)
        Me.lblTimes.TabIndex = 75
        Me.lblTimes.Text = "time(s)"
        '
        'nudOccursNTimes
        '
        Me.nudOccursNTimes.Location = New System.Drawing.Point(59, 52)
        Me.nudOccursNTimes.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudOccursNTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccursNTimes.Name = "nudOccursNTimes"
        Me.nudOccursNTimes.Size = New System.Drawing.Size(54, 20)
        Me.nudOccursNTimes.TabIndex = 2
        Me.nudOccursNTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoOccursNTimes
        '
        Me.rdoOccursNTimes.AutoSize = True
        Me.rdoOccursNTimes.Location = New System.Drawing.Point(17, 52)
        Me.rdoOccursNTimes.Name = "rdoOccursNTimes"
        Me.rdoOccursNTimes.Size = New System.Drawing.Size(41, 17)
        Me.rdoOccursNTimes.TabIndex = 1
        Me.rdoOccursNTimes.Text = "just"
        Me.rdoOccursNTimes.UseVisualStyleBackColor = True
        '
        'rdoNoEndDate
        '
        Me.rdoNoEndDate.AutoSize = True
        Me.rdoNoEndDate.Checked = True
        Me.rdoNoEndDate.Location = New System.Drawing.Point(17, 27)
        Me.rdoNoEndDate.Name = "rdoNoEndDate"
        Me.rdoNoEndDate.Size = New System.Drawing.Size(143, 17)
        Me.rdoNoEndDate.TabIndex = 0
        Me.rdoNoEndDate.TabStop = True
        Me.rdoNoEndDate.Text = "for the foreseeable future"
        Me.rdoNoEndDate.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(275, 217)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'F_Amount_Change
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(362, 252)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.grpLifespan)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Amount_Change"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Amount Change"
        Me.grpLifespan.ResumeLayout(False)
        Me.grpLifespan.PerformLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents lblDescription As Label
    Friend WithEvents dtpStartDate As DateTimePicker
    Friend WithEvents lblStartDate As Label
    Friend WithEvents txtAmount As TextBox
    Friend WithEvents lblAmount As Label
    Friend WithEvents grpLifespan As GroupBox
    Friend WithEvents dtpStopDate As DateTimePicker
    Friend WithEvents rdoStopDate As RadioButton
    Friend WithEvents lblTimes As Label
    Friend WithEvents nudOccursNTimes As NumericUpDown
    Friend WithEvents rdoOccursNTimes As RadioButton
    Friend WithEvents rdoNoEndDate As RadioButton
    Friend WithEvents btnOK As Button
End Class
