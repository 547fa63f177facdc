<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Card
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
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtSecurityCode = New System.Windows.Forms.TextBox()
        Me.lblSecurityCode = New System.Windows.Forms.Label()
        Me.lblExpires = New System.Windows.Forms.Label()
        Me.cmbExpiresMonth = New System.Windows.Forms.ComboBox()
        Me.cmbExpiresYear = New System.Windows.Forms.ComboBox()
        Me.lblSlant = New System.Windows.Forms.Label()
        Me.txtNameOnCard = New System.Windows.Forms.TextBox()
        Me.lblNameOnCard = New System.Windows.Forms.Label()
        Me.lblMemberSince = New System.Windows.Forms.Label()
        Me.txtMemberSince = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.chkNoExpirationDate = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.AutoSize = True
        Me.lblAccountNumber.Location = New System.Drawing.Point(12, 30)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(85, 13)
        Me.lblAccountNumber.TabIndex = 0
        Me.lblAccountNumber.Text = "Account number"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountNumber.Location = New System.Drawing.Point(105, 27)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(196, 20)
        Me.txtAccountNumber.TabIndex = 0
        '
        'txtSecurityCode
        '
        Me.txtSecurityCode.Location = New System.Drawing.Point(105, 53)
        Me.txtSecurityCode.MaxLength = 3
        Me.txtSecurityCode.Name = "txtSecurityCode"
        Me.txtSecurityCode.Size = New System.Drawing.Size(38, 20)
        Me.txtSecurityCode.TabIndex = 1
        '
        'lblSecurityCode
        '
        Me.lblSecurityCode.AutoSize = True
        Me.lblSecurityCode.Location = New System.Drawing.Point(12, 56)
        Me.lblSecurityCode.Name = "lblSecurityCode"
        Me.lblSecurityCode.Size = New System.Drawing.Size(72, 13)
        Me.lblSecurityCode.TabIndex = 2
        Me.lblSecurityCode.Text = "Security code"
        '
        'lblExpires
        '
        Me.lblExpires.AutoSize = True
        Me.lblExpires.Location = New System.Drawing.Point(12, 82)
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.Size = New System.Drawing.Size(41, 13)
        Me.lblExpires.TabIndex = 4
        Me.lblExpires.Text = "Expires"
        '
        'cmbExpiresMonth
        '
        Me.cmbExpiresMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpiresMonth.FormattingEnabled = True
        Me.cmbExpiresMonth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cmbExpiresMonth.Location = New System.Drawing.Point(105, 79)
        Me.cmbExpiresMonth.Name = "cmbExpiresMonth"
        Me.cmbExpiresMonth.Size = New System.Drawing.Size(38, 21)
        Me.cmbExpiresMonth.TabIndex = 2
        '
        'cmbExpiresYear
        '
        Me.cmbExpiresYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpiresYear.FormattingEnabled = True
        Me.cmbExpiresYear.Location = New System.Drawing.Point(161, 79)
        Me.cmbExpiresYear.Name = "cmbExpiresYear"
        Me.cmbExpiresYear.Size = New System.Drawing.Size(73, 21)
        Me.cmbExpiresYear.TabIndex = 3
        '
        'lblSlant
        '
        Me.lblSlant.AutoSize = True
        Me.lblSlant.Location = New System.Drawing.Point(146, 82)
        Me.lblSlant.Name = "lblSlant"
        Me.lblSlant.Size = New System.Drawing.Size(12, 13)
        Me.lblSlant.TabIndex = 7
        Me.lblSlant.Text = "/"
        '
        'txtNameOnCard
        '
        Me.txtNameOnCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNameOnCard.Location = New System.Drawing.Point(105, 129)
        Me.txtNameOnCard.Name = "txtNameOnCard"
        Me.txtNameOnCard.Size = New System.Drawing.Size(196, 20)
        Me.txtNameOnCard.TabIndex = 5
        '
        'lblNameOnCard
        '
        Me.lblNameOnCard.AutoSize = True
        Me.lblNameOnCard.Location = New System.Drawing.Point(12, 132)
        Me.lblNameOnCard.Name = "lblNameOnCard"
        Me.lblNameOnCard.Size = New System.Drawing.Size(74, 13)
        Me.lblNameOnCard.TabIndex = 8
        Me.lblNameOnCard.Text = "Name on card"
        '
        'lblMemberSince
        '
        Me.lblMemberSince.AutoSize = True
        Me.lblMemberSince.Location = New System.Drawing.Point(12, 158)
        Me.lblMemberSince.Name = "lblMemberSince"
        Me.lblMemberSince.Size = New System.Drawing.Size(73, 13)
        Me.lblMemberSince.TabIndex = 10
        Me.lblMemberSince.Text = "Member since"
        '
        'txtMemberSince
        '
        Me.txtMemberSince.Location = New System.Drawing.Point(105, 155)
        Me.txtMemberSince.MaxLength = 4
        Me.txtMemberSince.Name = "txtMemberSince"
        Me.txtMemberSince.Size = New System.Drawing.Size(38, 20)
        Me.txtMemberSince.TabIndex = 6
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(226, 208)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(105, 123)
        Me.TextBox1.MaxLength = 4
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(38, 20)
        Me.TextBox1.TabIndex = 5
        '
        'chkNoExpirationDate
        '
        Me.chkNoExpirationDate.AutoSize = True
        Me.chkNoExpirationDate.Location = New System.Drawing.Point(105, 106)
        Me.chkNoExpirationDate.Name = "chkNoExpirationDate"
        Me.chkNoExpirationDate.Size = New System.Drawing.Size(112, 17)
        Me.chkNoExpirationDate.TabIndex = 4
        Me.chkNoExpirationDate.Text = "No expiration date"
        Me.chkNoExpirationDate.UseVisualStyleBackColor = True
        '
        'F_Credit_Card_Card
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(313, 243)
        Me.Controls.Add(Me.chkNoExpirationDate)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtMemberSince)
        Me.Controls.Add(Me.lblMemberSince)
        Me.Controls.Add(Me.txtNameOnCard)
        Me.Controls.Add(Me.lblNameOnCard)
        Me.Controls.Add(Me.lblSlant)
        Me.Controls.Add(Me.cmbExpiresYear)
        Me.Controls.Add(Me.cmbExpiresMonth)
        Me.Controls.Add(Me.lblExpires)
        Me.Controls.Add(Me.txtSecurityCode)
        Me.Controls.Add(Me.lblSecurityCode)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.lblAccountNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Card"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSecurityCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSecurityCode As System.Windows.Forms.Label
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents cmbExpiresMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpiresYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblSlant As System.Windows.Forms.Label
    Friend WithEvents txtNameOnCard As System.Windows.Forms.TextBox
    Friend WithEvents lblNameOnCard As System.Windows.Forms.Label
    Friend WithEvents lblMemberSince As System.Windows.Forms.Label
    Friend WithEvents txtMemberSince As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chkNoExpirationDate As System.Windows.Forms.CheckBox
End Class
