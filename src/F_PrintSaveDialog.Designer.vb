<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PrintSaveDialog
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblReportHeading = New System.Windows.Forms.Label()
        Me.txtReportHeading = New System.Windows.Forms.TextBox()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.nudColumnSpacing = New System.Windows.Forms.NumericUpDown()
        Me.lblColumnSpacing = New System.Windows.Forms.Label()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColumnSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(460, 260)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblReportHeading
        '
        Me.lblReportHeading.AutoSize = True
        Me.lblReportHeading.Location = New System.Drawing.Point(12, 28)
        Me.lblReportHeading.Name = "lblReportHeading"
        Me.lblReportHeading.Size = New System.Drawing.Size(47, 13)
        Me.lblReportHeading.TabIndex = 6
        Me.lblReportHeading.Text = "Heading"
        '
        'txtReportHeading
        '
        Me.txtReportHeading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReportHeading.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportHeading.Location = New System.Drawing.Point(102, 25)
        Me.txtReportHeading.Multiline = True
        Me.txtReportHeading.Name = "txtReportHeading"
        Me.txtReportHeading.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReportHeading.Size = New System.Drawing.Size(433, 139)
        Me.txtReportHeading.TabIndex = 0
        Me.txtReportHeading.WordWrap = False
        '
        'chkCenter
        '
        Me.chkCenter.AutoSize = True
        Me.chkCenter.Checked = True
        Me.chkCenter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCenter.Location = New System.Drawing.Point(102, 170)
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.Size = New System.Drawing.Size(98, 17)
        Me.chkCenter.TabIndex = 1
        Me.chkCenter.Text = "Center heading"
        Me.chkCenter.UseVisualStyleBackColor = True
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(12, 195)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(49, 13)
        Me.lblFontSize.TabIndex = 7
        Me.lblFontSize.Text = "Font size"
        '
        'nudFontSize
        '
        Me.nudFontSize.Location = New System.Drawing.Point(102, 193)
        Me.nudFontSize.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(53, 20)
        Me.nudFontSize.TabIndex = 2
        Me.nudFontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nudColumnSpacing
        '
        Me.nudColumnSpacing.Location = New System.Drawing.Point(102, 219)
        Me.nudColumnSpacing.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudColumnSpacing.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColumnSpacing.Name = "nudColumnSpacing"
        Me.nudColumnSpacing.Size = New System.Drawing.Size(53, 20)
        Me.nudColumnSpacing.TabIndex = 3
        Me.nudColumnSpacing.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblColumnSpacing
        '
        Me.lblColumnSpacing.AutoSize = True
        Me.lblColumnSpacing.Location = New System.Drawing.Point(12, 221)
        Me.lblColumnSpacing.Name = "lblColumnSpacing"
        Me.lblColumnSpacing.Size = New System.Drawing.Size(82, 13)
        Me.lblColumnSpacing.TabIndex = 9
        Me.lblColumnSpacing.Text = "Column spacing"
        '
        'F_PrintSaveDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(547, 295)
        Me.Controls.Add(Me.nudColumnSpacing)
        Me.Controls.Add(Me.lblColumnSpacing)
        Me.Controls.Add(Me.nudFontSize)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.txtReportHeading)
        Me.Controls.Add(Me.lblReportHeading)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_PrintSaveDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print/Save Setup"
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColumnSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblReportHeading As System.Windows.Forms.Label
    Friend WithEvents txtReportHeading As System.Windows.Forms.TextBox
    Friend WithEvents chkCenter As System.Windows.Forms.CheckBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudColumnSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColumnSpacing As System.Windows.Forms.Label
End Class
