<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Select_Credit_Card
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
        Me.lblWhichCard = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmbCreditCards = New System.Windows.Forms.ComboBox
        Me.txtPayment = New System.Windows.Forms.TextBox
        Me.lblPayment = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblWhichCard
        '
        Me.lblWhichCard.AutoSize = True
        Me.lblWhichCard.Location = New System.Drawing.Point(12, 53)
        Me.lblWhichCard.Name = "lblWhichCard"
        Me.lblWhichCard.Size = New System.Drawing.Size(168, 13)
        Me.lblWhichCard.TabIndex = 1
        Me.lblWhichCard.Text = "Credit card used to make payment"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(245, 101)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cmbCreditCards
        '
        Me.cmbCreditCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCreditCards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditCards.FormattingEnabled = True
        Me.cmbCreditCards.Location = New System.Drawing.Point(186, 50)
        Me.cmbCreditCards.Name = "cmbCreditCards"
        Me.cmbCreditCards.Size = New System.Drawing.Size(134, 21)
        Me.cmbCreditCards.TabIndex = 0
        '
        'txtPayment
        '
        Me.txtPayment.Location = New System.Drawing.Point(66, 24)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.ReadOnly = True
        Me.txtPayment.Size = New System.Drawing.Size(254, 20)
        Me.txtPayment.TabIndex = 29
        Me.txtPayment.TabStop = False
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Location = New System.Drawing.Point(12, 27)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(48, 13)
        Me.lblPayment.TabIndex = 30
        Me.lblPayment.Text = "Payment"
        '
        'F_Select_Credit_Card
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(332, 137)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.lblPayment)
        Me.Controls.Add(Me.cmbCreditCards)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblWhichCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Select_Credit_Card"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Credit Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWhichCard As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbCreditCards As System.Windows.Forms.ComboBox
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblPayment As System.Windows.Forms.Label
End Class
