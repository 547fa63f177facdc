<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Snowball_Debt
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.txtMinimumPayment = New System.Windows.Forms.TextBox()
        Me.lblMinimumPayment = New System.Windows.Forms.Label()
        Me.txtInterestRate = New System.Windows.Forms.TextBox()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.lblNextDueDate = New System.Windows.Forms.Label()
        Me.dtpDueDate = New System.Windows.Forms.DateTimePicker()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 19)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(109, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(199, 20)
        Me.txtName.TabIndex = 0
        '
        'txtBalance
        '
        Me.txtBalance.Location = New System.Drawing.Point(109, 42)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(104, 20)
        Me.txtBalance.TabIndex = 1
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(12, 45)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(46, 13)
        Me.lblBalance.TabIndex = 2
        Me.lblBalance.Text = "Balance"
        '
        'txtMinimumPayment
        '
        Me.txtMinimumPayment.Location = New System.Drawing.Point(109, 68)
        Me.txtMinimumPayment.Name = "txtMinimumPayment"
        Me.txtMinimumPayment.Size = New System.Drawing.Size(104, 20)
        Me.txtMinimumPayment.TabIndex = 2
        Me.txtMinimumPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinimumPayment
        '
        Me.lblMinimumPayment.AutoSize = True
        Me.lblMinimumPayment.Location = New System.Drawing.Point(12, 71)
        Me.lblMinimumPayment.Name = "lblMinimumPayment"
        Me.lblMinimumPayment.Size = New System.Drawing.Size(91, 13)
        Me.lblMinimumPayment.TabIndex = 4
        Me.lblMinimumPayment.Text = "Minimum payment"
        '
        'txtInterestRate
        '
        Me.txtInterestRate.Location = New System.Drawing.Point(109, 94)
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(104, 20)
        Me.txtInterestRate.TabIndex = 3
        Me.txtInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Location = New System.Drawing.Point(12, 97)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(63, 13)
        Me.lblInterestRate.TabIndex = 6
        Me.lblInterestRate.Text = "Interest rate"
        '
        'lblNextDueDate
        '
        Me.lblNextDueDate.AutoSize = True
        Me.lblNextDueDate.Location = New System.Drawing.Point(12, 124)
        Me.lblNextDueDate.Name = "lblNextDueDate"
        Me.lblNextDueDate.Size = New System.Drawing.Size(74, 13)
        Me.lblNextDueDate.TabIndex = 8
        Me.lblNextDueDate.Text = "Next due date"
        '
        'dtpDueDate
        '
        Me.dtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDueDate.Location = New System.Drawing.Point(109, 120)
        Me.dtpDueDate.Name = "dtpDueDate"
        Me.dtpDueDate.Size = New System.Drawing.Size(104, 20)
        Me.dtpDueDate.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(221, 165)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 25)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(215, 97)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 56
        Me.lblPerYear.Text = "% per year"
        '
        'F_Snowball_Debt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(326, 202)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dtpDueDate)
        Me.Controls.Add(Me.lblNextDueDate)
        Me.Controls.Add(Me.txtInterestRate)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.txtMinimumPayment)
        Me.Controls.Add(Me.lblMinimumPayment)
        Me.Controls.Add(Me.txtBalance)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Snowball_Debt"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Snowball Debt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblName As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents txtBalance As TextBox
    Friend WithEvents lblBalance As Label
    Friend WithEvents txtMinimumPayment As TextBox
    Friend WithEvents lblMinimumPayment As Label
    Friend WithEvents txtInterestRate As TextBox
    Friend WithEvents lblInterestRate As Label
    Friend WithEvents lblNextDueDate As Label
    Friend WithEvents dtpDueDate As DateTimePicker
    Friend WithEvents btnOK As Button
    Friend WithEvents lblPerYear As Label
End Class
