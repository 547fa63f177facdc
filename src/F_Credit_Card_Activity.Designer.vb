<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Activity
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Activity))
      Me.btnOK = New System.Windows.Forms.Button()
      Me.txtCardName = New System.Windows.Forms.TextBox()
      Me.lblCardName = New System.Windows.Forms.Label()
      Me.txtSearchString = New System.Windows.Forms.TextBox()
      Me.cmbActivity = New System.Windows.Forms.ComboBox()
      Me.lblActivity = New System.Windows.Forms.Label()
      Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
      Me.picSearch = New System.Windows.Forms.PictureBox()
      Me.picTrash = New System.Windows.Forms.PictureBox()
      Me.picEdit = New System.Windows.Forms.PictureBox()
      Me.picNew = New System.Windows.Forms.PictureBox()
      Me.btnMove = New System.Windows.Forms.Button()
      Me.cmbOtherCards = New System.Windows.Forms.ComboBox()
      Me.lblSearch = New System.Windows.Forms.Label()
      Me.lblRefundPosting = New System.Windows.Forms.Label()
      Me.lblTotal = New System.Windows.Forms.Label()
      Me.txtTotal = New System.Windows.Forms.TextBox()
      Me.btnOpen = New System.Windows.Forms.Button()
      Me.lblDownloadedTransactions = New System.Windows.Forms.Label()
      Me.btnInfo = New System.Windows.Forms.Button()
      Me.cmnuTransactions = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.cmnuTransactions_Add = New System.Windows.Forms.ToolStripMenuItem()
      Me.cmnuTransactions_Remove = New System.Windows.Forms.ToolStripMenuItem()
      Me.btnClear = New System.Windows.Forms.Button()
      Me.lblNoNoMsg = New System.Windows.Forms.Label()
      Me.txtDownloadFile = New System.Windows.Forms.TextBox()
      Me.lblRightClick = New System.Windows.Forms.Label()
      Me.lvwTransactions = New You_Need_A_Cash_Plan.C_FlashFreeListview()
      Me.lvwActivity = New You_Need_A_Cash_Plan.C_FlashFreeListview()
      Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrMemo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrCategory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrCleared = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrTranType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.cmnuTransactions.SuspendLayout()
      Me.SuspendLayout()
      '
      'btnOK
      '
      Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnOK.Location = New System.Drawing.Point(577, 551)
      Me.btnOK.Name = "btnOK"
      Me.btnOK.Size = New System.Drawing.Size(75, 23)
      Me.btnOK.TabIndex = 3
      Me.btnOK.Text = "OK"
      Me.btnOK.UseVisualStyleBackColor = False
      '
      'txtCardName
      '
      Me.txtCardName.Location = New System.Drawing.Point(77, 23)
      Me.txtCardName.Name = "txtCardName"
      Me.txtCardName.ReadOnly = True
      Me.txtCardName.Size = New System.Drawing.Size(176, 20)
      Me.txtCardName.TabIndex = 0
      Me.txtCardName.TabStop = False
      '
      'lblCardName
      '
      Me.lblCardName.AutoSize = True
      Me.lblCardName.Location = New System.Drawing.Point(11, 26)
      Me.lblCardName.Name = "lblCardName"
      Me.lblCardName.Size = New System.Drawing.Size(58, 13)
      Me.lblCardName.TabIndex = 32
      Me.lblCardName.Text = "Card name"
      '
      'txtSearchString
      '
      Me.txtSearchString.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.txtSearchString.Location = New System.Drawing.Point(469, 23)
      Me.txtSearchString.Name = "txtSearchString"
      Me.txtSearchString.Size = New System.Drawing.Size(161, 20)
      Me.txtSearchString.TabIndex = 3
      Me.txtSearchString.TabStop = False
      '
      'cmbActivity
      '
      Me.cmbActivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cmbActivity.FormattingEnabled = True
      Me.cmbActivity.Location = New System.Drawing.Point(77, 49)
      Me.cmbActivity.Name = "cmbActivity"
      Me.cmbActivity.Size = New System.Drawing.Size(176, 21)
      Me.cmbActivity.TabIndex = 0
      '
      'lblActivity
      '
      Me.lblActivity.AutoSize = True
      Me.lblActivity.Location = New System.Drawing.Point(11, 52)
      Me.lblActivity.Name = "lblActivity"
      Me.lblActivity.Size = New System.Drawing.Size(41, 13)
      Me.lblActivity.TabIndex = 34
      Me.lblActivity.Text = "Activity"
      '
      'picSearch
      '
      Me.picSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.picSearch.Cursor = System.Windows.Forms.Cursors.Hand
      Me.picSearch.Image = CType(resources.GetObject("picSearch.Image"), System.Drawing.Image)
      Me.picSearch.Location = New System.Drawing.Point(636, 23)
      Me.picSearch.Name = "picSearch"
      Me.picSearch.Size = New System.Drawing.Size(16, 16)
      Me.picSearch.TabIndex = 51
      Me.picSearch.TabStop = False
      Me.tlpTooltip.SetToolTip(Me.picSearch, "Start search")
      '
      'picTrash
      '
      Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
      Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
      Me.picTrash.Location = New System.Drawing.Point(636, 54)
      Me.picTrash.Name = "picTrash"
      Me.picTrash.Size = New System.Drawing.Size(16, 16)
      Me.picTrash.TabIndex = 54
      Me.picTrash.TabStop = False
      Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
      '
      'picEdit
      '
      Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
      Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
      Me.picEdit.Location = New System.Drawing.Point(614, 54)
      Me.picEdit.Name = "picEdit"
      Me.picEdit.Size = New System.Drawing.Size(16, 16)
      Me.picEdit.TabIndex = 53
      Me.picEdit.TabStop = False
      Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
      '
      'picNew
      '
      Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
      Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
      Me.picNew.Location = New System.Drawing.Point(592, 54)
      Me.picNew.Name = "picNew"
      Me.picNew.Size = New System.Drawing.Size(16, 16)
      Me.picNew.TabIndex = 52
      Me.picNew.TabStop = False
      Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
      '
      'btnMove
      '
      Me.btnMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.btnMove.Enabled = False
      Me.btnMove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.btnMove.Location = New System.Drawing.Point(107, 551)
      Me.btnMove.Name = "btnMove"
      Me.btnMove.Size = New System.Drawing.Size(69, 23)
      Me.btnMove.TabIndex = 1
      Me.btnMove.Text = "Move to"
      Me.btnMove.UseVisualStyleBackColor = False
      '
      'cmbOtherCards
      '
      Me.cmbOtherCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.cmbOtherCards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cmbOtherCards.FormattingEnabled = True
      Me.cmbOtherCards.Location = New System.Drawing.Point(179, 552)
      Me.cmbOtherCards.Name = "cmbOtherCards"
      Me.cmbOtherCards.Size = New System.Drawing.Size(125, 21)
      Me.cmbOtherCards.TabIndex = 2
      '
      'lblSearch
      '
      Me.lblSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblSearch.AutoSize = True
      Me.lblSearch.Location = New System.Drawing.Point(422, 26)
      Me.lblSearch.Name = "lblSearch"
      Me.lblSearch.Size = New System.Drawing.Size(41, 13)
      Me.lblSearch.TabIndex = 35
      Me.lblSearch.Text = "Search"
      '
      'lblRefundPosting
      '
      Me.lblRefundPosting.AutoSize = True
      Me.lblRefundPosting.Location = New System.Drawing.Point(293, 57)
      Me.lblRefundPosting.Name = "lblRefundPosting"
      Me.lblRefundPosting.Size = New System.Drawing.Size(183, 13)
      Me.lblRefundPosting.TabIndex = 43
      Me.lblRefundPosting.Text = "How refunds are handled shows here"
      '
      'lblTotal
      '
      Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.lblTotal.AutoSize = True
      Me.lblTotal.Location = New System.Drawing.Point(312, 557)
      Me.lblTotal.Name = "lblTotal"
      Me.lblTotal.Size = New System.Drawing.Size(97, 13)
      Me.lblTotal.TabIndex = 56
      Me.lblTotal.Text = "Total of listed items"
      '
      'txtTotal
      '
      Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.txtTotal.Location = New System.Drawing.Point(415, 554)
      Me.txtTotal.Name = "txtTotal"
      Me.txtTotal.ReadOnly = True
      Me.txtTotal.Size = New System.Drawing.Size(78, 20)
      Me.txtTotal.TabIndex = 57
      Me.txtTotal.TabStop = False
      Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'btnOpen
      '
      Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnOpen.Location = New System.Drawing.Point(986, 20)
      Me.btnOpen.Name = "btnOpen"
      Me.btnOpen.Size = New System.Drawing.Size(75, 23)
      Me.btnOpen.TabIndex = 4
      Me.btnOpen.Text = "Open"
      Me.btnOpen.UseVisualStyleBackColor = False
      '
      'lblDownloadedTransactions
      '
      Me.lblDownloadedTransactions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblDownloadedTransactions.AutoSize = True
      Me.lblDownloadedTransactions.Location = New System.Drawing.Point(658, 53)
      Me.lblDownloadedTransactions.Name = "lblDownloadedTransactions"
      Me.lblDownloadedTransactions.Size = New System.Drawing.Size(79, 13)
      Me.lblDownloadedTransactions.TabIndex = 60
      Me.lblDownloadedTransactions.Text = "Transaction file"
      Me.lblDownloadedTransactions.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'btnInfo
      '
      Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnInfo.Location = New System.Drawing.Point(12, 551)
      Me.btnInfo.Name = "btnInfo"
      Me.btnInfo.Size = New System.Drawing.Size(83, 23)
      Me.btnInfo.TabIndex = 6
      Me.btnInfo.Text = "Contact info"
      Me.btnInfo.UseVisualStyleBackColor = False
      '
      'cmnuTransactions
      '
      Me.cmnuTransactions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTransactions_Add, Me.cmnuTransactions_Remove})
      Me.cmnuTransactions.Name = "cmnuTransactions"
      Me.cmnuTransactions.Size = New System.Drawing.Size(118, 48)
      '
      'cmnuTransactions_Add
      '
      Me.cmnuTransactions_Add.Name = "cmnuTransactions_Add"
      Me.cmnuTransactions_Add.Size = New System.Drawing.Size(117, 22)
      Me.cmnuTransactions_Add.Text = "Add"
      '
      'cmnuTransactions_Remove
      '
      Me.cmnuTransactions_Remove.Name = "cmnuTransactions_Remove"
      Me.cmnuTransactions_Remove.Size = New System.Drawing.Size(117, 22)
      Me.cmnuTransactions_Remove.Text = "Remove"
      '
      'btnClear
      '
      Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.btnClear.Location = New System.Drawing.Point(1067, 20)
      Me.btnClear.Name = "btnClear"
      Me.btnClear.Size = New System.Drawing.Size(75, 23)
      Me.btnClear.TabIndex = 5
      Me.btnClear.Text = "Clear"
      Me.btnClear.UseVisualStyleBackColor = False
      '
      'lblNoNoMsg
      '
      Me.lblNoNoMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblNoNoMsg.AutoSize = True
      Me.lblNoNoMsg.Location = New System.Drawing.Point(862, 509)
      Me.lblNoNoMsg.Name = "lblNoNoMsg"
      Me.lblNoNoMsg.Size = New System.Drawing.Size(280, 13)
      Me.lblNoNoMsg.TabIndex = 61
      Me.lblNoNoMsg.Text = "Do not add payments - add new charges and refunds only"
      Me.lblNoNoMsg.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'txtDownloadFile
      '
      Me.txtDownloadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.txtDownloadFile.Location = New System.Drawing.Point(743, 50)
      Me.txtDownloadFile.Name = "txtDownloadFile"
      Me.txtDownloadFile.ReadOnly = True
      Me.txtDownloadFile.Size = New System.Drawing.Size(399, 20)
      Me.txtDownloadFile.TabIndex = 62
      Me.txtDownloadFile.TabStop = False
      '
      'lblRightClick
      '
      Me.lblRightClick.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.lblRightClick.AutoSize = True
      Me.lblRightClick.Location = New System.Drawing.Point(12, 509)
      Me.lblRightClick.Name = "lblRightClick"
      Me.lblRightClick.Size = New System.Drawing.Size(237, 13)
      Me.lblRightClick.TabIndex = 63
      Me.lblRightClick.Text = "Right-click to edit an activity that has not cleared"
      Me.lblRightClick.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'lvwTransactions
      '
      Me.lvwTransactions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lvwTransactions.FullRowSelect = True
      Me.lvwTransactions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
      Me.lvwTransactions.HideSelection = False
      Me.lvwTransactions.Location = New System.Drawing.Point(658, 76)
      Me.lvwTransactions.MultiSelect = False
      Me.lvwTransactions.Name = "lvwTransactions"
      Me.lvwTransactions.Size = New System.Drawing.Size(484, 430)
      Me.lvwTransactions.TabIndex = 58
      Me.lvwTransactions.TabStop = False
      Me.lvwTransactions.UseCompatibleStateImageBehavior = False
      Me.lvwTransactions.View = System.Windows.Forms.View.Details
      '
      'lvwActivity
      '
      Me.lvwActivity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lvwActivity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.lvwActivity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDescription, Me.chdrMemo, Me.chdrCategory, Me.chdrCleared, Me.chdrTranType, Me.chdrAmount})
      Me.lvwActivity.FullRowSelect = True
      Me.lvwActivity.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
      Me.lvwActivity.HideSelection = False
      Me.lvwActivity.Location = New System.Drawing.Point(12, 76)
      Me.lvwActivity.MultiSelect = False
      Me.lvwActivity.Name = "lvwActivity"
      Me.lvwActivity.Size = New System.Drawing.Size(640, 430)
      Me.lvwActivity.TabIndex = 0
      Me.lvwActivity.TabStop = False
      Me.lvwActivity.UseCompatibleStateImageBehavior = False
      Me.lvwActivity.View = System.Windows.Forms.View.Details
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
      Me.chdrDescription.Width = 124
      '
      'chdrMemo
      '
      Me.chdrMemo.Text = "Memo"
      Me.chdrMemo.Width = 124
      '
      'chdrCategory
      '
      Me.chdrCategory.Text = "Outgo Category"
      Me.chdrCategory.Width = 104
      '
      'chdrCleared
      '
      Me.chdrCleared.Text = "Clrd"
      Me.chdrCleared.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
      Me.chdrCleared.Width = 30
      '
      'chdrTranType
      '
      Me.chdrTranType.Text = "Tran Type"
      Me.chdrTranType.Width = 80
      '
      'chdrAmount
      '
      Me.chdrAmount.Text = "Amount"
      Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      Me.chdrAmount.Width = 71
      '
      'F_Credit_Card_Activity
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.White
      Me.ClientSize = New System.Drawing.Size(1154, 585)
      Me.Controls.Add(Me.lblRightClick)
      Me.Controls.Add(Me.txtDownloadFile)
      Me.Controls.Add(Me.lblNoNoMsg)
      Me.Controls.Add(Me.btnClear)
      Me.Controls.Add(Me.btnInfo)
      Me.Controls.Add(Me.lblDownloadedTransactions)
      Me.Controls.Add(Me.btnOpen)
      Me.Controls.Add(Me.lvwTransactions)
      Me.Controls.Add(Me.txtTotal)
      Me.Controls.Add(Me.lblTotal)
      Me.Controls.Add(Me.picTrash)
      Me.Controls.Add(Me.picEdit)
      Me.Controls.Add(Me.picNew)
      Me.Controls.Add(Me.picSearch)
      Me.Controls.Add(Me.lblRefundPosting)
      Me.Controls.Add(Me.lblSearch)
      Me.Controls.Add(Me.cmbOtherCards)
      Me.Controls.Add(Me.btnMove)
      Me.Controls.Add(Me.lblActivity)
      Me.Controls.Add(Me.cmbActivity)
      Me.Controls.Add(Me.txtSearchString)
      Me.Controls.Add(Me.txtCardName)
      Me.Controls.Add(Me.lblCardName)
      Me.Controls.Add(Me.btnOK)
      Me.Controls.Add(Me.lvwActivity)
      Me.KeyPreview = True
      Me.MinimizeBox = False
      Me.MinimumSize = New System.Drawing.Size(1170, 624)
      Me.Name = "F_Credit_Card_Activity"
      Me.ShowIcon = False
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Credit Card Activity"
      CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
      Me.cmnuTransactions.ResumeLayout(False)
      Me.ResumeLayout(False)
      Me.PerformLayout()

  End Sub

   Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrMemo As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrCategory As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrTranType As System.Windows.Forms.ColumnHeader
   Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
   Friend WithEvents btnOK As System.Windows.Forms.Button
   Friend WithEvents txtCardName As System.Windows.Forms.TextBox
   Friend WithEvents lblCardName As System.Windows.Forms.Label
   Friend WithEvents txtSearchString As System.Windows.Forms.TextBox
   Friend WithEvents chdrCleared As System.Windows.Forms.ColumnHeader
   Friend WithEvents cmbActivity As System.Windows.Forms.ComboBox
   Friend WithEvents lblActivity As System.Windows.Forms.Label
   Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
   Friend WithEvents cmbOtherCards As System.Windows.Forms.ComboBox
   Friend WithEvents lblSearch As System.Windows.Forms.Label
   Friend WithEvents btnMove As System.Windows.Forms.Button
   Friend WithEvents lvwActivity As You_Need_A_Cash_Plan.C_FlashFreeListview
   Friend WithEvents lblRefundPosting As System.Windows.Forms.Label
   Friend WithEvents picSearch As System.Windows.Forms.PictureBox
   Friend WithEvents picTrash As System.Windows.Forms.PictureBox
   Friend WithEvents picEdit As System.Windows.Forms.PictureBox
   Friend WithEvents picNew As System.Windows.Forms.PictureBox
   Friend WithEvents lblTotal As System.Windows.Forms.Label
   Friend WithEvents txtTotal As System.Windows.Forms.TextBox
   Friend WithEvents lvwTransactions As You_Need_A_Cash_Plan.C_FlashFreeListview
   Friend WithEvents btnOpen As System.Windows.Forms.Button
   Friend WithEvents lblDownloadedTransactions As System.Windows.Forms.Label
   Friend WithEvents btnInfo As System.Windows.Forms.Button
   Friend WithEvents cmnuTransactions As System.Windows.Forms.ContextMenuStrip
   Friend WithEvents cmnuTransactions_Remove As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents cmnuTransactions_Add As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents btnClear As System.Windows.Forms.Button
   Friend WithEvents lblNoNoMsg As System.Windows.Forms.Label
   Friend WithEvents txtDownloadFile As System.Windows.Forms.TextBox
   Friend WithEvents lblRightClick As System.Windows.Forms.Label
End Class
