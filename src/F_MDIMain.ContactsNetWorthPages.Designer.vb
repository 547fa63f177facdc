Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.btnHelp_CreditCards.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CreditCards.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CreditCards.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_CreditCards.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_CreditCards.Image = CType(resources.GetObject("btnHelp_CreditCards.Image"), System.Drawing.Image)
        Me.btnHelp_CreditCards.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_CreditCards.Location = New System.Drawing.Point(339, 187)
        Me.btnHelp_CreditCards.Name = "btnHelp_CreditCards"
        Me.btnHelp_CreditCards.Size = New System.Drawing.Size(119, 76)
        Me.btnHelp_CreditCards.TabIndex = 214
        Me.btnHelp_CreditCards.TabStop = False
        Me.btnHelp_CreditCards.Text = "Credit cards"
        Me.btnHelp_CreditCards.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_CreditCards.UseVisualStyleBackColor = False
        '
        'btnHelp_CheckingAccount
        '
        Me.btnHelp_CheckingAccount.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_CheckingAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_CheckingAccount.FlatAppearance.BorderSize = 0
        Me.btnHelp_CheckingAccount.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CheckingAccount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CheckingAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_CheckingAccount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_CheckingAccount.Image = CType(resources.GetObject("btnHelp_CheckingAccount.Image"), System.Drawing.Image)
        Me.btnHelp_CheckingAccount.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_CheckingAccount.Location = New System.Drawing.Point(182, 186)
        Me.btnHelp_CheckingAccount.Name = "btnHelp_CheckingAccount"
        Me.btnHelp_CheckingAccount.Size = New System.Drawing.Size(88, 95)
        Me.btnHelp_CheckingAccount.TabIndex = 213
        Me.btnHelp_CheckingAccount.TabStop = False
        Me.btnHelp_CheckingAccount.Text = "Checking account"
        Me.btnHelp_CheckingAccount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_CheckingAccount.UseVisualStyleBackColor = False
        '
        'btnHelp_Income
        '
        Me.btnHelp_Income.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Income.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Income.FlatAppearance.BorderSize = 0
        Me.btnHelp_Income.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Income.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Income.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Income.Image = CType(resources.GetObject("btnHelp_Income.Image"), System.Drawing.Image)
        Me.btnHelp_Income.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Income.Location = New System.Drawing.Point(23, 185)
        Me.btnHelp_Income.Name = "btnHelp_Income"
        Me.btnHelp_Income.Size = New System.Drawing.Size(88, 76)
        Me.btnHelp_Income.TabIndex = 212
        Me.btnHelp_Income.TabStop = False
        Me.btnHelp_Income.Text = "Income"
        Me.btnHelp_Income.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Income.UseVisualStyleBackColor = False
        '
        'picHelp_Icon
        '
        Me.picHelp_Icon.Image = CType(resources.GetObject("picHelp_Icon.Image"), System.Drawing.Image)
        Me.picHelp_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picHelp_Icon.Name = "picHelp_Icon"
        Me.picHelp_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picHelp_Icon.TabIndex = 202
        Me.picHelp_Icon.TabStop = False
        '
        'lblSupport_BackToBudget
        '
        Me.lblSupport_BackToBudget.AutoSize = True
        Me.lblSupport_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupport_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSupport_BackToBudget.Location = New System.Drawing.Point(28, 4)
        Me.lblSupport_BackToBudget.Name = "lblSupport_BackToBudget"
        Me.lblSupport_BackToBudget.Size = New System.Drawing.Size(96, 15)
        Me.lblSupport_BackToBudget.TabIndex = 200
        Me.lblSupport_BackToBudget.Text = "Cash Plan page"
        '
        'lblSupport_Title
        '
        Me.lblSupport_Title.AutoSize = True
        Me.lblSupport_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupport_Title.ForeColor = System.Drawing.Color.Black
        Me.lblSupport_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblSupport_Title.Name = "lblSupport_Title"
        Me.lblSupport_Title.Size = New System.Drawing.Size(69, 32)
        Me.lblSupport_Title.TabIndex = 67
        Me.lblSupport_Title.Text = "Help"
        '
        'pnlContacts
        '
        Me.pnlContacts.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlContacts.Controls.Add(Me.lblContacts_BackToHelp)
        Me.pnlContacts.Controls.Add(Me.lblContacts_FavoriteContacts)
        Me.pnlContacts.Controls.Add(Me.lvwFavContacts)
        Me.pnlContacts.Controls.Add(Me.lblContacts_Contacts)
        Me.pnlContacts.Controls.Add(Me.lblOutgoCategory)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_BillOutgoCategory)
        Me.pnlContacts.Controls.Add(Me.picContacts_Icon)
        Me.pnlContacts.Controls.Add(Me.lblContacts_BackToBudget)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_CreditCards_New)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListCCInfo)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_CCInfo)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListBillInfo)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_BillInfo)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListContacts)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_Contacts)
        Me.pnlContacts.Controls.Add(Me.lblContacts_BillInfo)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_Bills)
        Me.pnlContacts.Controls.Add(Me.lblContacts_CreditCards)
        Me.pnlContacts.Controls.Add(Me.btnContacts_Edit)
        Me.pnlContacts.Controls.Add(Me.lblContacts_Title)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_Contacts)
        Me.pnlContacts.Location = New System.Drawing.Point(851, 6)
        Me.pnlContacts.Name = "pnlContacts"
        Me.pnlContacts.Size = New System.Drawing.Size(153, 523)
        Me.pnlContacts.TabIndex = 38
        '
        'lblContacts_BackToHelp
        '
        Me.lblContacts_BackToHelp.AutoSize = True
        Me.lblContacts_BackToHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblContacts_BackToHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_BackToHelp.Location = New System.Drawing.Point(131, 5)
        Me.lblContacts_BackToHelp.Name = "lblContacts_BackToHelp"
        Me.lblContacts_BackToHelp.Size = New System.Drawing.Size(64, 15)
        Me.lblContacts_BackToHelp.TabIndex = 207
        Me.lblContacts_BackToHelp.Text = "Help page"
        '
        'lblContacts_FavoriteContacts
        '
        Me.lblContacts_FavoriteContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblContacts_FavoriteContacts.AutoSize = True
        Me.lblContacts_FavoriteContacts.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_FavoriteContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_FavoriteContacts.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_FavoriteContacts.Location = New System.Drawing.Point(23, 300)
        Me.lblContacts_FavoriteContacts.Name = "lblContacts_FavoriteContacts"
        Me.lblContacts_FavoriteContacts.Size = New System.Drawing.Size(109, 16)
        Me.lblContacts_FavoriteContacts.TabIndex = 206
        Me.lblContacts_FavoriteContacts.Text = "Favorite contacts"
        '
        'lvwFavContacts
        '
        Me.lvwFavContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwFavContacts.BackColor = System.Drawing.Color.White
        Me.lvwFavContacts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwFavContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContact})
        Me.lvwFavContacts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvwFavContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwFavContacts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwFavContacts.FullRowSelect = True
        Me.lvwFavContacts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFavContacts.HideSelection = False
        Me.lvwFavContacts.Location = New System.Drawing.Point(22, 323)
        Me.lvwFavContacts.MultiSelect = False
        Me.lvwFavContacts.Name = "lvwFavContacts"
        Me.lvwFavContacts.Size = New System.Drawing.Size(312, 176)
        Me.lvwFavContacts.TabIndex = 205
        Me.lvwFavContacts.TabStop = False
        Me.lvwFavContacts.UseCompatibleStateImageBehavior = False
        Me.lvwFavContacts.View = System.Windows.Forms.View.Details
        '
        'chdrContact
        '
        Me.chdrContact.Text = "Favorite contacts"
        Me.chdrContact.Width = 286
        '
        'lblContacts_Contacts
        '
        Me.lblContacts_Contacts.AutoSize = True
        Me.lblContacts_Contacts.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_Contacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_Contacts.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_Contacts.Location = New System.Drawing.Point(23, 96)
        Me.lblContacts_Contacts.Name = "lblContacts_Contacts"
        Me.lblContacts_Contacts.Size = New System.Drawing.Size(59, 16)
        Me.lblContacts_Contacts.TabIndex = 203
        Me.lblContacts_Contacts.Text = "Contacts"
        '
        'lblOutgoCategory
        '
        Me.lblOutgoCategory.AutoSize = True
        Me.lblOutgoCategory.BackColor = System.Drawing.Color.Transparent
        Me.lblOutgoCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutgoCategory.ForeColor = System.Drawing.Color.Black
        Me.lblOutgoCategory.Location = New System.Drawing.Point(468, 97)
        Me.lblOutgoCategory.Name = "lblOutgoCategory"
        Me.lblOutgoCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblOutgoCategory.TabIndex = 202
        Me.lblOutgoCategory.Text = "Outgo category"
        '
        'cmbContacts_BillOutgoCategory
        '
        Me.cmbContacts_BillOutgoCategory.FormattingEnabled = True
        Me.cmbContacts_BillOutgoCategory.Location = New System.Drawing.Point(554, 94)
        Me.cmbContacts_BillOutgoCategory.Name = "cmbContacts_BillOutgoCategory"
        Me.cmbContacts_BillOutgoCategory.Size = New System.Drawing.Size(114, 21)
        Me.cmbContacts_BillOutgoCategory.TabIndex = 201
        Me.cmbContacts_BillOutgoCategory.TabStop = False
        '
        'picContacts_Icon
        '
        Me.picContacts_Icon.Image = CType(resources.GetObject("picContacts_Icon.Image"), System.Drawing.Image)
        Me.picContacts_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picContacts_Icon.Name = "picContacts_Icon"
        Me.picContacts_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picContacts_Icon.TabIndex = 200
        Me.picContacts_Icon.TabStop = False
        '
        'lblContacts_BackToBudget
        '
        Me.lblContacts_BackToBudget.AutoSize = True
        Me.lblContacts_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblContacts_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblContacts_BackToBudget.Name = "lblContacts_BackToBudget"
        Me.lblContacts_BackToBudget.Size = New System.Drawing.Size(96, 15)
        Me.lblContacts_BackToBudget.TabIndex = 199
        Me.lblContacts_BackToBudget.Text = "Cash Plan page"
        '
        'lvwContacts_CreditCards_New
        '
        Me.lvwContacts_CreditCards_New.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_CreditCards_New.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts_CreditCardName, Me.chdrContacts_CreditCardIncluded})
        Me.lvwContacts_CreditCards_New.FullRowSelect = True
        Me.lvwContacts_CreditCards_New.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_CreditCards_New.HideSelection = False
        Me.lvwContacts_CreditCards_New.Location = New System.Drawing.Point(771, 122)
        Me.lvwContacts_CreditCards_New.Name = "lvwContacts_CreditCards_New"
        Me.lvwContacts_CreditCards_New.Size = New System.Drawing.Size(286, 377)
        Me.lvwContacts_CreditCards_New.TabIndex = 193
        Me.lvwContacts_CreditCards_New.TabStop = False
        Me.lvwContacts_CreditCards_New.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_CreditCards_New.View = System.Windows.Forms.View.Details
        '
        'chdrContacts_CreditCardName
        '
        Me.chdrContacts_CreditCardName.Text = ""
        Me.chdrContacts_CreditCardName.Width = 200
        '
        'chdrContacts_CreditCardIncluded
        '
        Me.chdrContacts_CreditCardIncluded.Text = "Included"
        Me.chdrContacts_CreditCardIncluded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_CreditCardIncluded.Width = 58
        '
        'lblContacts_ListCCInfo
        '
        Me.lblContacts_ListCCInfo.AutoSize = True
        Me.lblContacts_ListCCInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListCCInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListCCInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListCCInfo.Location = New System.Drawing.Point(973, 96)
        Me.lblContacts_ListCCInfo.Name = "lblContacts_ListCCInfo"
        Me.lblContacts_ListCCInfo.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListCCInfo.TabIndex = 192
        Me.lblContacts_ListCCInfo.Text = "List"
        '
        'cmbContacts_CCInfo
        '
        Me.cmbContacts_CCInfo.FormattingEnabled = True
        Me.cmbContacts_CCInfo.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_CCInfo.Location = New System.Drawing.Point(1007, 94)
        Me.cmbContacts_CCInfo.Name = "cmbContacts_CCInfo"
        Me.cmbContacts_CCInfo.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_CCInfo.TabIndex = 191
        Me.cmbContacts_CCInfo.TabStop = False
        '
        'lblContacts_ListBillInfo
        '
        Me.lblContacts_ListBillInfo.AutoSize = True
        Me.lblContacts_ListBillInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListBillInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListBillInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListBillInfo.Location = New System.Drawing.Point(671, 96)
        Me.lblContacts_ListBillInfo.Name = "lblContacts_ListBillInfo"
        Me.lblContacts_ListBillInfo.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListBillInfo.TabIndex = 190
        Me.lblContacts_ListBillInfo.Text = "List"
        '
        'cmbContacts_BillInfo
        '
        Me.cmbContacts_BillInfo.FormattingEnabled = True
        Me.cmbContacts_BillInfo.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_BillInfo.Location = New System.Drawing.Point(705, 94)
        Me.cmbContacts_BillInfo.Name = "cmbContacts_BillInfo"
        Me.cmbContacts_BillInfo.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_BillInfo.TabIndex = 189
        Me.cmbContacts_BillInfo.TabStop = False
        '
        'lblContacts_ListContacts
        '
        Me.lblContacts_ListContacts.AutoSize = True
        Me.lblContacts_ListContacts.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListContacts.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListContacts.Location = New System.Drawing.Point(250, 97)
        Me.lblContacts_ListContacts.Name = "lblContacts_ListContacts"
        Me.lblContacts_ListContacts.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListContacts.TabIndex = 188
        Me.lblContacts_ListContacts.Text = "List"
        '
        'cmbContacts_Contacts
        '
        Me.cmbContacts_Contacts.FormattingEnabled = True
        Me.cmbContacts_Contacts.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_Contacts.Location = New System.Drawing.Point(284, 95)
        Me.cmbContacts_Contacts.Name = "cmbContacts_Contacts"
        Me.cmbContacts_Contacts.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_Contacts.TabIndex = 187
        Me.cmbContacts_Contacts.TabStop = False
        '
        'lblContacts_BillInfo
        '
        Me.lblContacts_BillInfo.AutoSize = True
        Me.lblContacts_BillInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_BillInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_BillInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_BillInfo.Location = New System.Drawing.Point(348, 96)
        Me.lblContacts_BillInfo.Name = "lblContacts_BillInfo"
        Me.lblContacts_BillInfo.Size = New System.Drawing.Size(95, 16)
        Me.lblContacts_BillInfo.TabIndex = 176
        Me.lblContacts_BillInfo.Text = "Bill contact info"
        '
        'lvwContacts_Bills
        '
        Me.lvwContacts_Bills.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_Bills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwContacts_Bills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts_BillName, Me.chdrContacts_BillIncluded, Me.chdrContacts_BillType})
        Me.lvwContacts_Bills.FullRowSelect = True
        Me.lvwContacts_Bills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_Bills.HideSelection = False
        Me.lvwContacts_Bills.Location = New System.Drawing.Point(351, 122)
        Me.lvwContacts_Bills.MultiSelect = False
        Me.lvwContacts_Bills.Name = "lvwContacts_Bills"
        Me.lvwContacts_Bills.Size = New System.Drawing.Size(404, 377)
        Me.lvwContacts_Bills.TabIndex = 175
        Me.lvwContacts_Bills.TabStop = False
        Me.lvwContacts_Bills.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_Bills.View = System.Windows.Forms.View.Details
        '
        'chdrContacts_BillName
        '
        Me.chdrContacts_BillName.Text = ""
        Me.chdrContacts_BillName.Width = 200
        '
        'chdrContacts_BillIncluded
        '
        Me.chdrContacts_BillIncluded.Text = "lncluded"
        Me.chdrContacts_BillIncluded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_BillIncluded.Width = 58
        '
        'chdrContacts_BillType
        '
        Me.chdrContacts_BillType.Text = "Type"
        Me.chdrContacts_BillType.Width = 86
        '
        'lblContacts_CreditCards
        '
        Me.lblContacts_CreditCards.AutoSize = True
        Me.lblContacts_CreditCards.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_CreditCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_CreditCards.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_CreditCards.Location = New System.Drawing.Point(768, 95)
        Me.lblContacts_CreditCards.Name = "lblContacts_CreditCards"
        Me.lblContacts_CreditCards.Size = New System.Drawing.Size(142, 16)
        Me.lblContacts_CreditCards.TabIndex = 173
        Me.lblContacts_CreditCards.Text = "Credit card contact info"
        '
        'btnContacts_Edit
        '
        Me.btnContacts_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.btnContacts_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts_Edit.Location = New System.Drawing.Point(162, 93)
        Me.btnContacts_Edit.Name = "btnContacts_Edit"
        Me.btnContacts_Edit.Size = New System.Drawing.Size(73, 24)
        Me.btnContacts_Edit.TabIndex = 168
        Me.btnContacts_Edit.TabStop = False
        Me.btnContacts_Edit.Text = "Edit"
        Me.btnContacts_Edit.UseVisualStyleBackColor = False
        '
        'lblContacts_Title
        '
        Me.lblContacts_Title.AutoSize = True
        Me.lblContacts_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblContacts_Title.Name = "lblContacts_Title"
        Me.lblContacts_Title.Size = New System.Drawing.Size(123, 32)
        Me.lblContacts_Title.TabIndex = 67
        Me.lblContacts_Title.Text = "Contacts"
        '
        'lvwContacts_Contacts
        '
        Me.lvwContacts_Contacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_Contacts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwContacts_Contacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts, Me.chdrContacts_Fav})
        Me.lvwContacts_Contacts.FullRowSelect = True
        Me.lvwContacts_Contacts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_Contacts.HideSelection = False
        Me.lvwContacts_Contacts.Location = New System.Drawing.Point(22, 122)
        Me.lvwContacts_Contacts.MultiSelect = False
        Me.lvwContacts_Contacts.Name = "lvwContacts_Contacts"
        Me.lvwContacts_Contacts.Size = New System.Drawing.Size(312, 154)
        Me.lvwContacts_Contacts.TabIndex = 170
        Me.lvwContacts_Contacts.TabStop = False
        Me.lvwContacts_Contacts.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_Contacts.View = System.Windows.Forms.View.Details
        '
        'chdrContacts
        '
        Me.chdrContacts.Text = ""
        Me.chdrContacts.Width = 227
        '
        'chdrContacts_Fav
        '
        Me.chdrContacts_Fav.Text = "Favorite"
        Me.chdrContacts_Fav.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_Fav.Width = 58
        '
        'pnlBalanceSheet
        '
        Me.pnlBalanceSheet.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_BackToHelp)
        Me.pnlBalanceSheet.Controls.Add(Me.picNetWorth_Icon)
        Me.pnlBalanceSheet.Controls.Add(Me.picBalSht_ClearHistory)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_Print)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_BackToBudget)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_CopyPage)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_ChartNetWorth)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_History)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_History)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_Add)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalAssets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalLiabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_NetWorth)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalAssetsCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalLiabilitiesCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_NetWorthCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_Liabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Liabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_Assets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Assets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Title)
        Me.pnlBalanceSheet.Location = New System.Drawing.Point(686, 89)
        Me.pnlBalanceSheet.Name = "pnlBalanceSheet"
        Me.pnlBalanceSheet.Size = New System.Drawing.Size(159, 440)
        Me.pnlBalanceSheet.TabIndex = 40
        '
        'lblBalSht_BackToHelp
        '
        Me.lblBalSht_BackToHelp.AutoSize = True
        Me.lblBalSht_BackToHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBalSht_BackToHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_BackToHelp.Location = New System.Drawing.Point(131, 5)
        Me.lblBalSht_BackToHelp.Name = "lblBalSht_BackToHelp"
        Me.lblBalSht_BackToHelp.Size = New System.Drawing.Size(64, 15)
        Me.lblBalSht_BackToHelp.TabIndex = 198
        Me.lblBalSht_BackToHelp.Text = "Help page"
        '
        'picNetWorth_Icon
        '
        Me.picNetWorth_Icon.Image = CType(resources.GetObject("picNetWorth_Icon.Image"), System.Drawing.Image)
        Me.picNetWorth_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picNetWorth_Icon.Name = "picNetWorth_Icon"
        Me.picNetWorth_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picNetWorth_Icon.TabIndex = 197
        Me.picNetWorth_Icon.TabStop = False
        '
        'picBalSht_ClearHistory
        '
        Me.picBalSht_ClearHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBalSht_ClearHistory.Image = CType(resources.GetObject("picBalSht_ClearHistory.Image"), System.Drawing.Image)
        Me.picBalSht_ClearHistory.Location = New System.Drawing.Point(959, 210)
        Me.picBalSht_ClearHistory.Name = "picBalSht_ClearHistory"
        Me.picBalSht_ClearHistory.Size = New System.Drawing.Size(16, 16)
        Me.picBalSht_ClearHistory.TabIndex = 196
        Me.picBalSht_ClearHistory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picBalSht_ClearHistory, "Clear history")
        '
        'btnBalSht_Print
        '
        Me.btnBalSht_Print.BackColor = System.Drawing.Color.White
        Me.btnBalSht_Print.Location = New System.Drawing.Point(877, 48)
        Me.btnBalSht_Print.Name = "btnBalSht_Print"
        Me.btnBalSht_Print.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_Print.TabIndex = 195
        Me.btnBalSht_Print.TabStop = False
        Me.btnBalSht_Print.Text = "Print"
        Me.btnBalSht_Print.UseVisualStyleBackColor = False
        '
        'lblBalSht_BackToBudget
        '
        Me.lblBalSht_BackToBudget.AutoSize = True
        Me.lblBalSht_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBalSht_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblBalSht_BackToBudget.Name = "lblBalSht_BackToBudget"
        Me.lblBalSht_BackToBudget.Size = New System.Drawing.Size(96, 15)
        Me.lblBalSht_BackToBudget.TabIndex = 194
        Me.lblBalSht_BackToBudget.Text = "Cash Plan page"
        '
        'btnBalSht_CopyPage
        '
        Me.btnBalSht_CopyPage.BackColor = System.Drawing.Color.White
        Me.btnBalSht_CopyPage.Location = New System.Drawing.Point(770, 48)
        Me.btnBalSht_CopyPage.Name = "btnBalSht_CopyPage"
        Me.btnBalSht_CopyPage.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_CopyPage.TabIndex = 189
        Me.btnBalSht_CopyPage.TabStop = False
        Me.btnBalSht_CopyPage.Text = "Copy page"
        Me.btnBalSht_CopyPage.UseVisualStyleBackColor = False
        '
        'btnBalSht_ChartNetWorth
        '
        Me.btnBalSht_ChartNetWorth.BackColor = System.Drawing.Color.White
        Me.btnBalSht_ChartNetWorth.Location = New System.Drawing.Point(663, 48)
        Me.btnBalSht_ChartNetWorth.Name = "btnBalSht_ChartNetWorth"
        Me.btnBalSht_ChartNetWorth.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_ChartNetWorth.TabIndex = 188
        Me.btnBalSht_ChartNetWorth.TabStop = False
        Me.btnBalSht_ChartNetWorth.Text = "Chart History"
        Me.btnBalSht_ChartNetWorth.UseVisualStyleBackColor = False
        '
        'lvwBalSht_History
        '
        Me.lvwBalSht_History.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_History.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_History.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHistory_Hidden, Me.chdrHistory_Date, Me.chdrHistory_Assests, Me.chdrLiabilities, Me.chdrHistory_NetWorth})
        Me.lvwBalSht_History.FullRowSelect = True
        Me.lvwBalSht_History.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_History.HideSelection = False
        Me.lvwBalSht_History.Location = New System.Drawing.Point(593, 230)
        Me.lvwBalSht_History.MultiSelect = False
        Me.lvwBalSht_History.Name = "lvwBalSht_History"
        Me.lvwBalSht_History.Size = New System.Drawing.Size(382, 190)
        Me.lvwBalSht_History.TabIndex = 187
        Me.lvwBalSht_History.TabStop = False
        Me.lvwBalSht_History.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_History.View = System.Windows.Forms.View.Details
        '
        'chdrHistory_Hidden
        '
        Me.chdrHistory_Hidden.Text = ""
        Me.chdrHistory_Hidden.Width = 0
        '
        'chdrHistory_Date
        '
        Me.chdrHistory_Date.Text = "As Of"
        Me.chdrHistory_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_Date.Width = 80
        '
        'chdrHistory_Assests
        '
        Me.chdrHistory_Assests.Text = "Assets"
        Me.chdrHistory_Assests.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_Assests.Width = 90
        '
        'chdrLiabilities
        '
        Me.chdrLiabilities.Text = "Liabilities"
        Me.chdrLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLiabilities.Width = 90
        '
        'chdrHistory_NetWorth
        '
        Me.chdrHistory_NetWorth.Text = "Net Worth"
        Me.chdrHistory_NetWorth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_NetWorth.Width = 90
        '
        'lblBalSht_History
        '
        Me.lblBalSht_History.AutoSize = True
        Me.lblBalSht_History.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_History.Location = New System.Drawing.Point(591, 209)
        Me.lblBalSht_History.Name = "lblBalSht_History"
        Me.lblBalSht_History.Size = New System.Drawing.Size(45, 15)
        Me.lblBalSht_History.TabIndex = 186
        Me.lblBalSht_History.Text = "History"
        '
        'btnBalSht_Add
        '
        Me.btnBalSht_Add.BackColor = System.Drawing.Color.White
        Me.btnBalSht_Add.Location = New System.Drawing.Point(556, 48)
        Me.btnBalSht_Add.Name = "btnBalSht_Add"
        Me.btnBalSht_Add.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_Add.TabIndex = 180
        Me.btnBalSht_Add.TabStop = False
        Me.btnBalSht_Add.Text = "Add row"
        Me.btnBalSht_Add.UseVisualStyleBackColor = False
        '
        'lblBalSht_TotalAssets
        '
        Me.lblBalSht_TotalAssets.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalAssets.Location = New System.Drawing.Point(702, 111)
        Me.lblBalSht_TotalAssets.Name = "lblBalSht_TotalAssets"
        Me.lblBalSht_TotalAssets.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_TotalAssets.TabIndex = 179
        Me.lblBalSht_TotalAssets.Text = "0.00"
        Me.lblBalSht_TotalAssets.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_TotalLiabilities
        '
        Me.lblBalSht_TotalLiabilities.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalLiabilities.Location = New System.Drawing.Point(702, 133)
        Me.lblBalSht_TotalLiabilities.Name = "lblBalSht_TotalLiabilities"
        Me.lblBalSht_TotalLiabilities.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_TotalLiabilities.TabIndex = 178
        Me.lblBalSht_TotalLiabilities.Text = "0.00"
        Me.lblBalSht_TotalLiabilities.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_NetWorth
        '
        Me.lblBalSht_NetWorth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_NetWorth.Location = New System.Drawing.Point(702, 154)
        Me.lblBalSht_NetWorth.Name = "lblBalSht_NetWorth"
        Me.lblBalSht_NetWorth.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_NetWorth.TabIndex = 177
        Me.lblBalSht_NetWorth.Text = "0.00"
        Me.lblBalSht_NetWorth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_TotalAssetsCaption
        '
        Me.lblBalSht_TotalAssetsCaption.AutoSize = True
        Me.lblBalSht_TotalAssetsCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalAssetsCaption.Location = New System.Drawing.Point(601, 112)
        Me.lblBalSht_TotalAssetsCaption.Name = "lblBalSht_TotalAssetsCaption"
        Me.lblBalSht_TotalAssetsCaption.Size = New System.Drawing.Size(74, 15)
        Me.lblBalSht_TotalAssetsCaption.TabIndex = 176
        Me.lblBalSht_TotalAssetsCaption.Text = "Total assets"
        '
        'lblBalSht_TotalLiabilitiesCaption
        '
        Me.lblBalSht_TotalLiabilitiesCaption.AutoSize = True
        Me.lblBalSht_TotalLiabilitiesCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalLiabilitiesCaption.Location = New System.Drawing.Point(601, 134)
        Me.lblBalSht_TotalLiabilitiesCaption.Name = "lblBalSht_TotalLiabilitiesCaption"
        Me.lblBalSht_TotalLiabilitiesCaption.Size = New System.Drawing.Size(85, 15)
        Me.lblBalSht_TotalLiabilitiesCaption.TabIndex = 175
        Me.lblBalSht_TotalLiabilitiesCaption.Text = "Total liabilities"
        '
        'lblBalSht_NetWorthCaption
        '
        Me.lblBalSht_NetWorthCaption.AutoSize = True
        Me.lblBalSht_NetWorthCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_NetWorthCaption.Location = New System.Drawing.Point(601, 157)
        Me.lblBalSht_NetWorthCaption.Name = "lblBalSht_NetWorthCaption"
        Me.lblBalSht_NetWorthCaption.Size = New System.Drawing.Size(59, 15)
        Me.lblBalSht_NetWorthCaption.TabIndex = 174
        Me.lblBalSht_NetWorthCaption.Text = "Net worth"
        '
        'lvwBalSht_Liabilities
        '
        Me.lvwBalSht_Liabilities.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_Liabilities.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_Liabilities.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLiabilities_Description, Me.chdrLiabilities_Amount})
        Me.lvwBalSht_Liabilities.FullRowSelect = True
        Me.lvwBalSht_Liabilities.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_Liabilities.HideSelection = False
        Me.lvwBalSht_Liabilities.Location = New System.Drawing.Point(308, 112)
        Me.lvwBalSht_Liabilities.MultiSelect = False
        Me.lvwBalSht_Liabilities.Name = "lvwBalSht_Liabilities"
        Me.lvwBalSht_Liabilities.Size = New System.Drawing.Size(279, 308)
        Me.lvwBalSht_Liabilities.TabIndex = 173
        Me.lvwBalSht_Liabilities.TabStop = False
        Me.lvwBalSht_Liabilities.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_Liabilities.View = System.Windows.Forms.View.Details
        '
        'chdrLiabilities_Description
        '
        Me.chdrLiabilities_Description.Text = "Description"
        Me.chdrLiabilities_Description.Width = 155
        '
        'chdrLiabilities_Amount
        '
        Me.chdrLiabilities_Amount.Text = "Amount"
        Me.chdrLiabilities_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLiabilities_Amount.Width = 90
        '
        'lblBalSht_Liabilities
        '
        Me.lblBalSht_Liabilities.AutoSize = True
        Me.lblBalSht_Liabilities.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Liabilities.Location = New System.Drawing.Point(309, 95)
        Me.lblBalSht_Liabilities.Name = "lblBalSht_Liabilities"
        Me.lblBalSht_Liabilities.Size = New System.Drawing.Size(60, 15)
        Me.lblBalSht_Liabilities.TabIndex = 172
        Me.lblBalSht_Liabilities.Text = "Liabilities"
        '
        'lvwBalSht_Assets
        '
        Me.lvwBalSht_Assets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_Assets.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_Assets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrAssests_Description, Me.chdrAssets_Amount})
        Me.lvwBalSht_Assets.FullRowSelect = True
        Me.lvwBalSht_Assets.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_Assets.HideSelection = False
        Me.lvwBalSht_Assets.Location = New System.Drawing.Point(26, 112)
        Me.lvwBalSht_Assets.MultiSelect = False
        Me.lvwBalSht_Assets.Name = "lvwBalSht_Assets"
        Me.lvwBalSht_Assets.Size = New System.Drawing.Size(276, 308)
        Me.lvwBalSht_Assets.TabIndex = 171
        Me.lvwBalSht_Assets.TabStop = False
        Me.lvwBalSht_Assets.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_Assets.View = System.Windows.Forms.View.Details
        '
        'chdrAssests_Description
        '
        Me.chdrAssests_Description.Text = "Description"
        Me.chdrAssests_Description.Width = 155
        '
        'chdrAssets_Amount
        '
        Me.chdrAssets_Amount.Text = "Amount"
        Me.chdrAssets_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAssets_Amount.Width = 90
        '
        'lblBalSht_Assets
        '
        Me.lblBalSht_Assets.AutoSize = True
        Me.lblBalSht_Assets.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Assets.Location = New System.Drawing.Point(26, 95)
        Me.lblBalSht_Assets.Name = "lblBalSht_Assets"
        Me.lblBalSht_Assets.Size = New System.Drawing.Size(45, 15)
        Me.lblBalSht_Assets.TabIndex = 170
        Me.lblBalSht_Assets.Text = "Assets"
        '
        'lblBalSht_Title
        '
        Me.lblBalSht_Title.AutoSize = True
        Me.lblBalSht_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblBalSht_Title.Name = "lblBalSht_Title"
        Me.lblBalSht_Title.Size = New System.Drawing.Size(139, 32)
        Me.lblBalSht_Title.TabIndex = 67
        Me.lblBalSht_Title.Text = "Net Worth"
        '
        'pnlSaving
        '
        Me.pnlSaving.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlSaving.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaving.Controls.Add(Me.picSavings_Icon)
        Me.pnlSaving.Controls.Add(Me.btnSavings_Reorder)
        Me.pnlSaving.Controls.Add(Me.btnSavings_Delete)
        Me.pnlSaving.Controls.Add(Me.grpSavings_Included)
        Me.pnlSaving.Controls.Add(Me.picSavings_Cancel)
        Me.pnlSaving.Controls.Add(Me.btnSavings_Add)
        Me.pnlSaving.Controls.Add(Me.lblSaving_Title)
        Me.pnlSaving.Location = New System.Drawing.Point(515, 142)
        Me.pnlSaving.Name = "pnlSaving"
        Me.pnlSaving.Size = New System.Drawing.Size(166, 387)
        Me.pnlSaving.TabIndex = 36
        '
        'picSavings_Icon
        '
        Me.picSavings_Icon.Image = CType(resources.GetObject("picSavings_Icon.Image"), System.Drawing.Image)
        Me.picSavings_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picSavings_Icon.Name = "picSavings_Icon"
        Me.picSavings_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picSavings_Icon.TabIndex = 196
        Me.picSavings_Icon.TabStop = False
        '
        'btnSavings_Reorder
        '
        Me.btnSavings_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Reorder.Location = New System.Drawing.Point(205, 422)
        Me.btnSavings_Reorder.Name = "btnSavings_Reorder"
        Me.btnSavings_Reorder.Size = New System.Drawing.Size(101, 23)
        Me.btnSavings_Reorder.TabIndex = 156
        Me.btnSavings_Reorder.TabStop = False
        Me.btnSavings_Reorder.Text = "Reorder savings"
        Me.btnSavings_Reorder.UseVisualStyleBackColor = True
        '
        'btnSavings_Delete
        '
        Me.btnSavings_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Delete.Location = New System.Drawing.Point(115, 422)
        Me.btnSavings_Delete.Name = "btnSavings_Delete"
        Me.btnSavings_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnSavings_Delete.TabIndex = 155
        Me.btnSavings_Delete.TabStop = False
        Me.btnSavings_Delete.Text = "Delete"
        Me.btnSavings_Delete.UseVisualStyleBackColor = True
        '
        'grpSavings_Included
        '
        Me.grpSavings_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpSavings_Included.Controls.Add(Me.lvwSavings_Savings)
        Me.grpSavings_Included.Controls.Add(Me.lblSavings_Toggle)
        Me.grpSavings_Included.Location = New System.Drawing.Point(25, 87)
        Me.grpSavings_Included.Name = "grpSavings_Included"
        Me.grpSavings_Included.Size = New System.Drawing.Size(350, 329)
        Me.grpSavings_Included.TabIndex = 0
        Me.grpSavings_Included.TabStop = False
        '
        'lvwSavings_Savings
        '
        Me.lvwSavings_Savings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSavings_Savings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSavings_Savings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrSaving, Me.chdrSaving_Included, Me.chdrSaving_Bal})
        Me.lvwSavings_Savings.FullRowSelect = True
        Me.lvwSavings_Savings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSavings_Savings.HideSelection = False
        Me.lvwSavings_Savings.Location = New System.Drawing.Point(6, 12)
        Me.lvwSavings_Savings.MultiSelect = False
        Me.lvwSavings_Savings.Name = "lvwSavings_Savings"
        Me.lvwSavings_Savings.Size = New System.Drawing.Size(338, 293)
        Me.lvwSavings_Savings.TabIndex = 152
        Me.lvwSavings_Savings.TabStop = False
        Me.lvwSavings_Savings.UseCompatibleStateImageBehavior = False
        Me.lvwSavings_Savings.View = System.Windows.Forms.View.Details
        '
        'chdrSaving
        '
        Me.chdrSaving.Text = ""
        Me.chdrSaving.Width = 171
        '
        'chdrSaving_Included
        '
        Me.chdrSaving_Included.Text = "Included"
        Me.chdrSaving_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrSaving_Included.Width = 57
        '
        'chdrSaving_Bal
        '
        Me.chdrSaving_Bal.Text = "Ledger Bal"
        Me.chdrSaving_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSaving_Bal.Width = 90
        '
        'lblSavings_Toggle
        '
        Me.lblSavings_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSavings_Toggle.AutoSize = True
        Me.lblSavings_Toggle.BackColor = System.Drawing.Color.Transparent
        Me.lblSavings_Toggle.Location = New System.Drawing.Point(6, 308)
        Me.lblSavings_Toggle.Name = "lblSavings_Toggle"
        Me.lblSavings_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblSavings_Toggle.TabIndex = 127
        Me.lblSavings_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'picSavings_Cancel
        '
        Me.picSavings_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSavings_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSavings_Cancel.Image = CType(resources.GetObject("picSavings_Cancel.Image"), System.Drawing.Image)
        Me.picSavings_Cancel.Location = New System.Drawing.Point(126, 12)
        Me.picSavings_Cancel.Name = "picSavings_Cancel"
        Me.picSavings_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picSavings_Cancel.TabIndex = 154
        Me.picSavings_Cancel.TabStop = False
        '
        'btnSavings_Add
        '
        Me.btnSavings_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Add.Location = New System.Drawing.Point(25, 422)
        Me.btnSavings_Add.Name = "btnSavings_Add"
        Me.btnSavings_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnSavings_Add.TabIndex = 1
        Me.btnSavings_Add.TabStop = False
        Me.btnSavings_Add.Text = "Add"
        Me.btnSavings_Add.UseVisualStyleBackColor = True
        '
        'lblSaving_Title
        '
        Me.lblSaving_Title.AutoSize = True
        Me.lblSaving_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaving_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblSaving_Title.Name = "lblSaving_Title"
        Me.lblSaving_Title.Size = New System.Drawing.Size(110, 32)
        Me.lblSaving_Title.TabIndex = 67
        Me.lblSaving_Title.Text = "Savings"
        '
        'pnlCheckingAccount
        '
        Me.pnlCheckingAccount.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlCheckingAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_HasMap)
        Me.pnlCheckingAccount.Controls.Add(Me.picCheckingAccount_Icon)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_OtherDeposit)
        Me.pnlCheckingAccount.Controls.Add(Me.picCheckingAccount_Cancel)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_MapTransactionFile)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpendingMoney)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Balance)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_WriteACheck)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_TransactionRegister)
        Me.pnlCheckingAccount.Controls.Add(Me.lvwHubAccount_StatementDates)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_StatementDates)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_BalanceAccount)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_DisplayLedgers)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CreditCardsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CreditCards)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SavingsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Savings)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_LedgerBalancesTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SummaryLine)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CushionTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpecialFocusTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_BillsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpendingMoneyTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Cushion)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpecialFocus)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Bills)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_LedgerBalances)
        Me.pnlCheckingAccount.Controls.Add(Me.lblCheckingAccount_Title)
        Me.pnlCheckingAccount.Location = New System.Drawing.Point(345, 212)
        Me.pnlCheckingAccount.Name = "pnlCheckingAccount"
        Me.pnlCheckingAccount.Size = New System.Drawing.Size(165, 317)
        Me.pnlCheckingAccount.TabIndex = 29
        '
        'lblHubAccount_HasMap
        '
        Me.lblHubAccount_HasMap.AutoSize = True
        Me.lblHubAccount_HasMap.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_HasMap.Location = New System.Drawing.Point(258, 395)
        Me.lblHubAccount_HasMap.Name = "lblHubAccount_HasMap"
        Me.lblHubAccount_HasMap.Size = New System.Drawing.Size(109, 13)
        Me.lblHubAccount_HasMap.TabIndex = 196
        Me.lblHubAccount_HasMap.Text = "Does not have a map"
        '
        'picCheckingAccount_Icon
        '
        Me.picCheckingAccount_Icon.Image = CType(resources.GetObject("picCheckingAccount_Icon.Image"), System.Drawing.Image)
        Me.picCheckingAccount_Icon.Location = New System.Drawing.Point(26, 29)
        Me.picCheckingAccount_Icon.Name = "picCheckingAccount_Icon"
        Me.picCheckingAccount_Icon.Size = New System.Drawing.Size(48, 48)
        Me.picCheckingAccount_Icon.TabIndex = 195
        Me.picCheckingAccount_Icon.TabStop = False
        '
        'btnHubAccount_OtherDeposit
        '
        Me.btnHubAccount_OtherDeposit.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_OtherDeposit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_OtherDeposit.Location = New System.Drawing.Point(32, 327)
        Me.btnHubAccount_OtherDeposit.Name = "btnHubAccount_OtherDeposit"
        Me.btnHubAccount_OtherDeposit.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_OtherDeposit.TabIndex = 194
        Me.btnHubAccount_OtherDeposit.TabStop = False
        Me.btnHubAccount_OtherDeposit.Text = "Enter ""Other"" deposit"
        Me.btnHubAccount_OtherDeposit.UseVisualStyleBackColor = False
        '
        'picCheckingAccount_Cancel
        '
        Me.picCheckingAccount_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCheckingAccount_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCheckingAccount_Cancel.Image = CType(resources.GetObject("picCheckingAccount_Cancel.Image"), System.Drawing.Image)
        Me.picCheckingAccount_Cancel.Location = New System.Drawing.Point(123, 12)
        Me.picCheckingAccount_Cancel.Name = "picCheckingAccount_Cancel"
        Me.picCheckingAccount_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picCheckingAccount_Cancel.TabIndex = 193
        Me.picCheckingAccount_Cancel.TabStop = False
        '
        'btnHubAccount_MapTransactionFile
        '
        Me.btnHubAccount_MapTransactionFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_MapTransactionFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_MapTransactionFile.Location = New System.Drawing.Point(254, 357)
        Me.btnHubAccount_MapTransactionFile.Name = "btnHubAccount_MapTransactionFile"
        Me.btnHubAccount_MapTransactionFile.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_MapTransactionFile.TabIndex = 192
        Me.btnHubAccount_MapTransactionFile.TabStop = False
        Me.btnHubAccount_MapTransactionFile.Text = "Map transaction file"
        Me.btnHubAccount_MapTransactionFile.UseVisualStyleBackColor = False
        '
        'lblHubAccount_SpendingMoney
        '
        Me.lblHubAccount_SpendingMoney.AutoSize = True
        Me.lblHubAccount_SpendingMoney.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpendingMoney.Location = New System.Drawing.Point(44, 130)
        Me.lblHubAccount_SpendingMoney.Name = "lblHubAccount_SpendingMoney"
        Me.lblHubAccount_SpendingMoney.Size = New System.Drawing.Size(56, 13)
        Me.lblHubAccount_SpendingMoney.TabIndex = 86
        Me.lblHubAccount_SpendingMoney.Text = "Allowance"
        '
        'lblHubAccount_Balance
        '
        Me.lblHubAccount_Balance.AutoSize = True
        Me.lblHubAccount_Balance.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Balance.Location = New System.Drawing.Point(44, 219)
        Me.lblHubAccount_Balance.Name = "lblHubAccount_Balance"
        Me.lblHubAccount_Balance.Size = New System.Drawing.Size(91, 13)
        Me.lblHubAccount_Balance.TabIndex = 84
        Me.lblHubAccount_Balance.Text = "Available balance"
        '
        'btnHubAccount_WriteACheck
        '
        Me.btnHubAccount_WriteACheck.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_WriteACheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_WriteACheck.Location = New System.Drawing.Point(32, 357)
        Me.btnHubAccount_WriteACheck.Name = "btnHubAccount_WriteACheck"
        Me.btnHubAccount_WriteACheck.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_WriteACheck.TabIndex = 76
        Me.btnHubAccount_WriteACheck.TabStop = False
        Me.btnHubAccount_WriteACheck.Text = "Enter fee/Write a check"
        Me.btnHubAccount_WriteACheck.UseVisualStyleBackColor = False
        '
        'btnHubAccount_TransactionRegister
        '
        Me.btnHubAccount_TransactionRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_TransactionRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_TransactionRegister.Location = New System.Drawing.Point(31, 281)
        Me.btnHubAccount_TransactionRegister.Name = "btnHubAccount_TransactionRegister"
        Me.btnHubAccount_TransactionRegister.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_TransactionRegister.TabIndex = 75
        Me.btnHubAccount_TransactionRegister.TabStop = False
        Me.btnHubAccount_TransactionRegister.Text = "Transaction register"
        Me.btnHubAccount_TransactionRegister.UseVisualStyleBackColor = False
        '
        'lvwHubAccount_StatementDates
        '
        Me.lvwHubAccount_StatementDates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwHubAccount_StatementDates.FullRowSelect = True
        Me.lvwHubAccount_StatementDates.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwHubAccount_StatementDates.HideSelection = False
        Me.lvwHubAccount_StatementDates.Location = New System.Drawing.Point(256, 114)
        Me.lvwHubAccount_StatementDates.MultiSelect = False
        Me.lvwHubAccount_StatementDates.Name = "lvwHubAccount_StatementDates"
        Me.lvwHubAccount_StatementDates.Size = New System.Drawing.Size(178, 205)
        Me.lvwHubAccount_StatementDates.TabIndex = 74
        Me.lvwHubAccount_StatementDates.TabStop = False
        Me.lvwHubAccount_StatementDates.UseCompatibleStateImageBehavior = False
        Me.lvwHubAccount_StatementDates.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 150
        '
        'lblHubAccount_StatementDates
        '
        Me.lblHubAccount_StatementDates.BackColor = System.Drawing.Color.Transparent
        Me.lblHubAccount_StatementDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHubAccount_StatementDates.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_StatementDates.Location = New System.Drawing.Point(253, 90)
        Me.lblHubAccount_StatementDates.Name = "lblHubAccount_StatementDates"
        Me.lblHubAccount_StatementDates.Size = New System.Drawing.Size(181, 20)
        Me.lblHubAccount_StatementDates.TabIndex = 73
        Me.lblHubAccount_StatementDates.Text = "Balanced statements"
        '
        'btnHubAccount_BalanceAccount
        '
        Me.btnHubAccount_BalanceAccount.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_BalanceAccount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_BalanceAccount.Location = New System.Drawing.Point(254, 327)
        Me.btnHubAccount_BalanceAccount.Name = "btnHubAccount_BalanceAccount"
        Me.btnHubAccount_BalanceAccount.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_BalanceAccount.TabIndex = 72
        Me.btnHubAccount_BalanceAccount.TabStop = False
        Me.btnHubAccount_BalanceAccount.Text = "Balance statement"
        Me.btnHubAccount_BalanceAccount.UseVisualStyleBackColor = False
        '
        'btnHubAccount_DisplayLedgers
        '
        Me.btnHubAccount_DisplayLedgers.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_DisplayLedgers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_DisplayLedgers.Location = New System.Drawing.Point(31, 251)
        Me.btnHubAccount_DisplayLedgers.Name = "btnHubAccount_DisplayLedgers"
        Me.btnHubAccount_DisplayLedgers.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_DisplayLedgers.TabIndex = 71
        Me.btnHubAccount_DisplayLedgers.TabStop = False
        Me.btnHubAccount_DisplayLedgers.Text = "Ledgers"
        Me.btnHubAccount_DisplayLedgers.UseVisualStyleBackColor = False
        '
        'lblHubAccount_CreditCardsTotal
        '
        Me.lblHubAccount_CreditCardsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CreditCardsTotal.Location = New System.Drawing.Point(122, 161)
        Me.lblHubAccount_CreditCardsTotal.Name = "lblHubAccount_CreditCardsTotal"
        Me.lblHubAccount_CreditCardsTotal.Size = New System.Drawing.Size(88, 16)
        Me.lblHubAccount_CreditCardsTotal.TabIndex = 64
        Me.lblHubAccount_CreditCardsTotal.Text = ".00"
        '
    End Sub

End Class
