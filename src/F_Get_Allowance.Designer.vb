<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Get_Allowance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Get_Allowance))
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.txtCheckRegisterAmount = New System.Windows.Forms.TextBox()
        Me.lblCheckRegister = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtOnlineAmount = New System.Windows.Forms.TextBox()
        Me.lblElectronicTransfer = New System.Windows.Forms.Label()
        Me.txtATMAmount = New System.Windows.Forms.TextBox()
        Me.lblATM = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtWithdrawalAmount = New System.Windows.Forms.TextBox()
        Me.lblPlannedAmount = New System.Windows.Forms.Label()
        Me.lblWithdrawing = New System.Windows.Forms.Label()
        Me.cmnuLedgers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLedgers_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLedgers_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLedgers_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLedgers_Cancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.lblLedger = New System.Windows.Forms.Label()
        Me.picCheckRegister = New System.Windows.Forms.PictureBox()
        Me.picOnline = New System.Windows.Forms.PictureBox()
        Me.picATM = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picWroteACheck = New System.Windows.Forms.PictureBox()
        Me.txtCheckAmount = New System.Windows.Forms.TextBox()
        Me.lblWroteACheck = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvwLedgers = New C_FlashFreeListview()
        Me.chdrLedger = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmnuLedgers.SuspendLayout()
        CType(Me.picCheckRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picATM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWroteACheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(274, 21)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate.TabIndex = 0
        '
        'txtCheckRegisterAmount
        '
        Me.txtCheckRegisterAmount.Location = New System.Drawing.Point(274, 180)
        Me.txtCheckRegisterAmount.Name = "txtCheckRegisterAmount"
        Me.txtCheckRegisterAmount.Size = New System.Drawing.Size(111, 20)
        Me.txtCheckRegisterAmount.TabIndex = 4
        Me.txtCheckRegisterAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCheckRegister
        '
        Me.lblCheckRegister.AutoSize = True
        Me.lblCheckRegister.Location = New System.Drawing.Point(37, 183)
        Me.lblCheckRegister.Name = "lblCheckRegister"
        Me.lblCheckRegister.Size = New System.Drawing.Size(67, 13)
        Me.lblCheckRegister.TabIndex = 42
        Me.lblCheckRegister.Text = "Other means"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 24)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 41
        Me.lblDate.Text = "Date"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Enabled = False
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(299, 557)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "Save && Exit"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtOnlineAmount
        '
        Me.txtOnlineAmount.Location = New System.Drawing.Point(274, 102)
        Me.txtOnlineAmount.Name = "txtOnlineAmount"
        Me.txtOnlineAmount.Size = New System.Drawing.Size(111, 20)
        Me.txtOnlineAmount.TabIndex = 1
        Me.txtOnlineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblElectronicTransfer
        '
        Me.lblElectronicTransfer.AutoSize = True
        Me.lblElectronicTransfer.Location = New System.Drawing.Point(37, 105)
        Me.lblElectronicTransfer.Name = "lblElectronicTransfer"
        Me.lblElectronicTransfer.Size = New System.Drawing.Size(201, 13)
        Me.lblElectronicTransfer.TabIndex = 47
        Me.lblElectronicTransfer.Text = "Transferred to another checking account"
        '
        'txtATMAmount
        '
        Me.txtATMAmount.Location = New System.Drawing.Point(274, 128)
        Me.txtATMAmount.Name = "txtATMAmount"
        Me.txtATMAmount.Size = New System.Drawing.Size(111, 20)
        Me.txtATMAmount.TabIndex = 2
        Me.txtATMAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblATM
        '
        Me.lblATM.AutoSize = True
        Me.lblATM.Location = New System.Drawing.Point(37, 131)
        Me.lblATM.Name = "lblATM"
        Me.lblATM.Size = New System.Drawing.Size(95, 13)
        Me.lblATM.TabIndex = 49
        Me.lblATM.Text = "Cash from an ATM"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotal.Location = New System.Drawing.Point(274, 474)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(111, 13)
        Me.txtTotal.TabIndex = 51
        Me.txtTotal.TabStop = False
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWithdrawalAmount
        '
        Me.txtWithdrawalAmount.BackColor = System.Drawing.Color.White
        Me.txtWithdrawalAmount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWithdrawalAmount.Location = New System.Drawing.Point(274, 50)
        Me.txtWithdrawalAmount.Name = "txtWithdrawalAmount"
        Me.txtWithdrawalAmount.ReadOnly = True
        Me.txtWithdrawalAmount.Size = New System.Drawing.Size(111, 13)
        Me.txtWithdrawalAmount.TabIndex = 52
        Me.txtWithdrawalAmount.TabStop = False
        Me.txtWithdrawalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPlannedAmount
        '
        Me.lblPlannedAmount.AutoSize = True
        Me.lblPlannedAmount.Location = New System.Drawing.Point(12, 50)
        Me.lblPlannedAmount.Name = "lblPlannedAmount"
        Me.lblPlannedAmount.Size = New System.Drawing.Size(113, 13)
        Me.lblPlannedAmount.TabIndex = 53
        Me.lblPlannedAmount.Text = "Amount scheduled for "
        Me.lblPlannedAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWithdrawing
        '
        Me.lblWithdrawing.AutoSize = True
        Me.lblWithdrawing.Location = New System.Drawing.Point(179, 474)
        Me.lblWithdrawing.Name = "lblWithdrawing"
        Me.lblWithdrawing.Size = New System.Drawing.Size(89, 13)
        Me.lblWithdrawing.TabIndex = 54
        Me.lblWithdrawing.Text = "Total getting now"
        '
        'cmnuLedgers
        '
        Me.cmnuLedgers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLedgers_Edit, Me.cmnuLedgers_Clear, Me.cmnuLedgers_Sep1, Me.cmnuLedgers_Cancel})
        Me.cmnuLedgers.Name = "cmnuLedgers"
        Me.cmnuLedgers.Size = New System.Drawing.Size(111, 76)
        '
        'cmnuLedgers_Edit
        '
        Me.cmnuLedgers_Edit.Name = "cmnuLedgers_Edit"
        Me.cmnuLedgers_Edit.Size = New System.Drawing.Size(110, 22)
        Me.cmnuLedgers_Edit.Text = "Edit"
        '
        'cmnuLedgers_Clear
        '
        Me.cmnuLedgers_Clear.Name = "cmnuLedgers_Clear"
        Me.cmnuLedgers_Clear.Size = New System.Drawing.Size(110, 22)
        Me.cmnuLedgers_Clear.Text = "Clear"
        '
        'cmnuLedgers_Sep1
        '
        Me.cmnuLedgers_Sep1.Name = "cmnuLedgers_Sep1"
        Me.cmnuLedgers_Sep1.Size = New System.Drawing.Size(107, 6)
        '
        'cmnuLedgers_Cancel
        '
        Me.cmnuLedgers_Cancel.Name = "cmnuLedgers_Cancel"
        Me.cmnuLedgers_Cancel.Size = New System.Drawing.Size(110, 22)
        Me.cmnuLedgers_Cancel.Text = "Cancel"
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(156, 556)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(137, 24)
        Me.btnAgain.TabIndex = 6
        Me.btnAgain.Text = "Save && Enter another"
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'lblLedger
        '
        Me.lblLedger.AutoSize = True
        Me.lblLedger.Location = New System.Drawing.Point(12, 220)
        Me.lblLedger.Name = "lblLedger"
        Me.lblLedger.Size = New System.Drawing.Size(145, 13)
        Me.lblLedger.TabIndex = 56
        Me.lblLedger.Text = "Move to one or more ledgers:"
        '
        'picCheckRegister
        '
        Me.picCheckRegister.Image = CType(resources.GetObject("picCheckRegister.Image"), System.Drawing.Image)
        Me.picCheckRegister.Location = New System.Drawing.Point(252, 182)
        Me.picCheckRegister.Name = "picCheckRegister"
        Me.picCheckRegister.Size = New System.Drawing.Size(16, 16)
        Me.picCheckRegister.TabIndex = 59
        Me.picCheckRegister.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCheckRegister, "Add what's left")
        '
        'picOnline
        '
        Me.picOnline.Image = CType(resources.GetObject("picOnline.Image"), System.Drawing.Image)
        Me.picOnline.Location = New System.Drawing.Point(252, 104)
        Me.picOnline.Name = "picOnline"
        Me.picOnline.Size = New System.Drawing.Size(16, 16)
        Me.picOnline.TabIndex = 60
        Me.picOnline.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picOnline, "Add what's left")
        '
        'picATM
        '
        Me.picATM.Image = CType(resources.GetObject("picATM.Image"), System.Drawing.Image)
        Me.picATM.Location = New System.Drawing.Point(252, 130)
        Me.picATM.Name = "picATM"
        Me.picATM.Size = New System.Drawing.Size(16, 16)
        Me.picATM.TabIndex = 61
        Me.picATM.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picATM, "Add what's left")
        '
        'picWroteACheck
        '
        Me.picWroteACheck.Image = CType(resources.GetObject("picWroteACheck.Image"), System.Drawing.Image)
        Me.picWroteACheck.Location = New System.Drawing.Point(252, 156)
        Me.picWroteACheck.Name = "picWroteACheck"
        Me.picWroteACheck.Size = New System.Drawing.Size(16, 16)
        Me.picWroteACheck.TabIndex = 65
        Me.picWroteACheck.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picWroteACheck, "Add what's left")
        '
        'txtCheckAmount
        '
        Me.txtCheckAmount.Location = New System.Drawing.Point(274, 154)
        Me.txtCheckAmount.Name = "txtCheckAmount"
        Me.txtCheckAmount.Size = New System.Drawing.Size(111, 20)
        Me.txtCheckAmount.TabIndex = 3
        Me.txtCheckAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWroteACheck
        '
        Me.lblWroteACheck.AutoSize = True
        Me.lblWroteACheck.Location = New System.Drawing.Point(37, 157)
        Me.lblWroteACheck.Name = "lblWroteACheck"
        Me.lblWroteACheck.Size = New System.Drawing.Size(85, 13)
        Me.lblWroteACheck.TabIndex = 64
        Me.lblWroteACheck.Text = "Cashed a check"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Withdrawn:"
        '
        'lvwLedgers
        '
        Me.lvwLedgers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwLedgers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLedger, Me.chdrAmount})
        Me.lvwLedgers.FullRowSelect = True
        Me.lvwLedgers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLedgers.HideSelection = False
        Me.lvwLedgers.Location = New System.Drawing.Point(40, 236)
        Me.lvwLedgers.MultiSelect = False
        Me.lvwLedgers.Name = "lvwLedgers"
        Me.lvwLedgers.Size = New System.Drawing.Size(345, 216)
        Me.lvwLedgers.TabIndex = 5
        Me.lvwLedgers.UseCompatibleStateImageBehavior = False
        Me.lvwLedgers.View = System.Windows.Forms.View.Details
        '
        'chdrLedger
        '
        Me.chdrLedger.Text = "Ledger"
        Me.chdrLedger.Width = 228
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'F_Get_Allowance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(403, 592)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picWroteACheck)
        Me.Controls.Add(Me.txtCheckAmount)
        Me.Controls.Add(Me.lblWroteACheck)
        Me.Controls.Add(Me.picATM)
        Me.Controls.Add(Me.picOnline)
        Me.Controls.Add(Me.picCheckRegister)
        Me.Controls.Add(Me.lblLedger)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.lblWithdrawing)
        Me.Controls.Add(Me.lblPlannedAmount)
        Me.Controls.Add(Me.txtWithdrawalAmount)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.lvwLedgers)
        Me.Controls.Add(Me.txtATMAmount)
        Me.Controls.Add(Me.lblATM)
        Me.Controls.Add(Me.txtOnlineAmount)
        Me.Controls.Add(Me.lblElectronicTransfer)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.txtCheckRegisterAmount)
        Me.Controls.Add(Me.lblCheckRegister)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Get_Allowance"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Get Allowance"
        Me.cmnuLedgers.ResumeLayout(False)
        CType(Me.picCheckRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picATM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWroteACheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCheckRegisterAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckRegister As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtOnlineAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblElectronicTransfer As System.Windows.Forms.Label
    Friend WithEvents txtATMAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblATM As System.Windows.Forms.Label
    Friend WithEvents chdrLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtWithdrawalAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPlannedAmount As System.Windows.Forms.Label
    Friend WithEvents lblWithdrawing As System.Windows.Forms.Label
    Friend WithEvents cmnuLedgers As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuLedgers_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLedgers_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLedgers_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLedgers_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents lvwLedgers As C_FlashFreeListview
    Friend WithEvents lblLedger As System.Windows.Forms.Label
    Friend WithEvents picCheckRegister As System.Windows.Forms.PictureBox
    Friend WithEvents picOnline As System.Windows.Forms.PictureBox
    Friend WithEvents picATM As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picWroteACheck As System.Windows.Forms.PictureBox
    Friend WithEvents txtCheckAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblWroteACheck As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
