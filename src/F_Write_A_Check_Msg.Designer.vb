<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Write_A_Check_Msg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtPayee = New System.Windows.Forms.TextBox
        Me.lblPayee = New System.Windows.Forms.Label
        Me.txtCheckNumber = New System.Windows.Forms.TextBox
        Me.lblCheckNumber = New System.Windows.Forms.Label
        Me.txtTakeFrom = New System.Windows.Forms.TextBox
        Me.lblTakeFrom = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(112, 100)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtAmount.TabIndex = 43
        Me.txtAmount.TabStop = False
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 25)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 47
        Me.lblDate.Text = "Date"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(112, 126)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.Size = New System.Drawing.Size(262, 20)
        Me.txtMemo.TabIndex = 44
        Me.txtMemo.TabStop = False
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 129)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.TabIndex = 46
        Me.lblMemo.Text = "Memo"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 103)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 45
        Me.lblAmount.Text = "Amount"
        '
        'txtPayee
        '
        Me.txtPayee.Location = New System.Drawing.Point(112, 74)
        Me.txtPayee.Name = "txtPayee"
        Me.txtPayee.ReadOnly = True
        Me.txtPayee.Size = New System.Drawing.Size(262, 20)
        Me.txtPayee.TabIndex = 41
        Me.txtPayee.TabStop = False
        '
        'lblPayee
        '
        Me.lblPayee.AutoSize = True
        Me.lblPayee.Location = New System.Drawing.Point(12, 77)
        Me.lblPayee.Name = "lblPayee"
        Me.lblPayee.Size = New System.Drawing.Size(94, 13)
        Me.lblPayee.TabIndex = 42
        Me.lblPayee.Text = "Pay to the order of"
        '
        'txtCheckNumber
        '
        Me.txtCheckNumber.Location = New System.Drawing.Point(112, 48)
        Me.txtCheckNumber.Name = "txtCheckNumber"
        Me.txtCheckNumber.ReadOnly = True
        Me.txtCheckNumber.Size = New System.Drawing.Size(110, 20)
        Me.txtCheckNumber.TabIndex = 40
        Me.txtCheckNumber.TabStop = False
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.AutoSize = True
        Me.lblCheckNumber.Location = New System.Drawing.Point(12, 51)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(76, 13)
        Me.lblCheckNumber.TabIndex = 39
        Me.lblCheckNumber.Text = "Check number"
        '
        'txtTakeFrom
        '
        Me.txtTakeFrom.Location = New System.Drawing.Point(112, 152)
        Me.txtTakeFrom.Name = "txtTakeFrom"
        Me.txtTakeFrom.ReadOnly = True
        Me.txtTakeFrom.Size = New System.Drawing.Size(262, 20)
        Me.txtTakeFrom.TabIndex = 48
        Me.txtTakeFrom.TabStop = False
        '
        'lblTakeFrom
        '
        Me.lblTakeFrom.AutoSize = True
        Me.lblTakeFrom.Location = New System.Drawing.Point(12, 155)
        Me.lblTakeFrom.Name = "lblTakeFrom"
        Me.lblTakeFrom.Size = New System.Drawing.Size(55, 13)
        Me.lblTakeFrom.TabIndex = 49
        Me.lblTakeFrom.Text = "Take from"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(112, 22)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(98, 20)
        Me.txtDate.TabIndex = 59
        Me.txtDate.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(299, 203)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 60
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'F_Write_A_Check_Msg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(386, 238)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtTakeFrom)
        Me.Controls.Add(Me.lblTakeFrom)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtPayee)
        Me.Controls.Add(Me.lblPayee)
        Me.Controls.Add(Me.txtCheckNumber)
        Me.Controls.Add(Me.lblCheckNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Write_A_Check_Msg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Write A Check"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtPayee As System.Windows.Forms.TextBox
    Friend WithEvents lblPayee As System.Windows.Forms.Label
    Friend WithEvents txtCheckNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckNumber As System.Windows.Forms.Label
    Friend WithEvents txtTakeFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTakeFrom As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
