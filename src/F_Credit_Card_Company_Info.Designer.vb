<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Company_Info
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Company_Info))
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.picCopy_Notes = New System.Windows.Forms.PictureBox()
        Me.picPrintNotes = New System.Windows.Forms.PictureBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.grpWebsite = New System.Windows.Forms.GroupBox()
        Me.picCopy_Password = New System.Windows.Forms.PictureBox()
        Me.picCopy_LogonID = New System.Windows.Forms.PictureBox()
        Me.picCopy_URL = New System.Windows.Forms.PictureBox()
        Me.picPassword_Password = New System.Windows.Forms.PictureBox()
        Me.picLink = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtLogonID = New System.Windows.Forms.TextBox()
        Me.lblLogonID = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.grpCommunication = New System.Windows.Forms.GroupBox()
        Me.picCopy_Telephone = New System.Windows.Forms.PictureBox()
        Me.picCopy_Contact = New System.Windows.Forms.PictureBox()
        Me.picCopy_Address = New System.Windows.Forms.PictureBox()
        Me.picCopy_Email = New System.Windows.Forms.PictureBox()
        Me.picEmail = New System.Windows.Forms.PictureBox()
        Me.txtEmergencyContact = New System.Windows.Forms.TextBox()
        Me.lblEmergencyContact = New System.Windows.Forms.Label()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtDisputeAddress = New System.Windows.Forms.TextBox()
        Me.lblDisputeAddress = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy_Name = New System.Windows.Forms.PictureBox()
        Me.picCopy_CompanyName = New System.Windows.Forms.PictureBox()
        Me.btnCards = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.grpNotes.SuspendLayout()
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWebsite.SuspendLayout()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCommunication.SuspendLayout()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_CompanyName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(130, 75)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(239, 20)
        Me.txtCompanyName.TabIndex = 2
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(15, 78)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(80, 13)
        Me.lblCompanyName.TabIndex = 38
        Me.lblCompanyName.Text = "Company name"
        '
        'grpNotes
        '
        Me.grpNotes.Controls.Add(Me.picCopy_Notes)
        Me.grpNotes.Controls.Add(Me.picPrintNotes)
        Me.grpNotes.Controls.Add(Me.txtNotes)
        Me.grpNotes.Location = New System.Drawing.Point(17, 381)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(404, 165)
        Me.grpNotes.TabIndex = 6
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "  Notes  "
        '
        'picCopy_Notes
        '
        Me.picCopy_Notes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Notes.Image = CType(resources.GetObject("picCopy_Notes.Image"), System.Drawing.Image)
        Me.picCopy_Notes.Location = New System.Drawing.Point(380, 19)
        Me.picCopy_Notes.Name = "picCopy_Notes"
        Me.picCopy_Notes.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Notes.TabIndex = 119
        Me.picCopy_Notes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Notes, "Copy notes")
        '
        'picPrintNotes
        '
        Me.picPrintNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrintNotes.Image = CType(resources.GetObject("picPrintNotes.Image"), System.Drawing.Image)
        Me.picPrintNotes.Location = New System.Drawing.Point(358, 19)
        Me.picPrintNotes.Name = "picPrintNotes"
        Me.picPrintNotes.Size = New System.Drawing.Size(16, 16)
        Me.picPrintNotes.TabIndex = 47
        Me.picPrintNotes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrintNotes, "Print notes")
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.Location = New System.Drawing.Point(6, 19)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(346, 130)
        Me.txtNotes.TabIndex = 0
        '
        'grpWebsite
        '
        Me.grpWebsite.Controls.Add(Me.picCopy_Password)
        Me.grpWebsite.Controls.Add(Me.picCopy_LogonID)
        Me.grpWebsite.Controls.Add(Me.picCopy_URL)
        Me.grpWebsite.Controls.Add(Me.picPassword_Password)
        Me.grpWebsite.Controls.Add(Me.picLink)
        Me.grpWebsite.Controls.Add(Me.txtPassword)
        Me.grpWebsite.Controls.Add(Me.lblPassword)
        Me.grpWebsite.Controls.Add(Me.txtLogonID)
        Me.grpWebsite.Controls.Add(Me.lblLogonID)
        Me.grpWebsite.Controls.Add(Me.txtURL)
        Me.grpWebsite.Controls.Add(Me.lblURL)
        Me.grpWebsite.Location = New System.Drawing.Point(17, 275)
        Me.grpWebsite.Name = "grpWebsite"
        Me.grpWebsite.Size = New System.Drawing.Size(404, 100)
        Me.grpWebsite.TabIndex = 5
        Me.grpWebsite.TabStop = False
        Me.grpWebsite.Text = "  Website  "
        '
        'picCopy_Password
        '
        Me.picCopy_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Password.Image = CType(resources.GetObject("picCopy_Password.Image"), System.Drawing.Image)
        Me.picCopy_Password.Location = New System.Drawing.Point(380, 73)
        Me.picCopy_Password.Name = "picCopy_Password"
        Me.picCopy_Password.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Password.TabIndex = 121
        Me.picCopy_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Password, "Copy password")
        '
        'picCopy_LogonID
        '
        Me.picCopy_LogonID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_LogonID.Image = CType(resources.GetObject("picCopy_LogonID.Image"), System.Drawing.Image)
        Me.picCopy_LogonID.Location = New System.Drawing.Point(380, 48)
        Me.picCopy_LogonID.Name = "picCopy_LogonID"
        Me.picCopy_LogonID.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_LogonID.TabIndex = 120
        Me.picCopy_LogonID.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_LogonID, "Copy logon ID")
        '
        'picCopy_URL
        '
        Me.picCopy_URL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_URL.Image = CType(resources.GetObject("picCopy_URL.Image"), System.Drawing.Image)
        Me.picCopy_URL.Location = New System.Drawing.Point(380, 21)
        Me.picCopy_URL.Name = "picCopy_URL"
        Me.picCopy_URL.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_URL.TabIndex = 119
        Me.picCopy_URL.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_URL, "Copy URL")
        '
        'picPassword_Password
        '
        Me.picPassword_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPassword_Password.Image = CType(resources.GetObject("picPassword_Password.Image"), System.Drawing.Image)
        Me.picPassword_Password.Location = New System.Drawing.Point(358, 73)
        Me.picPassword_Password.Name = "picPassword_Password"
        Me.picPassword_Password.Size = New System.Drawing.Size(16, 16)
        Me.picPassword_Password.TabIndex = 116
        Me.picPassword_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPassword_Password, "Show/hide password")
        '
        'picLink
        '
        Me.picLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLink.Image = CType(resources.GetObject("picLink.Image"), System.Drawing.Image)
        Me.picLink.Location = New System.Drawing.Point(358, 21)
        Me.picLink.Name = "picLink"
        Me.picLink.Size = New System.Drawing.Size(16, 16)
        Me.picLink.TabIndex = 115
        Me.picLink.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLink, "Open browser")
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(113, 71)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(239, 20)
        Me.txtPassword.TabIndex = 5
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
        Me.txtLogonID.TabIndex = 3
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
        Me.lblURL.TabIndex = 3
        Me.lblURL.Text = "URL"
        '
        'grpCommunication
        '
        Me.grpCommunication.Controls.Add(Me.picCopy_Telephone)
        Me.grpCommunication.Controls.Add(Me.picCopy_Contact)
        Me.grpCommunication.Controls.Add(Me.picCopy_Address)
        Me.grpCommunication.Controls.Add(Me.picCopy_Email)
        Me.grpCommunication.Controls.Add(Me.picEmail)
        Me.grpCommunication.Controls.Add(Me.txtEmergencyContact)
        Me.grpCommunication.Controls.Add(Me.lblEmergencyContact)
        Me.grpCommunication.Controls.Add(Me.txtTelephone)
        Me.grpCommunication.Controls.Add(Me.lblTelephone)
        Me.grpCommunication.Controls.Add(Me.txtEmail)
        Me.grpCommunication.Controls.Add(Me.lblEmail)
        Me.grpCommunication.Controls.Add(Me.txtDisputeAddress)
        Me.grpCommunication.Controls.Add(Me.lblDisputeAddress)
        Me.grpCommunication.Location = New System.Drawing.Point(17, 101)
        Me.grpCommunication.Name = "grpCommunication"
        Me.grpCommunication.Size = New System.Drawing.Size(404, 168)
        Me.grpCommunication.TabIndex = 4
        Me.grpCommunication.TabStop = False
        Me.grpCommunication.Text = "  Communication  "
        '
        'picCopy_Telephone
        '
        Me.picCopy_Telephone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Telephone.Image = CType(resources.GetObject("picCopy_Telephone.Image"), System.Drawing.Image)
        Me.picCopy_Telephone.Location = New System.Drawing.Point(380, 142)
        Me.picCopy_Telephone.Name = "picCopy_Telephone"
        Me.picCopy_Telephone.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Telephone.TabIndex = 122
        Me.picCopy_Telephone.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Telephone, "Copy telephone")
        '
        'picCopy_Contact
        '
        Me.picCopy_Contact.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Contact.Image = CType(resources.GetObject("picCopy_Contact.Image"), System.Drawing.Image)
        Me.picCopy_Contact.Location = New System.Drawing.Point(380, 89)
        Me.picCopy_Contact.Name = "picCopy_Contact"
        Me.picCopy_Contact.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Contact.TabIndex = 121
        Me.picCopy_Contact.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Contact, "Copy emergency contact")
        '
        'picCopy_Address
        '
        Me.picCopy_Address.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Address.Image = CType(resources.GetObject("picCopy_Address.Image"), System.Drawing.Image)
        Me.picCopy_Address.Location = New System.Drawing.Point(380, 22)
        Me.picCopy_Address.Name = "picCopy_Address"
        Me.picCopy_Address.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Address.TabIndex = 120
        Me.picCopy_Address.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Address, "Copy dispute address")
        '
        'picCopy_Email
        '
        Me.picCopy_Email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Email.Image = CType(resources.GetObject("picCopy_Email.Image"), System.Drawing.Image)
        Me.picCopy_Email.Location = New System.Drawing.Point(380, 115)
        Me.picCopy_Email.Name = "picCopy_Email"
        Me.picCopy_Email.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Email.TabIndex = 119
        Me.picCopy_Email.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Email, "Copy email")
        '
        'picEmail
        '
        Me.picEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEmail.Image = CType(resources.GetObject("picEmail.Image"), System.Drawing.Image)
        Me.picEmail.Location = New System.Drawing.Point(358, 115)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Size = New System.Drawing.Size(16, 16)
        Me.picEmail.TabIndex = 114
        Me.picEmail.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEmail, "Open email")
        '
        'txtEmergencyContact
        '
        Me.txtEmergencyContact.Location = New System.Drawing.Point(113, 87)
        Me.txtEmergencyContact.Name = "txtEmergencyContact"
        Me.txtEmergencyContact.Size = New System.Drawing.Size(239, 20)
        Me.txtEmergencyContact.TabIndex = 2
        '
        'lblEmergencyContact
        '
        Me.lblEmergencyContact.AutoSize = True
        Me.lblEmergencyContact.Location = New System.Drawing.Point(7, 90)
        Me.lblEmergencyContact.Name = "lblEmergencyContact"
        Me.lblEmergencyContact.Size = New System.Drawing.Size(99, 13)
        Me.lblEmergencyContact.TabIndex = 112
        Me.lblEmergencyContact.Text = "Emergency contact"
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(113, 139)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(239, 20)
        Me.txtTelephone.TabIndex = 7
        '
        'lblTelephone
        '
        Me.lblTelephone.AutoSize = True
        Me.lblTelephone.Location = New System.Drawing.Point(7, 142)
        Me.lblTelephone.Name = "lblTelephone"
        Me.lblTelephone.Size = New System.Drawing.Size(58, 13)
        Me.lblTelephone.TabIndex = 2
        Me.lblTelephone.Text = "Telephone"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(113, 113)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(239, 20)
        Me.txtEmail.TabIndex = 4
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(7, 116)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(32, 13)
        Me.lblEmail.TabIndex = 109
        Me.lblEmail.Text = "Email"
        '
        'txtDisputeAddress
        '
        Me.txtDisputeAddress.Location = New System.Drawing.Point(113, 19)
        Me.txtDisputeAddress.Multiline = True
        Me.txtDisputeAddress.Name = "txtDisputeAddress"
        Me.txtDisputeAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisputeAddress.Size = New System.Drawing.Size(239, 62)
        Me.txtDisputeAddress.TabIndex = 0
        '
        'lblDisputeAddress
        '
        Me.lblDisputeAddress.AutoSize = True
        Me.lblDisputeAddress.Location = New System.Drawing.Point(7, 22)
        Me.lblDisputeAddress.Name = "lblDisputeAddress"
        Me.lblDisputeAddress.Size = New System.Drawing.Size(83, 13)
        Me.lblDisputeAddress.TabIndex = 107
        Me.lblDisputeAddress.Text = "Dispute address"
        '
        'picCopy_Name
        '
        Me.picCopy_Name.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Name.Image = CType(resources.GetObject("picCopy_Name.Image"), System.Drawing.Image)
        Me.picCopy_Name.Location = New System.Drawing.Point(397, 52)
        Me.picCopy_Name.Name = "picCopy_Name"
        Me.picCopy_Name.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Name.TabIndex = 119
        Me.picCopy_Name.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Name, "Copy card name")
        '
        'picCopy_CompanyName
        '
        Me.picCopy_CompanyName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_CompanyName.Image = CType(resources.GetObject("picCopy_CompanyName.Image"), System.Drawing.Image)
        Me.picCopy_CompanyName.Location = New System.Drawing.Point(397, 78)
        Me.picCopy_CompanyName.Name = "picCopy_CompanyName"
        Me.picCopy_CompanyName.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_CompanyName.TabIndex = 120
        Me.picCopy_CompanyName.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_CompanyName, "Copy company name")
        '
        'btnCards
        '
        Me.btnCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCards.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnCards.Location = New System.Drawing.Point(285, 12)
        Me.btnCards.Name = "btnCards"
        Me.btnCards.Size = New System.Drawing.Size(65, 23)
        Me.btnCards.TabIndex = 7
        Me.btnCards.Text = "Cards info"
        Me.btnCards.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSave.Location = New System.Drawing.Point(356, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(65, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "hide password")
        Me.imgList.Images.SetKeyName(1, "show password")
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(130, 49)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.ReadOnly = True
        Me.txtCardName.Size = New System.Drawing.Size(239, 20)
        Me.txtCardName.TabIndex = 0
        Me.txtCardName.TabStop = False
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(15, 52)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 41
        Me.lblCardName.Text = "Card name"
        '
        'F_Credit_Card_Company_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(438, 560)
        Me.Controls.Add(Me.picCopy_CompanyName)
        Me.Controls.Add(Me.picCopy_Name)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCards)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.grpNotes)
        Me.Controls.Add(Me.grpWebsite)
        Me.Controls.Add(Me.grpCommunication)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Company_Info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card Contact Info"
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWebsite.ResumeLayout(False)
        Me.grpWebsite.PerformLayout()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCommunication.ResumeLayout(False)
        Me.grpCommunication.PerformLayout()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_CompanyName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCompanyName As TextBox
    Friend WithEvents lblCompanyName As Label
    Friend WithEvents grpNotes As GroupBox
    Friend WithEvents txtNotes As TextBox
    Friend WithEvents grpWebsite As GroupBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtLogonID As TextBox
    Friend WithEvents lblLogonID As Label
    Friend WithEvents txtURL As TextBox
    Friend WithEvents lblURL As Label
    Friend WithEvents grpCommunication As GroupBox
    Friend WithEvents txtEmergencyContact As TextBox
    Friend WithEvents lblEmergencyContact As Label
    Friend WithEvents txtTelephone As TextBox
    Friend WithEvents lblTelephone As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents lblEmail As Label
    Friend WithEvents txtDisputeAddress As TextBox
    Friend WithEvents lblDisputeAddress As Label
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents imgList As ImageList
    Friend WithEvents txtCardName As TextBox
    Friend WithEvents lblCardName As Label
    Friend WithEvents btnCards As Button
    Friend WithEvents picEmail As PictureBox
    Friend WithEvents picLink As PictureBox
    Friend WithEvents picPassword_Password As PictureBox
    Friend WithEvents picPrintNotes As PictureBox
    Friend WithEvents btnSave As Button
    Friend WithEvents picCopy_Notes As PictureBox
    Friend WithEvents picCopy_Password As PictureBox
    Friend WithEvents picCopy_LogonID As PictureBox
    Friend WithEvents picCopy_URL As PictureBox
    Friend WithEvents picCopy_Telephone As PictureBox
    Friend WithEvents picCopy_Contact As PictureBox
    Friend WithEvents picCopy_Address As PictureBox
    Friend WithEvents picCopy_Email As PictureBox
    Friend WithEvents picCopy_Name As PictureBox
    Friend WithEvents picCopy_CompanyName As PictureBox
End Class
