<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_BackupReminder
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
      Me.lblBackupMsg = New System.Windows.Forms.Label()
      Me.chkDoNotShow = New System.Windows.Forms.CheckBox()
      Me.btnNo = New System.Windows.Forms.Button()
      Me.btnYes = New System.Windows.Forms.Button()
      Me.SuspendLayout()
      '
      'lblBackupMsg
      '
      Me.lblBackupMsg.AutoSize = True
      Me.lblBackupMsg.Location = New System.Drawing.Point(33, 45)
      Me.lblBackupMsg.Name = "lblBackupMsg"
      Me.lblBackupMsg.Size = New System.Drawing.Size(89, 13)
      Me.lblBackupMsg.TabIndex = 0
      Me.lblBackupMsg.Text = "Backup message"
      '
      'chkDoNotShow
      '
      Me.chkDoNotShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.chkDoNotShow.AutoSize = True
      Me.chkDoNotShow.Location = New System.Drawing.Point(12, 113)
      Me.chkDoNotShow.Name = "chkDoNotShow"
      Me.chkDoNotShow.Size = New System.Drawing.Size(148, 17)
      Me.chkDoNotShow.TabIndex = 3
      Me.chkDoNotShow.Text = "Do not show this reminder"
      Me.chkDoNotShow.UseVisualStyleBackColor = True
      '
      'btnNo
      '
      Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnNo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnNo.Location = New System.Drawing.Point(378, 106)
      Me.btnNo.Name = "btnNo"
      Me.btnNo.Size = New System.Drawing.Size(56, 24)
      Me.btnNo.TabIndex = 1
      Me.btnNo.Text = "No"
      Me.btnNo.UseVisualStyleBackColor = False
      '
      'btnYes
      '
      Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnYes.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnYes.Location = New System.Drawing.Point(316, 106)
      Me.btnYes.Name = "btnYes"
      Me.btnYes.Size = New System.Drawing.Size(56, 24)
      Me.btnYes.TabIndex = 0
      Me.btnYes.Text = "Yes"
      Me.btnYes.UseVisualStyleBackColor = False
      '
      'F_BackupReminder
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.White
      Me.ClientSize = New System.Drawing.Size(446, 144)
      Me.Controls.Add(Me.btnYes)
      Me.Controls.Add(Me.btnNo)
      Me.Controls.Add(Me.chkDoNotShow)
      Me.Controls.Add(Me.lblBackupMsg)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "F_BackupReminder"
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Backup Reminder - "
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

   Friend WithEvents lblBackupMsg As Label
   Friend WithEvents chkDoNotShow As CheckBox
   Friend WithEvents btnNo As Button
   Friend WithEvents btnYes As Button
End Class
