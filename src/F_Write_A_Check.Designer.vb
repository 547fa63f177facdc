<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Write_A_Check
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Write_A_Check))
        Me.lblCheckNumber = New System.Windows.Forms.Label()
        Me.txtCheckNumber = New System.Windows.Forms.TextBox()
        Me.txtPayee = New System.Windows.Forms.TextBox()
        Me.lblPayee = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.dtpEntryDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.picLookUp = New System.Windows.Forms.PictureBox()
        Me.grpFrom = New System.Windows.Forms.GroupBox()
        Me.lvwFrom = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrLedger = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.lblInclude = New System.Windows.Forms.Label()
        Me.cmbInclude = New System.Windows.Forms.ComboBox()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.lvwRegister = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCheckNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrMemo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCleared = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrWithdraw = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAdd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFrom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCheckNumber.AutoSize = True
        Me.lblCheckNumber.Location = New System.Drawing.Point(11, 402)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(76, 13)
        Me.lblCheckNumber.TabIndex = 0
        Me.lblCheckNumber.Text = "Check number"
        '
        'txtCheckNumber
        '
        Me.txtCheckNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCheckNumber.Location = New System.Drawing.Point(111, 399)
        Me.txtCheckNumber.Name = "txtCheckNumber"
        Me.txtCheckNumber.Size = New System.Drawing.Size(110, 20)
        Me.txtCheckNumber.TabIndex = 1
        '
        'txtPayee
        '
        Me.txtPayee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPayee.Location = New System.Drawing.Point(111, 425)
        Me.txtPayee.Name = "txtPayee"
        Me.txtPayee.Size = New System.Drawing.Size(287, 20)
        Me.txtPayee.TabIndex = 2
        '
        'lblPayee
        '
        Me.lblPayee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPayee.AutoSize = True
        Me.lblPayee.Location = New System.Drawing.Point(11, 428)
        Me.lblPayee.Name = "lblPayee"
        Me.lblPayee.Size = New System.Drawing.Size(94, 13)
        Me.lblPayee.TabIndex = 2
        Me.lblPayee.Text = "Pay to the order of"
        '
        'lblAmount
        '
        Me.lblAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(11, 454)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 4
        Me.lblAmount.Text = "Amount"
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(111, 477)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(265, 20)
        Me.txtMemo.TabIndex = 4
        '
        'lblMemo
        '
        Me.lblMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(11, 480)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.TabIndex = 6
        Me.lblMemo.Text = "Memo"
        '
        'dtpEntryDate
        '
        Me.dtpEntryDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEntryDate.Location = New System.Drawing.Point(111, 373)
        Me.dtpEntryDate.Name = "dtpEntryDate"
        Me.dtpEntryDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpEntryDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(11, 376)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 37
        Me.lblDate.Text = "Date"
        '
        'txtAmount
        '
        Me.txtAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAmount.Location = New System.Drawing.Point(111, 451)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtAmount.TabIndex = 3
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picSearch
        '
        Me.picSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSearch.Image = CType(resources.GetObject("picSearch.Image"), System.Drawing.Image)
        Me.picSearch.Location = New System.Drawing.Point(700, 22)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(16, 16)
        Me.picSearch.TabIndex = 46
        Me.picSearch.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSearch, "Search")
        '
        'picLookUp
        '
        Me.picLookUp.Image = CType(resources.GetObject("picLookUp.Image"), System.Drawing.Image)
        Me.picLookUp.Location = New System.Drawing.Point(382, 479)
        Me.picLookUp.Name = "picLookUp"
        Me.picLookUp.Size = New System.Drawing.Size(16, 16)
        Me.picLookUp.TabIndex = 47
        Me.picLookUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLookUp, "Look up memo")
        '
        'grpFrom
        '
        Me.grpFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFrom.Controls.Add(Me.lvwFrom)
        Me.grpFrom.Location = New System.Drawing.Point(411, 373)
        Me.grpFrom.Name = "grpFrom"
        Me.grpFrom.Size = New System.Drawing.Size(305, 124)
        Me.grpFrom.TabIndex = 5
        Me.grpFrom.TabStop = False
        Me.grpFrom.Text = "  Take the money from  "
        '
        'lvwFrom
        '
        Me.lvwFrom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFrom.BackColor = System.Drawing.SystemColors.Window
        Me.lvwFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwFrom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLedger, Me.chdrBalance})
        Me.lvwFrom.FullRowSelect = True
        Me.lvwFrom.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFrom.HideSelection = False
        Me.lvwFrom.Location = New System.Drawing.Point(6, 19)
        Me.lvwFrom.MultiSelect = False
        Me.lvwFrom.Name = "lvwFrom"
        Me.lvwFrom.Size = New System.Drawing.Size(293, 96)
        Me.lvwFrom.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwFrom.TabIndex = 0
        Me.lvwFrom.UseCompatibleStateImageBehavior = False
        Me.lvwFrom.View = System.Windows.Forms.View.Details
        '
        'chdrLedger
        '
        Me.chdrLedger.Text = "Ledger"
        Me.chdrLedger.Width = 173
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'lblSearch
        '
        Me.lblSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(486, 25)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(41, 13)
        Me.lblSearch.TabIndex = 45
        Me.lblSearch.Text = "Search"
        '
        'lblInclude
        '
        Me.lblInclude.AutoSize = True
        Me.lblInclude.Location = New System.Drawing.Point(12, 25)
        Me.lblInclude.Name = "lblInclude"
        Me.lblInclude.Size = New System.Drawing.Size(42, 13)
        Me.lblInclude.TabIndex = 44
        Me.lblInclude.Text = "Include"
        '
        'cmbInclude
        '
        Me.cmbInclude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInclude.FormattingEnabled = True
        Me.cmbInclude.Location = New System.Drawing.Point(59, 22)
        Me.cmbInclude.Name = "cmbInclude"
        Me.cmbInclude.Size = New System.Drawing.Size(183, 21)
        Me.cmbInclude.TabIndex = 8
        '
        'txtSearchString
        '
        Me.txtSearchString.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchString.Location = New System.Drawing.Point(533, 22)
        Me.txtSearchString.Name = "txtSearchString"
        Me.txtSearchString.Size = New System.Drawing.Size(161, 20)
        Me.txtSearchString.TabIndex = 41
        Me.txtSearchString.TabStop = False
        '
        'lvwRegister
        '
        Me.lvwRegister.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRegister.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwRegister.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrCheckNumber, Me.chdrDescription, Me.chdrMemo, Me.chdrCleared, Me.chdrWithdraw, Me.chdrAdd})
        Me.lvwRegister.FullRowSelect = True
        Me.lvwRegister.HideSelection = False
        Me.lvwRegister.Location = New System.Drawing.Point(12, 48)
        Me.lvwRegister.Name = "lvwRegister"
        Me.lvwRegister.Size = New System.Drawing.Size(704, 303)
        Me.lvwRegister.TabIndex = 9
        Me.lvwRegister.UseCompatibleStateImageBehavior = False
        Me.lvwRegister.View = System.Windows.Forms.View.Details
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
        Me.chdrDate.Width = 90
        '
        'chdrCheckNumber
        '
        Me.chdrCheckNumber.Text = "Check Nbr"
        Me.chdrCheckNumber.Width = 66
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 150
        '
        'chdrMemo
        '
        Me.chdrMemo.Text = "Memo"
        Me.chdrMemo.Width = 150
        '
        'chdrCleared
        '
        Me.chdrCleared.Text = "Clrd"
        Me.chdrCleared.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCleared.Width = 30
        '
        'chdrWithdraw
        '
        Me.chdrWithdraw.Text = "Withdraw"
        Me.chdrWithdraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrWithdraw.Width = 90
        '
        'chdrAdd
        '
        Me.chdrAdd.Text = "Add"
        Me.chdrAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAdd.Width = 90
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.Location = New System.Drawing.Point(628, 517)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(88, 24)
        Me.btnDone.TabIndex = 7
        Me.btnDone.Text = "Save && Exit"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(485, 517)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(137, 24)
        Me.btnAgain.TabIndex = 6
        Me.btnAgain.Text = "Save && Enter Another"
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 402)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "(Leave blank for a fee)"
        '
        'F_Write_A_Check
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 553)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picLookUp)
        Me.Controls.Add(Me.picSearch)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.lblInclude)
        Me.Controls.Add(Me.cmbInclude)
        Me.Controls.Add(Me.txtSearchString)
        Me.Controls.Add(Me.lvwRegister)
        Me.Controls.Add(Me.grpFrom)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.dtpEntryDate)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtPayee)
        Me.Controls.Add(Me.lblPayee)
        Me.Controls.Add(Me.txtCheckNumber)
        Me.Controls.Add(Me.lblCheckNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Write_A_Check"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Fee/Write A Check"
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFrom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCheckNumber As Label
    Friend WithEvents txtCheckNumber As TextBox
    Friend WithEvents txtPayee As TextBox
    Friend WithEvents lblPayee As Label
    Friend WithEvents lblAmount As Label
    Friend WithEvents txtMemo As TextBox
    Friend WithEvents lblMemo As Label
    Friend WithEvents dtpEntryDate As DateTimePicker
    Friend WithEvents lblDate As Label
    Friend WithEvents txtAmount As TextBox
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents grpFrom As GroupBox
    Friend WithEvents chdrLedger As ColumnHeader
    Friend WithEvents chdrBalance As ColumnHeader
    Friend WithEvents lvwFrom As C_FlashFreeListview
    Friend WithEvents lblSearch As Label
    Friend WithEvents lblInclude As Label
    Friend WithEvents cmbInclude As ComboBox
    Friend WithEvents txtSearchString As TextBox
    Friend WithEvents lvwRegister As C_FlashFreeListview
    Friend WithEvents chdrHidden As ColumnHeader
    Friend WithEvents chdrDate As ColumnHeader
    Friend WithEvents chdrCheckNumber As ColumnHeader
    Friend WithEvents chdrDescription As ColumnHeader
    Friend WithEvents chdrMemo As ColumnHeader
    Friend WithEvents chdrCleared As ColumnHeader
    Friend WithEvents chdrWithdraw As ColumnHeader
    Friend WithEvents chdrAdd As ColumnHeader
    Friend WithEvents btnDone As Button
    Friend WithEvents btnAgain As Button
    Friend WithEvents picSearch As PictureBox
    Friend WithEvents picLookUp As PictureBox
    Friend WithEvents Label1 As Label
End Class
