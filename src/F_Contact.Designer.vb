<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Contact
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.chkFavorite = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpWebsite = New System.Windows.Forms.GroupBox()
        Me.chkShowPasswords = New System.Windows.Forms.CheckBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtLogonID = New System.Windows.Forms.TextBox()
        Me.lblLogonID = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.grpCommunication = New System.Windows.Forms.GroupBox()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.grpWebsite.SuspendLayout()
        Me.grpCommunication.SuspendLayout()
        Me.grpNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(130, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(210, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(15, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 40
        Me.lblName.Text = "Name"
        '
        'chkFavorite
        '
        Me.chkFavorite.AutoSize = True
        Me.chkFavorite.Location = New System.Drawing.Point(130, 38)
        Me.chkFavorite.Name = "chkFavorite"
        Me.chkFavorite.Size = New System.Drawing.Size(64, 17)
        Me.chkFavorite.TabIndex = 1
        Me.chkFavorite.Text = "Favorite"
        Me.chkFavorite.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(356, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'grpWebsite
        '
        Me.grpWebsite.Controls.Add(Me.chkShowPasswords)
        Me.grpWebsite.Controls.Add(Me.txtPassword)
        Me.grpWebsite.Controls.Add(Me.lblPassword)
        Me.grpWebsite.Controls.Add(Me.txtLogonID)
        Me.grpWebsite.Controls.Add(Me.lblLogonID)
        Me.grpWebsite.Controls.Add(Me.txtURL)
        Me.grpWebsite.Controls.Add(Me.lblURL)
        Me.grpWebsite.Location = New System.Drawing.Point(17, 64)
        Me.grpWebsite.Name = "grpWebsite"
        Me.grpWebsite.Size = New System.Drawing.Size(404, 100)
        Me.grpWebsite.TabIndex = 2
        Me.grpWebsite.TabStop = False
        Me.grpWebsite.Text = "  Website  "
        '
        'chkShowPasswords
        '
        Me.chkShowPasswords.AutoSize = True
        Me.chkShowPasswords.Location = New System.Drawing.Point(292, 73)
        Me.chkShowPasswords.Name = "chkShowPasswords"
        Me.chkShowPasswords.Size = New System.Drawing.Size(53, 17)
        Me.chkShowPasswords.TabIndex = 3
        Me.chkShowPasswords.Text = "Show"
        Me.chkShowPasswords.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(113, 71)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(170, 20)
        Me.txtPassword.TabIndex = 2
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(7, 74)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Text = "Password"
        '
        'txtLogonID
        '
        Me.txtLogonID.Location = New System.Drawing.Point(113, 45)
        Me.txtLogonID.Name = "txtLogonID"
        Me.txtLogonID.Size = New System.Drawing.Size(239, 20)
        Me.txtLogonID.TabIndex = 1
        '
        'lblLogonID
        '
        Me.lblLogonID.AutoSize = True
        Me.lblLogonID.Location = New System.Drawing.Point(7, 48)
        Me.lblLogonID.Name = "lblLogonID"
        Me.lblLogonID.Size = New System.Drawing.Size(51, 13)
        Me.lblLogonID.TabIndex = 5
        Me.lblLogonID.Text = "Logon ID"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(113, 19)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(239, 20)
        Me.txtURL.TabIndex = 0
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(7, 22)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(29, 13)
        Me.lblURL.TabIndex = 4
        Me.lblURL.Text = "URL"
        '
        'grpCommunication
        '
        Me.grpCommunication.Controls.Add(Me.txtTelephone)
        Me.grpCommunication.Controls.Add(Me.lblTelephone)
        Me.grpCommunication.Controls.Add(Me.txtEmail)
        Me.grpCommunication.Controls.Add(Me.lblEmail)
        Me.grpCommunication.Controls.Add(Me.txtContact)
        Me.grpCommunication.Controls.Add(Me.lblContact)
        Me.grpCommunication.Controls.Add(Me.txtAddress)
        Me.grpCommunication.Controls.Add(Me.lblAddress)
        Me.grpCommunication.Controls.Add(Me.txtAccountNumber)
        Me.grpCommunication.Controls.Add(Me.lblAccountNumber)
        Me.grpCommunication.Location = New System.Drawing.Point(17, 170)
        Me.grpCommunication.Name = "grpCommunication"
        Me.grpCommunication.Size = New System.Drawing.Size(404, 194)
        Me.grpCommunication.TabIndex = 3
        Me.grpCommunication.TabStop = False
        Me.grpCommunication.Text = "  Communication  "
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(113, 165)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(239, 20)
        Me.txtTelephone.TabIndex = 4
        '
        'lblTelephone
        '
        Me.lblTelephone.AutoSize = True
        Me.lblTelephone.Location = New System.Drawing.Point(7, 168)
        Me.lblTelephone.Name = "lblTelephone"
        Me.lblTelephone.Size = New System.Drawing.Size(58, 13)
        Me.lblTelephone.TabIndex = 14
        Me.lblTelephone.Text = "Telephone"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(113, 139)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(239, 20)
        Me.txtEmail.TabIndex = 3
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(7, 142)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(32, 13)
        Me.lblEmail.TabIndex = 13
        Me.lblEmail.Text = "Email"
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(113, 113)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(239, 20)
        Me.txtContact.TabIndex = 2
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(7, 116)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(44, 13)
        Me.lblContact.TabIndex = 12
        Me.lblContact.Text = "Contact"
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.Location = New System.Drawing.Point(113, 45)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(239, 62)
        Me.txtAddress.TabIndex = 1
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(7, 48)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(45, 13)
        Me.lblAddress.TabIndex = 11
        Me.lblAddress.Text = "Address"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(113, 19)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(239, 20)
        Me.txtAccountNumber.TabIndex = 0
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.AutoSize = True
        Me.lblAccountNumber.Location = New System.Drawing.Point(7, 22)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(86, 13)
        Me.lblAccountNumber.TabIndex = 10
        Me.lblAccountNumber.Text = "Account number"
        '
        'grpNotes
        '
        Me.grpNotes.Controls.Add(Me.txtNotes)
        Me.grpNotes.Location = New System.Drawing.Point(17, 370)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(404, 130)
        Me.grpNotes.TabIndex = 4
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "  Notes  "
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.Location = New System.Drawing.Point(6, 19)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(392, 102)
        Me.txtNotes.TabIndex = 0
        '
        'F_Contact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(438, 512)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkFavorite)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpNotes)
        Me.Controls.Add(Me.grpCommunication)
        Me.Controls.Add(Me.grpWebsite)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Contact"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contact"
        Me.grpWebsite.ResumeLayout(False)
        Me.grpWebsite.PerformLayout()
        Me.grpCommunication.ResumeLayout(False)
        Me.grpCommunication.PerformLayout()
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtName As TextBox
    Friend WithEvents lblName As Label
    Friend WithEvents chkFavorite As CheckBox
    Friend WithEvents btnOK As Button
    Friend WithEvents grpWebsite As GroupBox
    Friend WithEvents chkShowPasswords As CheckBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtLogonID As TextBox
    Friend WithEvents lblLogonID As Label
    Friend WithEvents txtURL As TextBox
    Friend WithEvents lblURL As Label
    Friend WithEvents grpCommunication As GroupBox
    Friend WithEvents txtTelephone As TextBox
    Friend WithEvents lblTelephone As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents lblEmail As Label
    Friend WithEvents txtContact As TextBox
    Friend WithEvents lblContact As Label
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents lblAddress As Label
    Friend WithEvents txtAccountNumber As TextBox
    Friend WithEvents lblAccountNumber As Label
    Friend WithEvents grpNotes As GroupBox
    Friend WithEvents txtNotes As TextBox
End Class
