<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Has_Statement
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
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.rdoNewCard = New System.Windows.Forms.RadioButton()
        Me.rdoOldCard = New System.Windows.Forms.RadioButton()
        Me.rdoHavePaidStatement = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.rdoHaveStatement = New System.Windows.Forms.RadioButton()
        Me.dtpPaymentDueDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPaymentDueDate = New System.Windows.Forms.Label()
        Me.txtStatementNewBalance = New System.Windows.Forms.TextBox()
        Me.lblStatementNewBalance = New System.Windows.Forms.Label()
        Me.dtpDateStatementClosed = New System.Windows.Forms.DateTimePicker()
        Me.lblDateStatementClosed = New System.Windows.Forms.Label()
        Me.rdoPastDue = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(24, 22)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 0
        Me.lblCardName.Text = "Card name"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Location = New System.Drawing.Point(24, 52)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(471, 13)
        Me.lblMsg.TabIndex = 1
        Me.lblMsg.Text = "You are entering activity for the first time for this credit card. Do you have a s" & _
            "tatement for this card?"
        '
        'rdoNewCard
        '
        Me.rdoNewCard.AutoSize = True
        Me.rdoNewCard.Checked = True
        Me.rdoNewCard.Location = New System.Drawing.Point(27, 79)
        Me.rdoNewCard.Name = "rdoNewCard"
        Me.rdoNewCard.Size = New System.Drawing.Size(232, 17)
        Me.rdoNewCard.TabIndex = 0
        Me.rdoNewCard.TabStop = True
        Me.rdoNewCard.Text = "This is the first time I've used this credit card"
        Me.rdoNewCard.UseVisualStyleBackColor = True
        '
        'rdoOldCard
        '
        Me.rdoOldCard.AutoSize = True
        Me.rdoOldCard.Location = New System.Drawing.Point(27, 102)
        Me.rdoOldCard.Name = "rdoOldCard"
        Me.rdoOldCard.Size = New System.Drawing.Size(390, 17)
        Me.rdoOldCard.TabIndex = 1
        Me.rdoOldCard.Text = "I have not used this credit card in awhile and do not have a current statement"
        Me.rdoOldCard.UseVisualStyleBackColor = True
        '
        'rdoHavePaidStatement
        '
        Me.rdoHavePaidStatement.AutoSize = True
        Me.rdoHavePaidStatement.Location = New System.Drawing.Point(27, 125)
        Me.rdoHavePaidStatement.Name = "rdoHavePaidStatement"
        Me.rdoHavePaidStatement.Size = New System.Drawing.Size(406, 17)
        Me.rdoHavePaidStatement.TabIndex = 2
        Me.rdoHavePaidStatement.Text = "The last statement for this credit card has been paid or the balance is zero or l" & _
            "ess"
        Me.rdoHavePaidStatement.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(429, 294)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'rdoHaveStatement
        '
        Me.rdoHaveStatement.AutoSize = True
        Me.rdoHaveStatement.Location = New System.Drawing.Point(27, 171)
        Me.rdoHaveStatement.Name = "rdoHaveStatement"
        Me.rdoHaveStatement.Size = New System.Drawing.Size(326, 17)
        Me.rdoHaveStatement.TabIndex = 4
        Me.rdoHaveStatement.Text = "I have a statement for this card for which payment is not yet due"
        Me.rdoHaveStatement.UseVisualStyleBackColor = True
        '
        'dtpPaymentDueDate
        '
        Me.dtpPaymentDueDate.Enabled = False
        Me.dtpPaymentDueDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPaymentDueDate.Location = New System.Drawing.Point(202, 229)
        Me.dtpPaymentDueDate.Name = "dtpPaymentDueDate"
        Me.dtpPaymentDueDate.Size = New System.Drawing.Size(115, 20)
        Me.dtpPaymentDueDate.TabIndex = 6
        '
        'lblPaymentDueDate
        '
        Me.lblPaymentDueDate.AutoSize = True
        Me.lblPaymentDueDate.Enabled = False
        Me.lblPaymentDueDate.Location = New System.Drawing.Point(77, 232)
        Me.lblPaymentDueDate.Name = "lblPaymentDueDate"
        Me.lblPaymentDueDate.Size = New System.Drawing.Size(93, 13)
        Me.lblPaymentDueDate.TabIndex = 76
        Me.lblPaymentDueDate.Text = "Payment due date"
        '
        'txtStatementNewBalance
        '
        Me.txtStatementNewBalance.Enabled = False
        Me.txtStatementNewBalance.Location = New System.Drawing.Point(202, 255)
        Me.txtStatementNewBalance.Name = "txtStatementNewBalance"
        Me.txtStatementNewBalance.Size = New System.Drawing.Size(115, 20)
        Me.txtStatementNewBalance.TabIndex = 7
        Me.txtStatementNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStatementNewBalance
        '
        Me.lblStatementNewBalance.AutoSize = True
        Me.lblStatementNewBalance.Enabled = False
        Me.lblStatementNewBalance.Location = New System.Drawing.Point(77, 258)
        Me.lblStatementNewBalance.Name = "lblStatementNewBalance"
        Me.lblStatementNewBalance.Size = New System.Drawing.Size(119, 13)
        Me.lblStatementNewBalance.TabIndex = 75
        Me.lblStatementNewBalance.Text = "Statement new balance"
        '
        'dtpDateStatementClosed
        '
        Me.dtpDateStatementClosed.Enabled = False
        Me.dtpDateStatementClosed.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateStatementClosed.Location = New System.Drawing.Point(202, 203)
        Me.dtpDateStatementClosed.Name = "dtpDateStatementClosed"
        Me.dtpDateStatementClosed.Size = New System.Drawing.Size(115, 20)
        Me.dtpDateStatementClosed.TabIndex = 5
        '
        'lblDateStatementClosed
        '
        Me.lblDateStatementClosed.AutoSize = True
        Me.lblDateStatementClosed.Enabled = False
        Me.lblDateStatementClosed.Location = New System.Drawing.Point(77, 206)
        Me.lblDateStatementClosed.Name = "lblDateStatementClosed"
        Me.lblDateStatementClosed.Size = New System.Drawing.Size(113, 13)
        Me.lblDateStatementClosed.TabIndex = 74
        Me.lblDateStatementClosed.Text = "Date statement closed"
        '
        'rdoPastDue
        '
        Me.rdoPastDue.AutoSize = True
        Me.rdoPastDue.Location = New System.Drawing.Point(27, 148)
        Me.rdoPastDue.Name = "rdoPastDue"
        Me.rdoPastDue.Size = New System.Drawing.Size(253, 17)
        Me.rdoPastDue.TabIndex = 3
        Me.rdoPastDue.Text = "The last statement for this credit card is past due"
        Me.rdoPastDue.UseVisualStyleBackColor = True
        '
        'F_Credit_Card_Has_Statement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(516, 330)
        Me.Controls.Add(Me.rdoPastDue)
        Me.Controls.Add(Me.dtpPaymentDueDate)
        Me.Controls.Add(Me.lblPaymentDueDate)
        Me.Controls.Add(Me.txtStatementNewBalance)
        Me.Controls.Add(Me.lblStatementNewBalance)
        Me.Controls.Add(Me.dtpDateStatementClosed)
        Me.Controls.Add(Me.lblDateStatementClosed)
        Me.Controls.Add(Me.rdoHaveStatement)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rdoHavePaidStatement)
        Me.Controls.Add(Me.rdoOldCard)
        Me.Controls.Add(Me.rdoNewCard)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblCardName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Has_Statement"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Credit Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents rdoNewCard As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOldCard As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHavePaidStatement As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdoHaveStatement As System.Windows.Forms.RadioButton
    Friend WithEvents dtpPaymentDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPaymentDueDate As System.Windows.Forms.Label
    Friend WithEvents txtStatementNewBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblStatementNewBalance As System.Windows.Forms.Label
    Friend WithEvents dtpDateStatementClosed As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDateStatementClosed As System.Windows.Forms.Label
    Friend WithEvents rdoPastDue As System.Windows.Forms.RadioButton
End Class
