<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Setup_Spending_Money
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Setup_Spending_Money))
        Me.lblPayWeekday = New System.Windows.Forms.Label()
        Me.cmbPayWeekday = New System.Windows.Forms.ComboBox()
        Me.cmbSetAsideOn = New System.Windows.Forms.ComboBox()
        Me.lblSetAsideOn = New System.Windows.Forms.Label()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.lblWeeklyAmounts = New System.Windows.Forms.Label()
        Me.lblNormallyEvery = New System.Windows.Forms.Label()
        Me.nudWeeks = New System.Windows.Forms.NumericUpDown()
        Me.lblWeeks = New System.Windows.Forms.Label()
        Me.lblNameToUse = New System.Windows.Forms.Label()
        Me.txtSpendingMoneyName = New System.Windows.Forms.TextBox()
        Me.lblLeaveBlank = New System.Windows.Forms.Label()
        Me.lvwChanges = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrDescription = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrStartDate = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.chdrWeeklyAmount = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        CType(Me.picTrash,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picEdit,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picNew,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nudWeeks,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'lblPayWeekday
        '
        Me.lblPayWeekday.AutoSize = true
        Me.lblPayWeekday.Location = New System.Drawing.Point(22, 30)
        Me.lblPayWeekday.Name = "lblPayWeekday"
        Me.lblPayWeekday.Size = New System.Drawing.Size(162, 13)
        Me.lblPayWeekday.TabIndex = 6
        Me.lblPayWeekday.Text = "I will get my allowance usually on"
        '
        'cmbPayWeekday
        '
        Me.cmbPayWeekday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayWeekday.FormattingEnabled = true
        Me.cmbPayWeekday.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cmbPayWeekday.Location = New System.Drawing.Point(288, 27)
        Me.cmbPayWeekday.Name = "cmbPayWeekday"
        Me.cmbPayWeekday.Size = New System.Drawing.Size(121, 21)
        Me.cmbPayWeekday.TabIndex = 0
        '
        'cmbSetAsideOn
        '
        Me.cmbSetAsideOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSetAsideOn.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSetAsideOn.FormattingEnabled = true
        Me.cmbSetAsideOn.Location = New System.Drawing.Point(288, 89)
        Me.cmbSetAsideOn.Name = "cmbSetAsideOn"
        Me.cmbSetAsideOn.Size = New System.Drawing.Size(121, 22)
        Me.cmbSetAsideOn.TabIndex = 2
        '
        'lblSetAsideOn
        '
        Me.lblSetAsideOn.AutoSize = true
        Me.lblSetAsideOn.Location = New System.Drawing.Point(22, 92)
        Me.lblSetAsideOn.Name = "lblSetAsideOn"
        Me.lblSetAsideOn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSetAsideOn.Size = New System.Drawing.Size(181, 13)
        Me.lblSetAsideOn.TabIndex = 8
        Me.lblSetAsideOn.Text = "Set my future allowance aside on the"
        '
        'chkShown
        '
        Me.chkShown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.chkShown.AutoSize = true
        Me.chkShown.Location = New System.Drawing.Point(199, 564)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(108, 17)
        Me.chkShown.TabIndex = 5
        Me.chkShown.Text = "Include in Cash Plan"
        Me.chkShown.UseVisualStyleBackColor = true
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(336, 559)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = false
        '
        'picTrash
        '
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"),System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(395, 125)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 35
        Me.picTrash.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"),System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(373, 125)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 34
        Me.picEdit.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"),System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(351, 125)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 33
        Me.picNew.TabStop = false
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'lblWeeklyAmounts
        '
        Me.lblWeeklyAmounts.AutoSize = true
        Me.lblWeeklyAmounts.Location = New System.Drawing.Point(22, 131)
        Me.lblWeeklyAmounts.Name = "lblWeeklyAmounts"
        Me.lblWeeklyAmounts.Size = New System.Drawing.Size(102, 13)
        Me.lblWeeklyAmounts.TabIndex = 9
        Me.lblWeeklyAmounts.Text = "My future allowance"
        '
        'lblNormallyEvery
        '
        Me.lblNormallyEvery.AutoSize = true
        Me.lblNormallyEvery.Location = New System.Drawing.Point(205, 56)
        Me.lblNormallyEvery.Name = "lblNormallyEvery"
        Me.lblNormallyEvery.Size = New System.Drawing.Size(74, 13)
        Me.lblNormallyEvery.TabIndex = 10
        Me.lblNormallyEvery.Text = "normally every"
        '
        'nudWeeks
        '
        Me.nudWeeks.Location = New System.Drawing.Point(288, 54)
        Me.nudWeeks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeks.Name = "nudWeeks"
        Me.nudWeeks.Size = New System.Drawing.Size(47, 20)
        Me.nudWeeks.TabIndex = 1
        Me.nudWeeks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblWeeks
        '
        Me.lblWeeks.AutoSize = true
        Me.lblWeeks.Location = New System.Drawing.Point(341, 56)
        Me.lblWeeks.Name = "lblWeeks"
        Me.lblWeeks.Size = New System.Drawing.Size(44, 13)
        Me.lblWeeks.TabIndex = 12
        Me.lblWeeks.Text = "week(s)"
        '
        'lblNameToUse
        '
        Me.lblNameToUse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblNameToUse.AutoSize = true
        Me.lblNameToUse.Location = New System.Drawing.Point(22, 487)
        Me.lblNameToUse.Name = "lblNameToUse"
        Me.lblNameToUse.Size = New System.Drawing.Size(168, 13)
        Me.lblNameToUse.TabIndex = 52
        Me.lblNameToUse.Text = "Name to use instead of Allowance"
        '
        'txtSpendingMoneyName
        '
        Me.txtSpendingMoneyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtSpendingMoneyName.Location = New System.Drawing.Point(196, 484)
        Me.txtSpendingMoneyName.Name = "txtSpendingMoneyName"
        Me.txtSpendingMoneyName.Size = New System.Drawing.Size(213, 20)
        Me.txtSpendingMoneyName.TabIndex = 4
        '
        'lblLeaveBlank
        '
        Me.lblLeaveBlank.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblLeaveBlank.AutoSize = true
        Me.lblLeaveBlank.Location = New System.Drawing.Point(244, 507)
        Me.lblLeaveBlank.Name = "lblLeaveBlank"
        Me.lblLeaveBlank.Size = New System.Drawing.Size(169, 13)
        Me.lblLeaveBlank.TabIndex = 54
        Me.lblLeaveBlank.Text = "(Leave blank for the default name)"
        '
        'lvwChanges
        '
        Me.lvwChanges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvwChanges.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwChanges.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrDescription, Me.chdrStartDate, Me.chdrWeeklyAmount})
        Me.lvwChanges.FullRowSelect = true
        Me.lvwChanges.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwChanges.HideSelection = false
        Me.lvwChanges.Location = New System.Drawing.Point(12, 147)
        Me.lvwChanges.Name = "lvwChanges"
        Me.lvwChanges.Size = New System.Drawing.Size(399, 319)
        Me.lvwChanges.TabIndex = 3
        Me.lvwChanges.UseCompatibleStateImageBehavior = false
        Me.lvwChanges.View = System.Windows.Forms.View.Details
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 161
        '
        'chdrStartDate
        '
        Me.chdrStartDate.Text = "Start Date"
        Me.chdrStartDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrStartDate.Width = 90
        '
        'chdrWeeklyAmount
        '
        Me.chdrWeeklyAmount.Text = "Amount"
        Me.chdrWeeklyAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrWeeklyAmount.Width = 113
        '
        'F_Setup_Spending_Money
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(423, 595)
        Me.Controls.Add(Me.lblLeaveBlank)
        Me.Controls.Add(Me.txtSpendingMoneyName)
        Me.Controls.Add(Me.lblNameToUse)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lblWeeks)
        Me.Controls.Add(Me.nudWeeks)
        Me.Controls.Add(Me.lblNormallyEvery)
        Me.Controls.Add(Me.lblWeeklyAmounts)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.cmbSetAsideOn)
        Me.Controls.Add(Me.lblSetAsideOn)
        Me.Controls.Add(Me.cmbPayWeekday)
        Me.Controls.Add(Me.lblPayWeekday)
        Me.Controls.Add(Me.lvwChanges)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "F_Setup_Spending_Money"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allowance"
        CType(Me.picTrash,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picEdit,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picNew,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudWeeks,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents chdrStartDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrWeeklyAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblPayWeekday As System.Windows.Forms.Label
    Friend WithEvents cmbPayWeekday As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSetAsideOn As System.Windows.Forms.ComboBox
    Friend WithEvents lblSetAsideOn As System.Windows.Forms.Label
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lblWeeklyAmounts As System.Windows.Forms.Label
    Friend WithEvents lvwChanges As C_FlashFreeListview
    Friend WithEvents lblNormallyEvery As System.Windows.Forms.Label
    Friend WithEvents nudWeeks As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWeeks As System.Windows.Forms.Label
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents lblNameToUse As System.Windows.Forms.Label
    Friend WithEvents txtSpendingMoneyName As System.Windows.Forms.TextBox
    Friend WithEvents lblLeaveBlank As System.Windows.Forms.Label
End Class
