<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Unscheduled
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Bill_Unscheduled))
        Me.lblPayments = New System.Windows.Forms.Label()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblOutgoCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.cmbCreditCards = New System.Windows.Forms.ComboBox()
        Me.lblCreditCard = New System.Windows.Forms.Label()
        Me.btnContact = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picDupe = New System.Windows.Forms.PictureBox()
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.picEditCategory = New System.Windows.Forms.PictureBox()
        Me.picClearCreditCard = New System.Windows.Forms.PictureBox()
        Me.chkShowAlways = New System.Windows.Forms.CheckBox()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.lvwPayments = New C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.picDupe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClearCreditCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPayments
        '
        Me.lblPayments.AutoSize = True
        Me.lblPayments.Location = New System.Drawing.Point(9, 156)
        Me.lblPayments.Name = "lblPayments"
        Me.lblPayments.Size = New System.Drawing.Size(53, 13)
        Me.lblPayments.TabIndex = 23
        Me.lblPayments.Text = "Payments"
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(12, 504)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(128, 17)
        Me.chkActive.TabIndex = 6
        Me.chkActive.Text = "Include in Cash Plan"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(427, 500)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(96, 23)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(267, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(9, 25)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 22
        Me.lblName.Text = "Name"
        '
        'lblOutgoCategory
        '
        Me.lblOutgoCategory.AutoSize = True
        Me.lblOutgoCategory.Location = New System.Drawing.Point(9, 52)
        Me.lblOutgoCategory.Name = "lblOutgoCategory"
        Me.lblOutgoCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblOutgoCategory.TabIndex = 41
        Me.lblOutgoCategory.Text = "Outgo category"
        '
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.FormattingEnabled = True
        Me.cmbCategories.Location = New System.Drawing.Point(96, 49)
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.Size = New System.Drawing.Size(160, 21)
        Me.cmbCategories.TabIndex = 1
        '
        'cmbHowPaid
        '
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.FormattingEnabled = True
        Me.cmbHowPaid.Location = New System.Drawing.Point(96, 76)
        Me.cmbHowPaid.Name = "cmbHowPaid"
        Me.cmbHowPaid.Size = New System.Drawing.Size(160, 21)
        Me.cmbHowPaid.TabIndex = 2
        '
        'lblHowPaid
        '
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(9, 79)
        Me.lblHowPaid.Name = "lblHowPaid"
        Me.lblHowPaid.Size = New System.Drawing.Size(52, 13)
        Me.lblHowPaid.TabIndex = 50
        Me.lblHowPaid.Text = "How paid"
        '
        'cmbCreditCards
        '
        Me.cmbCreditCards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCreditCards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditCards.FormattingEnabled = True
        Me.cmbCreditCards.Location = New System.Drawing.Point(96, 103)
        Me.cmbCreditCards.Name = "cmbCreditCards"
        Me.cmbCreditCards.Size = New System.Drawing.Size(160, 21)
        Me.cmbCreditCards.TabIndex = 3
        '
        'lblCreditCard
        '
        Me.lblCreditCard.AutoSize = True
        Me.lblCreditCard.Location = New System.Drawing.Point(9, 107)
        Me.lblCreditCard.Name = "lblCreditCard"
        Me.lblCreditCard.Size = New System.Drawing.Size(58, 13)
        Me.lblCreditCard.TabIndex = 53
        Me.lblCreditCard.Text = "Credit card"
        '
        'btnContact
        '
        Me.btnContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContact.Location = New System.Drawing.Point(346, 500)
        Me.btnContact.Name = "btnContact"
        Me.btnContact.Size = New System.Drawing.Size(75, 23)
        Me.btnContact.TabIndex = 8
        Me.btnContact.Text = "Contact"
        Me.tlpTooltip.SetToolTip(Me.btnContact, "New/edit contact")
        Me.btnContact.UseVisualStyleBackColor = False
        '
        'picDupe
        '
        Me.picDupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDupe.Image = CType(resources.GetObject("picDupe.Image"), System.Drawing.Image)
        Me.picDupe.Location = New System.Drawing.Point(486, 150)
        Me.picDupe.Name = "picDupe"
        Me.picDupe.Size = New System.Drawing.Size(16, 16)
        Me.picDupe.TabIndex = 58
        Me.picDupe.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDupe, "Duplicate")
        '
        'picTrash
        '
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(454, 150)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 57
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(432, 150)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 56
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(410, 150)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 55
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'picEditCategory
        '
        Me.picEditCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditCategory.Image = CType(resources.GetObject("picEditCategory.Image"), System.Drawing.Image)
        Me.picEditCategory.Location = New System.Drawing.Point(262, 49)
        Me.picEditCategory.Name = "picEditCategory"
        Me.picEditCategory.Size = New System.Drawing.Size(16, 16)
        Me.picEditCategory.TabIndex = 59
        Me.picEditCategory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditCategory, "Edit outgo categories")
        '
        'picClearCreditCard
        '
        Me.picClearCreditCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClearCreditCard.Image = CType(resources.GetObject("picClearCreditCard.Image"), System.Drawing.Image)
        Me.picClearCreditCard.Location = New System.Drawing.Point(262, 103)
        Me.picClearCreditCard.Name = "picClearCreditCard"
        Me.picClearCreditCard.Size = New System.Drawing.Size(16, 16)
        Me.picClearCreditCard.TabIndex = 60
        Me.picClearCreditCard.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClearCreditCard, "Clear credit card")
        '
        'chkShowAlways
        '
        Me.chkShowAlways.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowAlways.AutoSize = True
        Me.chkShowAlways.Location = New System.Drawing.Point(146, 504)
        Me.chkShowAlways.Name = "chkShowAlways"
        Me.chkShowAlways.Size = New System.Drawing.Size(164, 17)
        Me.chkShowAlways.TabIndex = 7
        Me.chkShowAlways.Text = "When included, always show"
        Me.chkShowAlways.UseVisualStyleBackColor = True
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Enabled = False
        Me.chkSelect.Location = New System.Drawing.Point(96, 130)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(174, 17)
        Me.chkSelect.TabIndex = 4
        Me.chkSelect.Text = "I'll select a card when I pay bills"
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'lvwPayments
        '
        Me.lvwPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDescription, Me.chdrAmount})
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.Location = New System.Drawing.Point(12, 172)
        Me.lvwPayments.Name = "lvwPayments"
        Me.lvwPayments.Size = New System.Drawing.Size(490, 304)
        Me.lvwPayments.TabIndex = 5
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 80
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 284
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'F_Bill_Unscheduled
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(514, 535)
        Me.Controls.Add(Me.chkSelect)
        Me.Controls.Add(Me.picClearCreditCard)
        Me.Controls.Add(Me.picEditCategory)
        Me.Controls.Add(Me.picDupe)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.chkShowAlways)
        Me.Controls.Add(Me.btnContact)
        Me.Controls.Add(Me.cmbCreditCards)
        Me.Controls.Add(Me.lblCreditCard)
        Me.Controls.Add(Me.cmbHowPaid)
        Me.Controls.Add(Me.lblHowPaid)
        Me.Controls.Add(Me.lblOutgoCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.lblPayments)
        Me.Controls.Add(Me.lvwPayments)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_Unscheduled"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unscheduled Bill"
        CType(Me.picDupe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClearCreditCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPayments As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblOutgoCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHowPaid As System.Windows.Forms.ComboBox
    Friend WithEvents lblHowPaid As System.Windows.Forms.Label
    Friend WithEvents cmbCreditCards As System.Windows.Forms.ComboBox
    Friend WithEvents lblCreditCard As System.Windows.Forms.Label
    Friend WithEvents btnContact As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chkShowAlways As System.Windows.Forms.CheckBox
    Friend WithEvents lvwPayments As C_FlashFreeListview
    Friend WithEvents picDupe As PictureBox
    Friend WithEvents picTrash As PictureBox
    Friend WithEvents picEdit As PictureBox
    Friend WithEvents picNew As PictureBox
    Friend WithEvents picEditCategory As PictureBox
    Friend WithEvents picClearCreditCard As PictureBox
    Friend WithEvents chkSelect As CheckBox
End Class
