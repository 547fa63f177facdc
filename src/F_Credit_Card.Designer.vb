<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card))
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picListStatements = New System.Windows.Forms.PictureBox()
        Me.picEmail = New System.Windows.Forms.PictureBox()
        Me.picLink = New System.Windows.Forms.PictureBox()
        Me.picPassword_Password = New System.Windows.Forms.PictureBox()
        Me.picPrintNotes = New System.Windows.Forms.PictureBox()
        Me.picCards_New = New System.Windows.Forms.PictureBox()
        Me.picCards_Edit = New System.Windows.Forms.PictureBox()
        Me.picCards_Trash = New System.Windows.Forms.PictureBox()
        Me.picEditHolidays = New System.Windows.Forms.PictureBox()
        Me.picUnselectAllHolidays = New System.Windows.Forms.PictureBox()
        Me.picSelectAllHolidays = New System.Windows.Forms.PictureBox()
        Me.picCopy_Email = New System.Windows.Forms.PictureBox()
        Me.picCopy_Name = New System.Windows.Forms.PictureBox()
        Me.picCopy_CompanyName = New System.Windows.Forms.PictureBox()
        Me.picCopy_Address = New System.Windows.Forms.PictureBox()
        Me.picCopy_Contact = New System.Windows.Forms.PictureBox()
        Me.picCopy_Telephone = New System.Windows.Forms.PictureBox()
        Me.picCopy_Password = New System.Windows.Forms.PictureBox()
        Me.picCopy_LogonID = New System.Windows.Forms.PictureBox()
        Me.picCopy_URL = New System.Windows.Forms.PictureBox()
        Me.chkShowAlways = New System.Windows.Forms.CheckBox()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.tpgCompany = New System.Windows.Forms.TabPage()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.grpWebsite = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtLogonID = New System.Windows.Forms.TextBox()
        Me.lblLogonID = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.grpCommunication = New System.Windows.Forms.GroupBox()
        Me.txtEmergencyContact = New System.Windows.Forms.TextBox()
        Me.lblEmergencyContact = New System.Windows.Forms.Label()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtDisputeAddress = New System.Windows.Forms.TextBox()
        Me.lblDisputeAddress = New System.Windows.Forms.Label()
        Me.tpgCards = New System.Windows.Forms.TabPage()
        Me.lvwCards = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrAccountNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSecurityCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrExpires = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrNameOnCard = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrMemberSince = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tpgStatements = New System.Windows.Forms.TabPage()
        Me.lblLeadTime = New System.Windows.Forms.Label()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.nudPaymentLeadTime = New System.Windows.Forms.NumericUpDown()
        Me.chkPostsRefunds = New System.Windows.Forms.CheckBox()
        Me.lblPostsRefunds = New System.Windows.Forms.Label()
        Me.lblIssuedDayInMonth = New System.Windows.Forms.Label()
        Me.cmbDayNormallyClosed = New System.Windows.Forms.ComboBox()
        Me.lblStatementIssued = New System.Windows.Forms.Label()
        Me.lblMonthlyDayInTheMonth = New System.Windows.Forms.Label()
        Me.cmbDayNormallyDue = New System.Windows.Forms.ComboBox()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.lblNormallyDue = New System.Windows.Forms.Label()
        Me.lblHolidays = New System.Windows.Forms.Label()
        Me.clbHolidays = New System.Windows.Forms.CheckedListBox()
        Me.cmbOccursOnWeekend = New System.Windows.Forms.ComboBox()
        Me.lblOnWeekends = New System.Windows.Forms.Label()
        Me.tbcSettings = New System.Windows.Forms.TabControl()
        Me.picCopy_Notes = New System.Windows.Forms.PictureBox()
        CType(Me.picListStatements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCards_New, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCards_Edit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCards_Trash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnselectAllHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectAllHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_CompanyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgCompany.SuspendLayout()
        Me.grpNotes.SuspendLayout()
        Me.grpWebsite.SuspendLayout()
        Me.grpCommunication.SuspendLayout()
        Me.tpgCards.SuspendLayout()
        Me.tpgStatements.SuspendLayout()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcSettings.SuspendLayout()
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(81, 16)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.Size = New System.Drawing.Size(252, 20)
        Me.txtCardName.TabIndex = 0
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(15, 19)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(60, 13)
        Me.lblCardName.TabIndex = 30
        Me.lblCardName.Text = "Card Name"
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(13, 501)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(118, 17)
        Me.chkActive.TabIndex = 6
        Me.chkActive.Text = "Include in Cash Plan"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.Location = New System.Drawing.Point(596, 496)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(100, 24)
        Me.btnDone.TabIndex = 9
        Me.btnDone.Text = "Save and Exit"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "hide password")
        Me.imgList.Images.SetKeyName(1, "show password")
        '
        'picListStatements
        '
        Me.picListStatements.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picListStatements.Image = CType(resources.GetObject("picListStatements.Image"), System.Drawing.Image)
        Me.picListStatements.Location = New System.Drawing.Point(680, 18)
        Me.picListStatements.Name = "picListStatements"
        Me.picListStatements.Size = New System.Drawing.Size(16, 16)
        Me.picListStatements.TabIndex = 62
        Me.picListStatements.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picListStatements, "List past statements")
        '
        'picEmail
        '
        Me.picEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEmail.Image = CType(resources.GetObject("picEmail.Image"), System.Drawing.Image)
        Me.picEmail.Location = New System.Drawing.Point(336, 115)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Size = New System.Drawing.Size(16, 16)
        Me.picEmail.TabIndex = 115
        Me.picEmail.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEmail, "Open email")
        '
        'picLink
        '
        Me.picLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLink.Image = CType(resources.GetObject("picLink.Image"), System.Drawing.Image)
        Me.picLink.Location = New System.Drawing.Point(336, 21)
        Me.picLink.Name = "picLink"
        Me.picLink.Size = New System.Drawing.Size(16, 16)
        Me.picLink.TabIndex = 116
        Me.picLink.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLink, "Open browser")
        '
        'picPassword_Password
        '
        Me.picPassword_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPassword_Password.Image = CType(resources.GetObject("picPassword_Password.Image"), System.Drawing.Image)
        Me.picPassword_Password.Location = New System.Drawing.Point(336, 73)
        Me.picPassword_Password.Name = "picPassword_Password"
        Me.picPassword_Password.Size = New System.Drawing.Size(16, 16)
        Me.picPassword_Password.TabIndex = 117
        Me.picPassword_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPassword_Password, "Show/hide password")
        '
        'picPrintNotes
        '
        Me.picPrintNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrintNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrintNotes.Image = CType(resources.GetObject("picPrintNotes.Image"), System.Drawing.Image)
        Me.picPrintNotes.Location = New System.Drawing.Point(229, 19)
        Me.picPrintNotes.Name = "picPrintNotes"
        Me.picPrintNotes.Size = New System.Drawing.Size(16, 16)
        Me.picPrintNotes.TabIndex = 48
        Me.picPrintNotes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrintNotes, "Print notes")
        '
        'picCards_New
        '
        Me.picCards_New.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCards_New.Image = CType(resources.GetObject("picCards_New.Image"), System.Drawing.Image)
        Me.picCards_New.Location = New System.Drawing.Point(608, 6)
        Me.picCards_New.Name = "picCards_New"
        Me.picCards_New.Size = New System.Drawing.Size(16, 16)
        Me.picCards_New.TabIndex = 66
        Me.picCards_New.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCards_New, "Add")
        '
        'picCards_Edit
        '
        Me.picCards_Edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCards_Edit.Image = CType(resources.GetObject("picCards_Edit.Image"), System.Drawing.Image)
        Me.picCards_Edit.Location = New System.Drawing.Point(630, 6)
        Me.picCards_Edit.Name = "picCards_Edit"
        Me.picCards_Edit.Size = New System.Drawing.Size(16, 16)
        Me.picCards_Edit.TabIndex = 67
        Me.picCards_Edit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCards_Edit, "Edit")
        '
        'picCards_Trash
        '
        Me.picCards_Trash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCards_Trash.Image = CType(resources.GetObject("picCards_Trash.Image"), System.Drawing.Image)
        Me.picCards_Trash.Location = New System.Drawing.Point(652, 6)
        Me.picCards_Trash.Name = "picCards_Trash"
        Me.picCards_Trash.Size = New System.Drawing.Size(16, 16)
        Me.picCards_Trash.TabIndex = 68
        Me.picCards_Trash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCards_Trash, "Delete")
        '
        'picEditHolidays
        '
        Me.picEditHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditHolidays.Image = CType(resources.GetObject("picEditHolidays.Image"), System.Drawing.Image)
        Me.picEditHolidays.Location = New System.Drawing.Point(608, 142)
        Me.picEditHolidays.Name = "picEditHolidays"
        Me.picEditHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picEditHolidays.TabIndex = 59
        Me.picEditHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditHolidays, "Edit holidays")
        Me.picEditHolidays.Visible = False
        '
        'picUnselectAllHolidays
        '
        Me.picUnselectAllHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUnselectAllHolidays.Image = CType(resources.GetObject("picUnselectAllHolidays.Image"), System.Drawing.Image)
        Me.picUnselectAllHolidays.Location = New System.Drawing.Point(608, 196)
        Me.picUnselectAllHolidays.Name = "picUnselectAllHolidays"
        Me.picUnselectAllHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picUnselectAllHolidays.TabIndex = 60
        Me.picUnselectAllHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUnselectAllHolidays, "Uncheck all")
        Me.picUnselectAllHolidays.Visible = False
        '
        'picSelectAllHolidays
        '
        Me.picSelectAllHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSelectAllHolidays.Image = CType(resources.GetObject("picSelectAllHolidays.Image"), System.Drawing.Image)
        Me.picSelectAllHolidays.Location = New System.Drawing.Point(608, 174)
        Me.picSelectAllHolidays.Name = "picSelectAllHolidays"
        Me.picSelectAllHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picSelectAllHolidays.TabIndex = 61
        Me.picSelectAllHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSelectAllHolidays, "Check all")
        Me.picSelectAllHolidays.Visible = False
        '
        'picCopy_Email
        '
        Me.picCopy_Email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Email.Image = CType(resources.GetObject("picCopy_Email.Image"), System.Drawing.Image)
        Me.picCopy_Email.Location = New System.Drawing.Point(358, 115)
        Me.picCopy_Email.Name = "picCopy_Email"
        Me.picCopy_Email.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Email.TabIndex = 120
        Me.picCopy_Email.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Email, "Copy email")
        '
        'picCopy_Name
        '
        Me.picCopy_Name.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Name.Image = CType(resources.GetObject("picCopy_Name.Image"), System.Drawing.Image)
        Me.picCopy_Name.Location = New System.Drawing.Point(339, 18)
        Me.picCopy_Name.Name = "picCopy_Name"
        Me.picCopy_Name.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Name.TabIndex = 121
        Me.picCopy_Name.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Name, "Copy card name")
        '
        'picCopy_CompanyName
        '
        Me.picCopy_CompanyName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_CompanyName.Image = CType(resources.GetObject("picCopy_CompanyName.Image"), System.Drawing.Image)
        Me.picCopy_CompanyName.Location = New System.Drawing.Point(367, 31)
        Me.picCopy_CompanyName.Name = "picCopy_CompanyName"
        Me.picCopy_CompanyName.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_CompanyName.TabIndex = 121
        Me.picCopy_CompanyName.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_CompanyName, "Copy company name")
        '
        'picCopy_Address
        '
        Me.picCopy_Address.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Address.Image = CType(resources.GetObject("picCopy_Address.Image"), System.Drawing.Image)
        Me.picCopy_Address.Location = New System.Drawing.Point(358, 21)
        Me.picCopy_Address.Name = "picCopy_Address"
        Me.picCopy_Address.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Address.TabIndex = 121
        Me.picCopy_Address.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Address, "Copy dispute address")
        '
        'picCopy_Contact
        '
        Me.picCopy_Contact.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Contact.Image = CType(resources.GetObject("picCopy_Contact.Image"), System.Drawing.Image)
        Me.picCopy_Contact.Location = New System.Drawing.Point(358, 89)
        Me.picCopy_Contact.Name = "picCopy_Contact"
        Me.picCopy_Contact.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Contact.TabIndex = 122
        Me.picCopy_Contact.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Contact, "Copy emergency contact")
        '
        'picCopy_Telephone
        '
        Me.picCopy_Telephone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Telephone.Image = CType(resources.GetObject("picCopy_Telephone.Image"), System.Drawing.Image)
        Me.picCopy_Telephone.Location = New System.Drawing.Point(358, 141)
        Me.picCopy_Telephone.Name = "picCopy_Telephone"
        Me.picCopy_Telephone.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Telephone.TabIndex = 123
        Me.picCopy_Telephone.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Telephone, "Copy telephone")
        '
        'picCopy_Password
        '
        Me.picCopy_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Password.Image = CType(resources.GetObject("picCopy_Password.Image"), System.Drawing.Image)
        Me.picCopy_Password.Location = New System.Drawing.Point(358, 73)
        Me.picCopy_Password.Name = "picCopy_Password"
        Me.picCopy_Password.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Password.TabIndex = 124
        Me.picCopy_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Password, "Copy password")
        '
        'picCopy_LogonID
        '
        Me.picCopy_LogonID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_LogonID.Image = CType(resources.GetObject("picCopy_LogonID.Image"), System.Drawing.Image)
        Me.picCopy_LogonID.Location = New System.Drawing.Point(358, 48)
        Me.picCopy_LogonID.Name = "picCopy_LogonID"
        Me.picCopy_LogonID.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_LogonID.TabIndex = 123
        Me.picCopy_LogonID.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_LogonID, "Copy logon ID")
        '
        'picCopy_URL
        '
        Me.picCopy_URL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_URL.Image = CType(resources.GetObject("picCopy_URL.Image"), System.Drawing.Image)
        Me.picCopy_URL.Location = New System.Drawing.Point(358, 21)
        Me.picCopy_URL.Name = "picCopy_URL"
        Me.picCopy_URL.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_URL.TabIndex = 122
        Me.picCopy_URL.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_URL, "Copy URL")
        '
        'chkShowAlways
        '
        Me.chkShowAlways.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowAlways.AutoSize = True
        Me.chkShowAlways.Location = New System.Drawing.Point(137, 501)
        Me.chkShowAlways.Name = "chkShowAlways"
        Me.chkShowAlways.Size = New System.Drawing.Size(164, 17)
        Me.chkShowAlways.TabIndex = 7
        Me.chkShowAlways.Text = "When included, always show"
        Me.chkShowAlways.UseVisualStyleBackColor = True
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(453, 496)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(134, 24)
        Me.btnAgain.TabIndex = 8
        Me.btnAgain.Text = "Save && Add Another"
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'tpgCompany
        '
        Me.tpgCompany.Controls.Add(Me.picCopy_CompanyName)
        Me.tpgCompany.Controls.Add(Me.txtCompanyName)
        Me.tpgCompany.Controls.Add(Me.lblCompanyName)
        Me.tpgCompany.Controls.Add(Me.grpNotes)
        Me.tpgCompany.Controls.Add(Me.grpWebsite)
        Me.tpgCompany.Controls.Add(Me.grpCommunication)
        Me.tpgCompany.Location = New System.Drawing.Point(4, 22)
        Me.tpgCompany.Name = "tpgCompany"
        Me.tpgCompany.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCompany.Size = New System.Drawing.Size(674, 416)
        Me.tpgCompany.TabIndex = 1
        Me.tpgCompany.Text = "Contact info (optional)"
        Me.tpgCompany.UseVisualStyleBackColor = True
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(122, 29)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(217, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(16, 32)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(80, 13)
        Me.lblCompanyName.TabIndex = 32
        Me.lblCompanyName.Text = "Company name"
        '
        'grpNotes
        '
        Me.grpNotes.Controls.Add(Me.picCopy_Notes)
        Me.grpNotes.Controls.Add(Me.picPrintNotes)
        Me.grpNotes.Controls.Add(Me.txtNotes)
        Me.grpNotes.Location = New System.Drawing.Point(395, 29)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(273, 381)
        Me.grpNotes.TabIndex = 4
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "  Notes  "
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.Location = New System.Drawing.Point(6, 41)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(261, 334)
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
        Me.grpWebsite.Location = New System.Drawing.Point(9, 229)
        Me.grpWebsite.Name = "grpWebsite"
        Me.grpWebsite.Size = New System.Drawing.Size(380, 100)
        Me.grpWebsite.TabIndex = 3
        Me.grpWebsite.TabStop = False
        Me.grpWebsite.Text = "  Website  "
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(113, 71)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(217, 20)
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
        Me.txtLogonID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogonID.Location = New System.Drawing.Point(113, 45)
        Me.txtLogonID.Name = "txtLogonID"
        Me.txtLogonID.Size = New System.Drawing.Size(217, 20)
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
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(113, 19)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(217, 20)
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
        Me.grpCommunication.Location = New System.Drawing.Point(9, 55)
        Me.grpCommunication.Name = "grpCommunication"
        Me.grpCommunication.Size = New System.Drawing.Size(380, 168)
        Me.grpCommunication.TabIndex = 2
        Me.grpCommunication.TabStop = False
        Me.grpCommunication.Text = "  Communication  "
        '
        'txtEmergencyContact
        '
        Me.txtEmergencyContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmergencyContact.Location = New System.Drawing.Point(113, 87)
        Me.txtEmergencyContact.Name = "txtEmergencyContact"
        Me.txtEmergencyContact.Size = New System.Drawing.Size(217, 20)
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
        Me.txtTelephone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTelephone.Location = New System.Drawing.Point(113, 139)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(217, 20)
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
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.Location = New System.Drawing.Point(113, 113)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(217, 20)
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
        Me.txtDisputeAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisputeAddress.Location = New System.Drawing.Point(113, 19)
        Me.txtDisputeAddress.Multiline = True
        Me.txtDisputeAddress.Name = "txtDisputeAddress"
        Me.txtDisputeAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisputeAddress.Size = New System.Drawing.Size(217, 62)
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
        'tpgCards
        '
        Me.tpgCards.Controls.Add(Me.picCards_Trash)
        Me.tpgCards.Controls.Add(Me.picCards_Edit)
        Me.tpgCards.Controls.Add(Me.picCards_New)
        Me.tpgCards.Controls.Add(Me.lvwCards)
        Me.tpgCards.Location = New System.Drawing.Point(4, 22)
        Me.tpgCards.Name = "tpgCards"
        Me.tpgCards.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCards.Size = New System.Drawing.Size(674, 416)
        Me.tpgCards.TabIndex = 2
        Me.tpgCards.Text = "Cards (optional)"
        Me.tpgCards.UseVisualStyleBackColor = True
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrAccountNumber, Me.chdrSecurityCode, Me.chdrExpires, Me.chdrNameOnCard, Me.chdrMemberSince})
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCards.HideSelection = False
        Me.lvwCards.Location = New System.Drawing.Point(10, 28)
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.Size = New System.Drawing.Size(658, 382)
        Me.lvwCards.TabIndex = 0
        Me.lvwCards.UseCompatibleStateImageBehavior = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        '
        'chdrAccountNumber
        '
        Me.chdrAccountNumber.Text = "Account Number"
        Me.chdrAccountNumber.Width = 141
        '
        'chdrSecurityCode
        '
        Me.chdrSecurityCode.Text = "Security Code"
        Me.chdrSecurityCode.Width = 80
        '
        'chdrExpires
        '
        Me.chdrExpires.Text = "Expires"
        Me.chdrExpires.Width = 78
        '
        'chdrNameOnCard
        '
        Me.chdrNameOnCard.Text = "Name On Card"
        Me.chdrNameOnCard.Width = 236
        '
        'chdrMemberSince
        '
        Me.chdrMemberSince.Text = "Member Since"
        Me.chdrMemberSince.Width = 84
        '
        'tpgStatements
        '
        Me.tpgStatements.Controls.Add(Me.lblLeadTime)
        Me.tpgStatements.Controls.Add(Me.lblDays)
        Me.tpgStatements.Controls.Add(Me.nudPaymentLeadTime)
        Me.tpgStatements.Controls.Add(Me.picSelectAllHolidays)
        Me.tpgStatements.Controls.Add(Me.picUnselectAllHolidays)
        Me.tpgStatements.Controls.Add(Me.picEditHolidays)
        Me.tpgStatements.Controls.Add(Me.chkPostsRefunds)
        Me.tpgStatements.Controls.Add(Me.lblPostsRefunds)
        Me.tpgStatements.Controls.Add(Me.lblIssuedDayInMonth)
        Me.tpgStatements.Controls.Add(Me.cmbDayNormallyClosed)
        Me.tpgStatements.Controls.Add(Me.lblStatementIssued)
        Me.tpgStatements.Controls.Add(Me.lblMonthlyDayInTheMonth)
        Me.tpgStatements.Controls.Add(Me.cmbDayNormallyDue)
        Me.tpgStatements.Controls.Add(Me.cmbHowPaid)
        Me.tpgStatements.Controls.Add(Me.lblHowPaid)
        Me.tpgStatements.Controls.Add(Me.lblNormallyDue)
        Me.tpgStatements.Controls.Add(Me.lblHolidays)
        Me.tpgStatements.Controls.Add(Me.clbHolidays)
        Me.tpgStatements.Controls.Add(Me.cmbOccursOnWeekend)
        Me.tpgStatements.Controls.Add(Me.lblOnWeekends)
        Me.tpgStatements.Location = New System.Drawing.Point(4, 22)
        Me.tpgStatements.Name = "tpgStatements"
        Me.tpgStatements.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgStatements.Size = New System.Drawing.Size(674, 416)
        Me.tpgStatements.TabIndex = 0
        Me.tpgStatements.Text = "Statements"
        Me.tpgStatements.UseVisualStyleBackColor = True
        '
        'lblLeadTime
        '
        Me.lblLeadTime.AutoSize = True
        Me.lblLeadTime.Location = New System.Drawing.Point(244, 118)
        Me.lblLeadTime.Name = "lblLeadTime"
        Me.lblLeadTime.Size = New System.Drawing.Size(135, 13)
        Me.lblLeadTime.TabIndex = 64
        Me.lblLeadTime.Text = "Add a payment lead time of"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(445, 118)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(79, 13)
        Me.lblDays.TabIndex = 63
        Me.lblDays.Text = "business day(s)"
        '
        'nudPaymentLeadTime
        '
        Me.nudPaymentLeadTime.Location = New System.Drawing.Point(385, 116)
        Me.nudPaymentLeadTime.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudPaymentLeadTime.Name = "nudPaymentLeadTime"
        Me.nudPaymentLeadTime.Size = New System.Drawing.Size(54, 20)
        Me.nudPaymentLeadTime.TabIndex = 4
        '
        'chkPostsRefunds
        '
        Me.chkPostsRefunds.AutoSize = True
        Me.chkPostsRefunds.Checked = True
        Me.chkPostsRefunds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPostsRefunds.Location = New System.Drawing.Point(385, 96)
        Me.chkPostsRefunds.Name = "chkPostsRefunds"
        Me.chkPostsRefunds.Size = New System.Drawing.Size(15, 14)
        Me.chkPostsRefunds.TabIndex = 3
        Me.chkPostsRefunds.UseVisualStyleBackColor = True
        '
        'lblPostsRefunds
        '
        Me.lblPostsRefunds.AutoSize = True
        Me.lblPostsRefunds.Location = New System.Drawing.Point(72, 96)
        Me.lblPostsRefunds.Name = "lblPostsRefunds"
        Me.lblPostsRefunds.Size = New System.Drawing.Size(307, 13)
        Me.lblPostsRefunds.TabIndex = 58
        Me.lblPostsRefunds.Text = "Refunds are posted as partial payments on an unpaid statement"
        '
        'lblIssuedDayInMonth
        '
        Me.lblIssuedDayInMonth.AutoSize = True
        Me.lblIssuedDayInMonth.Location = New System.Drawing.Point(454, 16)
        Me.lblIssuedDayInMonth.Name = "lblIssuedDayInMonth"
        Me.lblIssuedDayInMonth.Size = New System.Drawing.Size(85, 13)
        Me.lblIssuedDayInMonth.TabIndex = 57
        Me.lblIssuedDayInMonth.Text = "day in the month"
        '
        'cmbDayNormallyClosed
        '
        Me.cmbDayNormallyClosed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayNormallyClosed.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDayNormallyClosed.FormattingEnabled = True
        Me.cmbDayNormallyClosed.Location = New System.Drawing.Point(385, 13)
        Me.cmbDayNormallyClosed.Name = "cmbDayNormallyClosed"
        Me.cmbDayNormallyClosed.Size = New System.Drawing.Size(67, 22)
        Me.cmbDayNormallyClosed.TabIndex = 0
        '
        'lblStatementIssued
        '
        Me.lblStatementIssued.AutoSize = True
        Me.lblStatementIssued.Location = New System.Drawing.Point(217, 17)
        Me.lblStatementIssued.Name = "lblStatementIssued"
        Me.lblStatementIssued.Size = New System.Drawing.Size(162, 13)
        Me.lblStatementIssued.TabIndex = 56
        Me.lblStatementIssued.Text = "Statements normally close on the"
        '
        'lblMonthlyDayInTheMonth
        '
        Me.lblMonthlyDayInTheMonth.AutoSize = True
        Me.lblMonthlyDayInTheMonth.Location = New System.Drawing.Point(454, 44)
        Me.lblMonthlyDayInTheMonth.Name = "lblMonthlyDayInTheMonth"
        Me.lblMonthlyDayInTheMonth.Size = New System.Drawing.Size(85, 13)
        Me.lblMonthlyDayInTheMonth.TabIndex = 51
        Me.lblMonthlyDayInTheMonth.Text = "day in the month"
        '
        'cmbDayNormallyDue
        '
        Me.cmbDayNormallyDue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayNormallyDue.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDayNormallyDue.FormattingEnabled = True
        Me.cmbDayNormallyDue.Location = New System.Drawing.Point(385, 41)
        Me.cmbDayNormallyDue.Name = "cmbDayNormallyDue"
        Me.cmbDayNormallyDue.Size = New System.Drawing.Size(67, 22)
        Me.cmbDayNormallyDue.TabIndex = 1
        '
        'cmbHowPaid
        '
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.FormattingEnabled = True
        Me.cmbHowPaid.Location = New System.Drawing.Point(385, 69)
        Me.cmbHowPaid.Name = "cmbHowPaid"
        Me.cmbHowPaid.Size = New System.Drawing.Size(163, 21)
        Me.cmbHowPaid.TabIndex = 2
        '
        'lblHowPaid
        '
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(255, 72)
        Me.lblHowPaid.Name = "lblHowPaid"
        Me.lblHowPaid.Size = New System.Drawing.Size(124, 13)
        Me.lblHowPaid.TabIndex = 48
        Me.lblHowPaid.Text = "How payments are made"
        '
        'lblNormallyDue
        '
        Me.lblNormallyDue.AutoSize = True
        Me.lblNormallyDue.Location = New System.Drawing.Point(254, 44)
        Me.lblNormallyDue.Name = "lblNormallyDue"
        Me.lblNormallyDue.Size = New System.Drawing.Size(125, 13)
        Me.lblNormallyDue.TabIndex = 47
        Me.lblNormallyDue.Text = "Payments are due on the"
        '
        'lblHolidays
        '
        Me.lblHolidays.AutoSize = True
        Me.lblHolidays.Location = New System.Drawing.Point(87, 145)
        Me.lblHolidays.Name = "lblHolidays"
        Me.lblHolidays.Size = New System.Drawing.Size(292, 13)
        Me.lblHolidays.TabIndex = 43
        Me.lblHolidays.Text = "Payment due dates falling on these holidays are rescheduled"
        Me.lblHolidays.Visible = False
        '
        'clbHolidays
        '
        Me.clbHolidays.FormattingEnabled = True
        Me.clbHolidays.Location = New System.Drawing.Point(385, 142)
        Me.clbHolidays.Name = "clbHolidays"
        Me.clbHolidays.Size = New System.Drawing.Size(217, 214)
        Me.clbHolidays.TabIndex = 5
        Me.clbHolidays.Visible = False
        '
        'cmbOccursOnWeekend
        '
        Me.cmbOccursOnWeekend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOccursOnWeekend.FormattingEnabled = True
        Me.cmbOccursOnWeekend.Items.AddRange(New Object() {"paid that day", "paid the workday before", "paid the workday after", "not paid"})
        Me.cmbOccursOnWeekend.Location = New System.Drawing.Point(385, 362)
        Me.cmbOccursOnWeekend.Name = "cmbOccursOnWeekend"
        Me.cmbOccursOnWeekend.Size = New System.Drawing.Size(163, 21)
        Me.cmbOccursOnWeekend.TabIndex = 6
        Me.cmbOccursOnWeekend.Visible = False
        '
        'lblOnWeekends
        '
        Me.lblOnWeekends.AutoSize = True
        Me.lblOnWeekends.Location = New System.Drawing.Point(35, 365)
        Me.lblOnWeekends.Name = "lblOnWeekends"
        Me.lblOnWeekends.Size = New System.Drawing.Size(344, 13)
        Me.lblOnWeekends.TabIndex = 42
        Me.lblOnWeekends.Text = "When a payment due date falls on a weekend or holiday the payment is"
        Me.lblOnWeekends.Visible = False
        '
        'tbcSettings
        '
        Me.tbcSettings.Controls.Add(Me.tpgStatements)
        Me.tbcSettings.Controls.Add(Me.tpgCards)
        Me.tbcSettings.Controls.Add(Me.tpgCompany)
        Me.tbcSettings.Location = New System.Drawing.Point(18, 42)
        Me.tbcSettings.Name = "tbcSettings"
        Me.tbcSettings.SelectedIndex = 0
        Me.tbcSettings.Size = New System.Drawing.Size(682, 442)
        Me.tbcSettings.TabIndex = 5
        '
        'picCopy_Notes
        '
        Me.picCopy_Notes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Notes.Image = CType(resources.GetObject("picCopy_Notes.Image"), System.Drawing.Image)
        Me.picCopy_Notes.Location = New System.Drawing.Point(251, 19)
        Me.picCopy_Notes.Name = "picCopy_Notes"
        Me.picCopy_Notes.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Notes.TabIndex = 120
        Me.picCopy_Notes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Notes, "Copy notes")
        '
        'F_Credit_Card
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(710, 532)
        Me.Controls.Add(Me.picCopy_Name)
        Me.Controls.Add(Me.picListStatements)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.chkShowAlways)
        Me.Controls.Add(Me.tbcSettings)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card"
        CType(Me.picListStatements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCards_New, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCards_Edit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCards_Trash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnselectAllHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectAllHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_CompanyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgCompany.ResumeLayout(False)
        Me.tpgCompany.PerformLayout()
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        Me.grpWebsite.ResumeLayout(False)
        Me.grpWebsite.PerformLayout()
        Me.grpCommunication.ResumeLayout(False)
        Me.grpCommunication.PerformLayout()
        Me.tpgCards.ResumeLayout(False)
        Me.tpgStatements.ResumeLayout(False)
        Me.tpgStatements.PerformLayout()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcSettings.ResumeLayout(False)
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chkShowAlways As System.Windows.Forms.CheckBox
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents picListStatements As System.Windows.Forms.PictureBox
    Friend WithEvents tpgCompany As System.Windows.Forms.TabPage
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents grpNotes As System.Windows.Forms.GroupBox
    Friend WithEvents picPrintNotes As System.Windows.Forms.PictureBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents grpWebsite As System.Windows.Forms.GroupBox
    Friend WithEvents picPassword_Password As System.Windows.Forms.PictureBox
    Friend WithEvents picLink As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtLogonID As System.Windows.Forms.TextBox
    Friend WithEvents lblLogonID As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents grpCommunication As System.Windows.Forms.GroupBox
    Friend WithEvents picEmail As System.Windows.Forms.PictureBox
    Friend WithEvents txtEmergencyContact As System.Windows.Forms.TextBox
    Friend WithEvents lblEmergencyContact As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents lblTelephone As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtDisputeAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblDisputeAddress As System.Windows.Forms.Label
    Friend WithEvents tpgCards As System.Windows.Forms.TabPage
    Friend WithEvents picCards_Trash As System.Windows.Forms.PictureBox
    Friend WithEvents picCards_Edit As System.Windows.Forms.PictureBox
    Friend WithEvents picCards_New As System.Windows.Forms.PictureBox
    Friend WithEvents lvwCards As C_FlashFreeListview
    Friend WithEvents chdrAccountNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSecurityCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrExpires As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNameOnCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemberSince As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpgStatements As System.Windows.Forms.TabPage
    Friend WithEvents picSelectAllHolidays As System.Windows.Forms.PictureBox
    Friend WithEvents picUnselectAllHolidays As System.Windows.Forms.PictureBox
    Friend WithEvents picEditHolidays As System.Windows.Forms.PictureBox
    Friend WithEvents chkPostsRefunds As System.Windows.Forms.CheckBox
    Friend WithEvents lblPostsRefunds As System.Windows.Forms.Label
    Friend WithEvents lblIssuedDayInMonth As System.Windows.Forms.Label
    Friend WithEvents cmbDayNormallyClosed As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatementIssued As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyDayInTheMonth As System.Windows.Forms.Label
    Friend WithEvents cmbDayNormallyDue As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHowPaid As System.Windows.Forms.ComboBox
    Friend WithEvents lblHowPaid As System.Windows.Forms.Label
    Friend WithEvents lblNormallyDue As System.Windows.Forms.Label
    Friend WithEvents lblHolidays As System.Windows.Forms.Label
    Friend WithEvents clbHolidays As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmbOccursOnWeekend As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnWeekends As System.Windows.Forms.Label
    Friend WithEvents tbcSettings As System.Windows.Forms.TabControl
    Friend WithEvents lblLeadTime As System.Windows.Forms.Label
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents nudPaymentLeadTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents picCopy_Email As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Name As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_CompanyName As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Address As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Contact As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Telephone As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Password As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_LogonID As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_URL As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Notes As System.Windows.Forms.PictureBox
End Class
