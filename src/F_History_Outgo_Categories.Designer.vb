<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_History_Outgo_Categories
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_History_Outgo_Categories))
        Me.rdoAll = New System.Windows.Forms.RadioButton()
        Me.rdoDateRange = New System.Windows.Forms.RadioButton()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwHistory = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrOutgoCategory = New System.Windows.Forms.ColumnHeader()
        Me.chdrBills = New System.Windows.Forms.ColumnHeader()
        Me.chdrBillsPercent = New System.Windows.Forms.ColumnHeader()
        Me.chdrCreditCards = New System.Windows.Forms.ColumnHeader()
        Me.chdrCreditCardPercent = New System.Windows.Forms.ColumnHeader()
        Me.chdrTotal = New System.Windows.Forms.ColumnHeader()
        Me.chdrTotalPercent = New System.Windows.Forms.ColumnHeader()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.Checked = True
        Me.rdoAll.Location = New System.Drawing.Point(19, 10)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(36, 17)
        Me.rdoAll.TabIndex = 3
        Me.rdoAll.TabStop = True
        Me.rdoAll.Text = "All"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'rdoDateRange
        '
        Me.rdoDateRange.AutoSize = True
        Me.rdoDateRange.Location = New System.Drawing.Point(61, 10)
        Me.rdoDateRange.Name = "rdoDateRange"
        Me.rdoDateRange.Size = New System.Drawing.Size(101, 17)
        Me.rdoDateRange.TabIndex = 4
        Me.rdoDateRange.Text = "Date range from"
        Me.rdoDateRange.UseVisualStyleBackColor = True
        '
        'dtpFrom
        '
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(163, 9)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(104, 20)
        Me.dtpFrom.TabIndex = 5
        '
        'dtpTo
        '
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(288, 9)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(104, 20)
        Me.dtpTo.TabIndex = 6
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(271, 12)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(16, 13)
        Me.lblTo.TabIndex = 6
        Me.lblTo.Text = "to"
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnApply.Location = New System.Drawing.Point(398, 8)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 23)
        Me.btnApply.TabIndex = 7
        Me.btnApply.Text = "Apply"
        Me.tlpTooltip.SetToolTip(Me.btnApply, "Refresh display (Enter)")
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(712, 10)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 46
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwHistory
        '
        Me.lvwHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrOutgoCategory, Me.chdrBills, Me.chdrBillsPercent, Me.chdrCreditCards, Me.chdrCreditCardPercent, Me.chdrTotal, Me.chdrTotalPercent})
        Me.lvwHistory.FullRowSelect = True
        Me.lvwHistory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwHistory.HideSelection = False
        Me.lvwHistory.Location = New System.Drawing.Point(12, 37)
        Me.lvwHistory.Name = "lvwHistory"
        Me.lvwHistory.Size = New System.Drawing.Size(716, 539)
        Me.lvwHistory.TabIndex = 0
        Me.lvwHistory.UseCompatibleStateImageBehavior = False
        Me.lvwHistory.View = System.Windows.Forms.View.Details
        '
        'chdrOutgoCategory
        '
        Me.chdrOutgoCategory.Text = "Outgo Category"
        Me.chdrOutgoCategory.Width = 141
        '
        'chdrBills
        '
        Me.chdrBills.Text = "Bills"
        Me.chdrBills.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBills.Width = 90
        '
        'chdrBillsPercent
        '
        Me.chdrBillsPercent.Text = "Percent"
        Me.chdrBillsPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBillsPercent.Width = 90
        '
        'chdrCreditCards
        '
        Me.chdrCreditCards.Text = "Credit Cards"
        Me.chdrCreditCards.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCards.Width = 90
        '
        'chdrCreditCardPercent
        '
        Me.chdrCreditCardPercent.Text = "Percent"
        Me.chdrCreditCardPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCardPercent.Width = 90
        '
        'chdrTotal
        '
        Me.chdrTotal.Text = "Total"
        Me.chdrTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrTotal.Width = 90
        '
        'chdrTotalPercent
        '
        Me.chdrTotalPercent.Text = "Percent"
        Me.chdrTotalPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrTotalPercent.Width = 90
        '
        'F_History_Outgo_Categories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(740, 588)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.dtpTo)
        Me.Controls.Add(Me.dtpFrom)
        Me.Controls.Add(Me.rdoDateRange)
        Me.Controls.Add(Me.rdoAll)
        Me.Controls.Add(Me.lvwHistory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_History_Outgo_Categories"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Outgo Category History"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chdrOutgoCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBills As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCreditCards As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents rdoAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDateRange As System.Windows.Forms.RadioButton
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents chdrTotalPercent As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrCreditCardPercent As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBillsPercent As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwHistory As You_Need_A_Cash_Plan.C_FlashFreeListview
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
End Class
