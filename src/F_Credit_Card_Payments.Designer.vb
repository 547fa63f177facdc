<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Payments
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

  'Windows Form Designer requires this mehod
  Private components As System.ComponentModel.IContainer

  'Note: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Payments))
    Me.btnPayments = New System.Windows.Forms.Button()
    Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
    Me.picClear = New System.Windows.Forms.PictureBox()
    Me.picChecklist = New System.Windows.Forms.PictureBox()
    Me.picPrint = New System.Windows.Forms.PictureBox()
    Me.lvwCards = New You_Need_A_Cash_Plan.C_FlashFreeListview()
    Me.chdrCardName = New System.Windows.Forms.ColumnHeader()
    Me.chdrCloseDay = New System.Windows.Forms.ColumnHeader()
    Me.chdrDueDay = New System.Windows.Forms.ColumnHeader()
    Me.chdrStmtIssued = New System.Windows.Forms.ColumnHeader()
    Me.chdrPaymentDue = New System.Windows.Forms.ColumnHeader()
    Me.chdrNewBalance = New System.Windows.Forms.ColumnHeader()
    Me.chdrPaid = New System.Windows.Forms.ColumnHeader()
    Me.chdrNewCharges = New System.Windows.Forms.ColumnHeader()
    Me.chdrNewRefunds = New System.Windows.Forms.ColumnHeader()
    Me.chdrSchedPayments = New System.Windows.Forms.ColumnHeader()
    Me.chdrUncovered = New System.Windows.Forms.ColumnHeader()
    Me.chdrBal = New System.Windows.Forms.ColumnHeader()
    Me.chdrLinkedTo = New System.Windows.Forms.ColumnHeader()
    Me.chdrLinkBal = New System.Windows.Forms.ColumnHeader()
    CType(Me.picClear, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picChecklist, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnPayments
    '
    Me.btnPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPayments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnPayments.Location = New System.Drawing.Point(1110, 12)
    Me.btnPayments.Name = "btnPayments"
    Me.btnPayments.Size = New System.Drawing.Size(86, 24)
    Me.btnPayments.TabIndex = 1
    Me.btnPayments.Text = "Payments"
    Me.btnPayments.UseVisualStyleBackColor = False
    '
    'picClear
    '
    Me.picClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.picClear.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picClear.Image = CType(resources.GetObject("picClear.Image"), System.Drawing.Image)
    Me.picClear.Location = New System.Drawing.Point(1066, 16)
    Me.picClear.Name = "picClear"
    Me.picClear.Size = New System.Drawing.Size(16, 16)
    Me.picClear.TabIndex = 30
    Me.picClear.TabStop = False
    Me.tlpTooltip.SetToolTip(Me.picClear, "Delete scheduled payments")
    '
    'picChecklist
    '
    Me.picChecklist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.picChecklist.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picChecklist.Image = CType(resources.GetObject("picChecklist.Image"), System.Drawing.Image)
    Me.picChecklist.Location = New System.Drawing.Point(1044, 16)
    Me.picChecklist.Name = "picChecklist"
    Me.picChecklist.Size = New System.Drawing.Size(16, 16)
    Me.picChecklist.TabIndex = 31
    Me.picChecklist.TabStop = False
    Me.tlpTooltip.SetToolTip(Me.picChecklist, "List charged payments")
    '
    'picPrint
    '
    Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
    Me.picPrint.Location = New System.Drawing.Point(1088, 16)
    Me.picPrint.Name = "picPrint"
    Me.picPrint.Size = New System.Drawing.Size(16, 16)
    Me.picPrint.TabIndex = 52
    Me.picPrint.TabStop = False
    Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
    '
    'lvwCards
    '
    Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCardName, Me.chdrCloseDay, Me.chdrDueDay, Me.chdrStmtIssued, Me.chdrPaymentDue, Me.chdrNewBalance, Me.chdrPaid, Me.chdrNewCharges, Me.chdrNewRefunds, Me.chdrSchedPayments, Me.chdrUncovered, Me.chdrBal, Me.chdrLinkedTo, Me.chdrLinkBal})
    Me.lvwCards.FullRowSelect = True
    Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lvwCards.HideSelection = False
    Me.lvwCards.Location = New System.Drawing.Point(12, 42)
    Me.lvwCards.MultiSelect = False
    Me.lvwCards.Name = "lvwCards"
    Me.lvwCards.Size = New System.Drawing.Size(1184, 409)
    Me.lvwCards.TabIndex = 0
    Me.lvwCards.UseCompatibleStateImageBehavior = False
    Me.lvwCards.View = System.Windows.Forms.View.Details
    '
    'chdrCardName
    '
    Me.chdrCardName.Text = "Card Name"
    Me.chdrCardName.Width = 150
    '
    'chdrCloseDay
    '
    Me.chdrCloseDay.Text = "Close Day"
    Me.chdrCloseDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'chdrDueDay
    '
    Me.chdrDueDay.Text = "Due Day"
    Me.chdrDueDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'chdrStmtIssued
    '
    Me.chdrStmtIssued.Text = "Stmt Issued"
    Me.chdrStmtIssued.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrStmtIssued.Width = 80
    '
    'chdrPaymentDue
    '
    Me.chdrPaymentDue.Text = "Pymt Due"
    Me.chdrPaymentDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrPaymentDue.Width = 80
    '
    'chdrNewBalance
    '
    Me.chdrNewBalance.Text = "New Bal"
    Me.chdrNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrNewBalance.Width = 74
    '
    'chdrPaid
    '
    Me.chdrPaid.Text = "Paid"
    Me.chdrPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrPaid.Width = 74
    '
    'chdrNewCharges
    '
    Me.chdrNewCharges.Text = "New Chgs"
    Me.chdrNewCharges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrNewCharges.Width = 74
    '
    'chdrNewRefunds
    '
    Me.chdrNewRefunds.Text = "New Refnds"
    Me.chdrNewRefunds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrNewRefunds.Width = 74
    '
    'chdrSchedPayments
    '
    Me.chdrSchedPayments.Text = "Sched Pymts"
    Me.chdrSchedPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrSchedPayments.Width = 74
    '
    'chdrUncovered
    '
    Me.chdrUncovered.Text = "Unbal Amt"
    Me.chdrUncovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrUncovered.Width = 74
    '
    'chdrBal
    '
    Me.chdrBal.Text = "Ledger Bal"
    Me.chdrBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrBal.Width = 74
    '
    'chdrLinkedTo
    '
    Me.chdrLinkedTo.Text = "Linked To"
    Me.chdrLinkedTo.Width = 150
    '
    'chdrLinkBal
    '
    Me.chdrLinkBal.Text = "Linked Bal"
    Me.chdrLinkBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chdrLinkBal.Width = 74
    '
    'F_Credit_Card_Payments
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(1208, 463)
    Me.Controls.Add(Me.picPrint)
    Me.Controls.Add(Me.picChecklist)
    Me.Controls.Add(Me.picClear)
    Me.Controls.Add(Me.btnPayments)
    Me.Controls.Add(Me.lvwCards)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "F_Credit_Card_Payments"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Credit Card Payments"
    CType(Me.picClear, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picChecklist, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents chdrCardName As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrStmtIssued As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrNewBalance As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrPaymentDue As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrNewCharges As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrSchedPayments As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrUncovered As System.Windows.Forms.ColumnHeader
  Friend WithEvents btnPayments As System.Windows.Forms.Button
  Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
  Friend WithEvents chdrPaid As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrCloseDay As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrDueDay As System.Windows.Forms.ColumnHeader
  Friend WithEvents lvwCards As C_FlashFreeListview
  Friend WithEvents chdrLinkedTo As System.Windows.Forms.ColumnHeader
  Friend WithEvents chdrBal As ColumnHeader
  Friend WithEvents chdrLinkBal As ColumnHeader
  Friend WithEvents picClear As PictureBox
  Friend WithEvents picChecklist As PictureBox
  Friend WithEvents chdrNewRefunds As ColumnHeader
  Friend WithEvents picPrint As PictureBox
End Class
