<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Activation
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Activation))
		Me.rdoEvaluateNow = New System.Windows.Forms.RadioButton()
		Me.txtCode = New System.Windows.Forms.TextBox()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.picLogo = New System.Windows.Forms.PictureBox()
		Me.rdoActivationCode = New System.Windows.Forms.RadioButton()
		Me.lblActivationCode = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.picCancel = New System.Windows.Forms.PictureBox()
		Me.btnBuyNow = New System.Windows.Forms.Button()
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'rdoEvaluateNow
		'
		Me.rdoEvaluateNow.AutoSize = True
		Me.rdoEvaluateNow.Checked = True
		Me.rdoEvaluateNow.Location = New System.Drawing.Point(12, 399)
		Me.rdoEvaluateNow.Name = "rdoEvaluateNow"
		Me.rdoEvaluateNow.Size = New System.Drawing.Size(356, 17)
		Me.rdoEvaluateNow.TabIndex = 0
		Me.rdoEvaluateNow.TabStop = True
		Me.rdoEvaluateNow.Text = "This is the first time I have used the program. Start the free 60 day trial."
		Me.rdoEvaluateNow.UseVisualStyleBackColor = True
		'
		'txtCode
		'
		Me.txtCode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCode.Location = New System.Drawing.Point(116, 445)
		Me.txtCode.Name = "txtCode"
		Me.txtCode.Size = New System.Drawing.Size(221, 20)
		Me.txtCode.TabIndex = 2
		'
		'btnOK
		'
		Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.btnOK.Location = New System.Drawing.Point(444, 498)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 24)
		Me.btnOK.TabIndex = 4
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'picLogo
		'
		Me.picLogo.BackColor = System.Drawing.Color.White
		Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
		Me.picLogo.Location = New System.Drawing.Point(29, 67)
		Me.picLogo.Name = "picLogo"
		Me.picLogo.Size = New System.Drawing.Size(473, 288)
		Me.picLogo.TabIndex = 7
		Me.picLogo.TabStop = False
		'
		'rdoActivationCode
		'
		Me.rdoActivationCode.AutoSize = True
		Me.rdoActivationCode.Location = New System.Drawing.Point(12, 422)
		Me.rdoActivationCode.Name = "rdoActivationCode"
		Me.rdoActivationCode.Size = New System.Drawing.Size(348, 17)
		Me.rdoActivationCode.TabIndex = 1
		Me.rdoActivationCode.Text = "I have an activation code. I want to activate/reactivate the program."
		Me.rdoActivationCode.UseVisualStyleBackColor = True
		'
		'lblActivationCode
		'
		Me.lblActivationCode.AutoSize = True
		Me.lblActivationCode.Location = New System.Drawing.Point(29, 448)
		Me.lblActivationCode.Name = "lblActivationCode"
		Me.lblActivationCode.Size = New System.Drawing.Size(81, 13)
		Me.lblActivationCode.TabIndex = 8
		Me.lblActivationCode.Text = "Activation code"
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = True
		Me.lblTitle.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.SeaGreen
		Me.lblTitle.Location = New System.Drawing.Point(12, 9)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(176, 26)
		Me.lblTitle.TabIndex = 117
		Me.lblTitle.Text = "Program Activation"
		'
		'picCancel
		'
		Me.picCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.picCancel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.picCancel.Image = CType(resources.GetObject("picCancel.Image"), System.Drawing.Image)
		Me.picCancel.Location = New System.Drawing.Point(495, 9)
		Me.picCancel.Name = "picCancel"
		Me.picCancel.Size = New System.Drawing.Size(24, 24)
		Me.picCancel.TabIndex = 118
		Me.picCancel.TabStop = False
		'
		'btnBuyNow
		'
		Me.btnBuyNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnBuyNow.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.btnBuyNow.Location = New System.Drawing.Point(12, 498)
		Me.btnBuyNow.Name = "btnBuyNow"
		Me.btnBuyNow.Size = New System.Drawing.Size(75, 24)
		Me.btnBuyNow.TabIndex = 3
		Me.btnBuyNow.Text = "Buy Now"
		Me.btnBuyNow.UseVisualStyleBackColor = False
		'
		'F_Activation
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(531, 534)
		Me.ControlBox = False
		Me.Controls.Add(Me.btnBuyNow)
		Me.Controls.Add(Me.picCancel)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblActivationCode)
		Me.Controls.Add(Me.rdoActivationCode)
		Me.Controls.Add(Me.picLogo)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.txtCode)
		Me.Controls.Add(Me.rdoEvaluateNow)
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "F_Activation"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents rdoEvaluateNow As System.Windows.Forms.RadioButton
	Friend WithEvents txtCode As System.Windows.Forms.TextBox
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents picLogo As System.Windows.Forms.PictureBox
	Friend WithEvents rdoActivationCode As System.Windows.Forms.RadioButton
	Friend WithEvents lblActivationCode As System.Windows.Forms.Label
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents picCancel As System.Windows.Forms.PictureBox
	Friend WithEvents btnBuyNow As System.Windows.Forms.Button
End Class
