<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Transaction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Transaction))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblOutgoCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picLookUpDescription = New System.Windows.Forms.PictureBox()
        Me.picLookUpMemo = New System.Windows.Forms.PictureBox()
        Me.btnConsolidateMoney = New System.Windows.Forms.Button()
        Me.btnMoveMoney = New System.Windows.Forms.Button()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.txtCardName = New System.Windows.Forms.TextBox()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLookUpDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLookUpMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(324, 244)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 24)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "Save && Exit"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(190, 244)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(128, 24)
        Me.btnAgain.TabIndex = 9
        Me.btnAgain.Text = "Save && Add Another"
        Me.tlpTooltip.SetToolTip(Me.btnAgain, "Save the transaction and not exit")
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(99, 50)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(107, 20)
        Me.dtpDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 53)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 12
        Me.lblDate.Text = "Date"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 79)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(99, 76)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(290, 20)
        Me.txtDescription.TabIndex = 1
        '
        'lblOutgoCategory
        '
        Me.lblOutgoCategory.AutoSize = True
        Me.lblOutgoCategory.Location = New System.Drawing.Point(12, 131)
        Me.lblOutgoCategory.Name = "lblOutgoCategory"
        Me.lblOutgoCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblOutgoCategory.TabIndex = 41
        Me.lblOutgoCategory.Text = "Outgo category"
        '
        'cmbCategories
        '
        Me.cmbCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.FormattingEnabled = True
        Me.cmbCategories.Location = New System.Drawing.Point(99, 128)
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.Size = New System.Drawing.Size(290, 21)
        Me.cmbCategories.TabIndex = 3
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(99, 102)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(290, 20)
        Me.txtMemo.TabIndex = 2
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 105)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.TabIndex = 42
        Me.lblMemo.Text = "Memo"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 159)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 44
        Me.lblType.Text = "Type"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(99, 156)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(115, 21)
        Me.cmbType.TabIndex = 4
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(99, 183)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(115, 20)
        Me.txtAmount.TabIndex = 5
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 186)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 46
        Me.lblAmount.Text = "Amount"
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInfo.Location = New System.Drawing.Point(15, 244)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(86, 24)
        Me.btnInfo.TabIndex = 8
        Me.btnInfo.TabStop = False
        Me.btnInfo.Text = "Contact Info"
        Me.tlpTooltip.SetToolTip(Me.btnInfo, "Show credit card information")
        Me.btnInfo.UseVisualStyleBackColor = False
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(395, 128)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 50
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picLookUpDescription
        '
        Me.picLookUpDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLookUpDescription.Image = CType(resources.GetObject("picLookUpDescription.Image"), System.Drawing.Image)
        Me.picLookUpDescription.Location = New System.Drawing.Point(395, 76)
        Me.picLookUpDescription.Name = "picLookUpDescription"
        Me.picLookUpDescription.Size = New System.Drawing.Size(16, 16)
        Me.picLookUpDescription.TabIndex = 51
        Me.picLookUpDescription.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLookUpDescription, "List descriptions")
        '
        'picLookUpMemo
        '
        Me.picLookUpMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLookUpMemo.Image = CType(resources.GetObject("picLookUpMemo.Image"), System.Drawing.Image)
        Me.picLookUpMemo.Location = New System.Drawing.Point(395, 102)
        Me.picLookUpMemo.Name = "picLookUpMemo"
        Me.picLookUpMemo.Size = New System.Drawing.Size(16, 16)
        Me.picLookUpMemo.TabIndex = 52
        Me.picLookUpMemo.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLookUpMemo, "List memos")
        '
        'btnConsolidateMoney
        '
        Me.btnConsolidateMoney.BackColor = System.Drawing.SystemColors.Control
        Me.btnConsolidateMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsolidateMoney.Location = New System.Drawing.Point(274, 183)
        Me.btnConsolidateMoney.Name = "btnConsolidateMoney"
        Me.btnConsolidateMoney.Size = New System.Drawing.Size(115, 24)
        Me.btnConsolidateMoney.TabIndex = 7
        Me.btnConsolidateMoney.TabStop = False
        Me.btnConsolidateMoney.Text = "Consolidate money"
        Me.btnConsolidateMoney.UseVisualStyleBackColor = False
        '
        'btnMoveMoney
        '
        Me.btnMoveMoney.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoveMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveMoney.Location = New System.Drawing.Point(274, 156)
        Me.btnMoveMoney.Name = "btnMoveMoney"
        Me.btnMoveMoney.Size = New System.Drawing.Size(115, 24)
        Me.btnMoveMoney.TabIndex = 6
        Me.btnMoveMoney.TabStop = False
        Me.btnMoveMoney.Text = "Move money"
        Me.btnMoveMoney.UseVisualStyleBackColor = False
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(12, 26)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 177
        Me.lblCardName.Text = "Card name"
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(99, 23)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.ReadOnly = True
        Me.txtCardName.Size = New System.Drawing.Size(290, 20)
        Me.txtCardName.TabIndex = 178
        Me.txtCardName.TabStop = False
        '
        'F_Credit_Card_Transaction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(423, 280)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.btnConsolidateMoney)
        Me.Controls.Add(Me.btnMoveMoney)
        Me.Controls.Add(Me.picLookUpMemo)
        Me.Controls.Add(Me.picLookUpDescription)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.lblOutgoCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Transaction"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card Transaction"
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLookUpDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLookUpMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblOutgoCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picLookUpDescription As System.Windows.Forms.PictureBox
    Friend WithEvents picLookUpMemo As System.Windows.Forms.PictureBox
    Friend WithEvents btnConsolidateMoney As System.Windows.Forms.Button
    Friend WithEvents btnMoveMoney As System.Windows.Forms.Button
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
End Class
