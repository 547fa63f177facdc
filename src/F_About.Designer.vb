Partial Class F_About
   Inherits System.Windows.Forms.Form

   'Form overrides dispose to clean up the component list.
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   Friend WithEvents lblProduct As System.Windows.Forms.Label
   Friend WithEvents lblCopyright As System.Windows.Forms.Label
   Friend WithEvents picIcon As System.Windows.Forms.PictureBox
   Friend WithEvents picCancel As System.Windows.Forms.PictureBox

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_About))
      Me.lblProduct = New System.Windows.Forms.Label()
      Me.lblCopyright = New System.Windows.Forms.Label()
      Me.picCancel = New System.Windows.Forms.PictureBox()
      Me.picIcon = New System.Windows.Forms.PictureBox()
      CType(Me.picCancel, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'lblProduct
      '
      Me.lblProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.lblProduct.BackColor = System.Drawing.Color.Transparent
      Me.lblProduct.Location = New System.Drawing.Point(12, 432)
      Me.lblProduct.Name = "lblProduct"
      Me.lblProduct.Size = New System.Drawing.Size(392, 20)
      Me.lblProduct.TabIndex = 3
      Me.lblProduct.Text = "Product from assembly info"
      Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'lblCopyright
      '
      Me.lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
      Me.lblCopyright.Location = New System.Drawing.Point(12, 452)
      Me.lblCopyright.Name = "lblCopyright"
      Me.lblCopyright.Size = New System.Drawing.Size(392, 20)
      Me.lblCopyright.TabIndex = 4
      Me.lblCopyright.Text = "Copyright from assembly info"
      Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'picCancel
      '
      Me.picCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.picCancel.BackColor = System.Drawing.Color.Transparent
      Me.picCancel.Cursor = System.Windows.Forms.Cursors.Hand
      Me.picCancel.Image = CType(resources.GetObject("picCancel.Image"), System.Drawing.Image)
      Me.picCancel.Location = New System.Drawing.Point(567, 12)
      Me.picCancel.Name = "picCancel"
      Me.picCancel.Size = New System.Drawing.Size(24, 24)
      Me.picCancel.TabIndex = 119
      Me.picCancel.TabStop = False
      '
      'picIcon
      '
      Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
      Me.picIcon.Location = New System.Drawing.Point(64, 77)
      Me.picIcon.Name = "picIcon"
      Me.picIcon.Size = New System.Drawing.Size(475, 311)
      Me.picIcon.TabIndex = 120
      Me.picIcon.TabStop = False
      '
      'F_About
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.BackColor = System.Drawing.SystemColors.Window
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.ClientSize = New System.Drawing.Size(603, 481)
      Me.ControlBox = False
      Me.Controls.Add(Me.picIcon)
      Me.Controls.Add(Me.picCancel)
      Me.Controls.Add(Me.lblCopyright)
      Me.Controls.Add(Me.lblProduct)
      Me.DoubleBuffered = True
      Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "F_About"
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      CType(Me.picCancel, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

End Class
