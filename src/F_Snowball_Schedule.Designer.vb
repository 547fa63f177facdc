<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Snowball_Schedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Snowball_Schedule))
        Me.picExport_Comma = New System.Windows.Forms.PictureBox()
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwSchedule = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.lblPaymentSchedule = New System.Windows.Forms.Label()
        Me.lvwDebts = New System.Windows.Forms.ListView()
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrMinPayments = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPayments = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblDebts = New System.Windows.Forms.Label()
        Me.picExport_Tab = New System.Windows.Forms.PictureBox()
        CType(Me.picExport_Comma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExport_Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picExport_Comma
        '
        Me.picExport_Comma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picExport_Comma.BackColor = System.Drawing.Color.Transparent
        Me.picExport_Comma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExport_Comma.Image = CType(resources.GetObject("picExport_Comma.Image"), System.Drawing.Image)
        Me.picExport_Comma.Location = New System.Drawing.Point(543, 12)
        Me.picExport_Comma.Name = "picExport_Comma"
        Me.picExport_Comma.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Comma.TabIndex = 127
        Me.picExport_Comma.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picExport_Comma, "Export comma delimited")
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.BackColor = System.Drawing.Color.Transparent
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(521, 12)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 126
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwSchedule
        '
        Me.lvwSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSchedule.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSchedule.FullRowSelect = True
        Me.lvwSchedule.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSchedule.HideSelection = False
        Me.lvwSchedule.Location = New System.Drawing.Point(12, 205)
        Me.lvwSchedule.MultiSelect = False
        Me.lvwSchedule.Name = "lvwSchedule"
        Me.lvwSchedule.Size = New System.Drawing.Size(569, 186)
        Me.lvwSchedule.TabIndex = 1
        Me.lvwSchedule.TabStop = False
        Me.lvwSchedule.UseCompatibleStateImageBehavior = False
        Me.lvwSchedule.View = System.Windows.Forms.View.Details
        '
        'lblPaymentSchedule
        '
        Me.lblPaymentSchedule.AutoSize = True
        Me.lblPaymentSchedule.Location = New System.Drawing.Point(12, 189)
        Me.lblPaymentSchedule.Name = "lblPaymentSchedule"
        Me.lblPaymentSchedule.Size = New System.Drawing.Size(94, 13)
        Me.lblPaymentSchedule.TabIndex = 129
        Me.lblPaymentSchedule.Text = "Payment schedule"
        '
        'lvwDebts
        '
        Me.lvwDebts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDebts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrBalance, Me.chdrMinPayments, Me.chdrPayments})
        Me.lvwDebts.FullRowSelect = True
        Me.lvwDebts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDebts.HideSelection = False
        Me.lvwDebts.Location = New System.Drawing.Point(12, 52)
        Me.lvwDebts.MultiSelect = False
        Me.lvwDebts.Name = "lvwDebts"
        Me.lvwDebts.Size = New System.Drawing.Size(569, 121)
        Me.lvwDebts.TabIndex = 0
        Me.lvwDebts.UseCompatibleStateImageBehavior = False
        Me.lvwDebts.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = ""
        Me.chdrName.Width = 120
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'chdrMinPayments
        '
        Me.chdrMinPayments.Text = "Minimum payments"
        Me.chdrMinPayments.Width = 157
        '
        'chdrPayments
        '
        Me.chdrPayments.Text = "Paid off in"
        Me.chdrPayments.Width = 172
        '
        'lblDebts
        '
        Me.lblDebts.AutoSize = True
        Me.lblDebts.Location = New System.Drawing.Point(12, 36)
        Me.lblDebts.Name = "lblDebts"
        Me.lblDebts.Size = New System.Drawing.Size(35, 13)
        Me.lblDebts.TabIndex = 131
        Me.lblDebts.Text = "Debts"
        '
        'picExport_Tab
        '
        Me.picExport_Tab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picExport_Tab.BackColor = System.Drawing.Color.Transparent
        Me.picExport_Tab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExport_Tab.Image = CType(resources.GetObject("picExport_Tab.Image"), System.Drawing.Image)
        Me.picExport_Tab.Location = New System.Drawing.Point(565, 12)
        Me.picExport_Tab.Name = "picExport_Tab"
        Me.picExport_Tab.Size = New System.Drawing.Size(16, 16)
        Me.picExport_Tab.TabIndex = 132
        Me.picExport_Tab.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picExport_Tab, "Export tab delimited")
        '
        'F_Snowball_Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(593, 403)
        Me.Controls.Add(Me.picExport_Tab)
        Me.Controls.Add(Me.lblDebts)
        Me.Controls.Add(Me.lvwDebts)
        Me.Controls.Add(Me.lblPaymentSchedule)
        Me.Controls.Add(Me.picExport_Comma)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lvwSchedule)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(609, 442)
        Me.Name = "F_Snowball_Schedule"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Debt Snowball Plan"
        CType(Me.picExport_Comma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExport_Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwSchedule As You_Need_A_Cash_Plan.C_FlashFreeListview
    Friend WithEvents picExport_Comma As System.Windows.Forms.PictureBox
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lblPaymentSchedule As System.Windows.Forms.Label
    Friend WithEvents lvwDebts As System.Windows.Forms.ListView
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPayments As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblDebts As System.Windows.Forms.Label
    Friend WithEvents chdrMinPayments As System.Windows.Forms.ColumnHeader
    Friend WithEvents picExport_Tab As System.Windows.Forms.PictureBox
End Class
