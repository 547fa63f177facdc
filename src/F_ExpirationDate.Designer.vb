<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ExpirationDate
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
        btnCancel = New Button()
        btnOK = New Button()
        lblEvaluationExpires = New Label()
        txtExpireDate = New TextBox()
        SuspendLayout()
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnCancel.ImageAlign = ContentAlignment.TopLeft
        btnCancel.Location = New Point(146, 87)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(116, 24)
        btnCancel.TabIndex = 1
        btnCancel.Text = "Continue Evaluation"
        btnCancel.UseVisualStyleBackColor = False
        ' 
        ' btnOK
        ' 
        btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnOK.ImageAlign = ContentAlignment.TopLeft
        btnOK.Location = New Point(76, 87)
        btnOK.Name = "btnOK"
        btnOK.Size = New Size(64, 24)
        btnOK.TabIndex = 0
        btnOK.Text = "Buy Now"
        btnOK.UseVisualStyleBackColor = False
        ' 
        ' lblEvaluationExpires
        ' 
        lblEvaluationExpires.AutoSize = True
        lblEvaluationExpires.Location = New Point(25, 36)
        lblEvaluationExpires.Name = "lblEvaluationExpires"
        lblEvaluationExpires.Size = New Size(93, 13)
        lblEvaluationExpires.TabIndex = 13
        lblEvaluationExpires.Text = "Evaluation expires"
        ' 
        ' txtExpireDate
        ' 
        txtExpireDate.BorderStyle = BorderStyle.None
        txtExpireDate.Location = New Point(124, 36)
        txtExpireDate.Name = "txtExpireDate"
        txtExpireDate.ReadOnly = True
        txtExpireDate.Size = New Size(115, 13)
        txtExpireDate.TabIndex = 14
        txtExpireDate.TabStop = False
        txtExpireDate.TextAlign = HorizontalAlignment.Center
        ' 
        ' F_ExpirationDate
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(274, 123)
        Controls.Add(txtExpireDate)
        Controls.Add(lblEvaluationExpires)
        Controls.Add(btnOK)
        Controls.Add(btnCancel)
        FormBorderStyle = FormBorderStyle.FixedDialog
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "F_ExpirationDate"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "You Need A Cash Plan"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents lblEvaluationExpires As Label
    Friend WithEvents txtExpireDate As TextBox

End Class
