<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Savings_List_All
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Savings_List_All))
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwSavings = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrIncluded = New System.Windows.Forms.ColumnHeader()
        Me.chdrStart = New System.Windows.Forms.ColumnHeader()
        Me.chdrType = New System.Windows.Forms.ColumnHeader()
        Me.chdrLifespan = New System.Windows.Forms.ColumnHeader()
        Me.chdrFundedOn = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.chdrLimit = New System.Windows.Forms.ColumnHeader()
        Me.chdrLedgerBal = New System.Windows.Forms.ColumnHeader()
        Me.chdrOutgoLink = New System.Windows.Forms.ColumnHeader()
        Me.chdrIncomeLink = New System.Windows.Forms.ColumnHeader()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(1162, 12)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 63
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwSavings
        '
        Me.lvwSavings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSavings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSavings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrIncluded, Me.chdrStart, Me.chdrType, Me.chdrLifespan, Me.chdrFundedOn, Me.chdrAmount, Me.chdrLimit, Me.chdrLedgerBal, Me.chdrOutgoLink, Me.chdrIncomeLink})
        Me.lvwSavings.FullRowSelect = True
        Me.lvwSavings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSavings.HideSelection = False
        Me.lvwSavings.Location = New System.Drawing.Point(12, 34)
        Me.lvwSavings.MultiSelect = False
        Me.lvwSavings.Name = "lvwSavings"
        Me.lvwSavings.Size = New System.Drawing.Size(1166, 483)
        Me.lvwSavings.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwSavings.TabIndex = 0
        Me.lvwSavings.UseCompatibleStateImageBehavior = False
        Me.lvwSavings.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 150
        '
        'chdrIncluded
        '
        Me.chdrIncluded.Text = "Included"
        Me.chdrIncluded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrIncluded.Width = 58
        '
        'chdrStart
        '
        Me.chdrStart.Text = "Start"
        Me.chdrStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrStart.Width = 64
        '
        'chdrType
        '
        Me.chdrType.Text = "Type"
        Me.chdrType.Width = 80
        '
        'chdrLifespan
        '
        Me.chdrLifespan.Text = "Lifespan"
        Me.chdrLifespan.Width = 120
        '
        'chdrFundedOn
        '
        Me.chdrFundedOn.Text = "Funded On"
        Me.chdrFundedOn.Width = 86
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'chdrLimit
        '
        Me.chdrLimit.Text = "Limit"
        Me.chdrLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLimit.Width = 100
        '
        'chdrLedgerBal
        '
        Me.chdrLedgerBal.Text = "Ledger Bal"
        Me.chdrLedgerBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLedgerBal.Width = 100
        '
        'chdrOutgoLink
        '
        Me.chdrOutgoLink.Text = "Outgo Link"
        Me.chdrOutgoLink.Width = 150
        '
        'chdrIncomeLink
        '
        Me.chdrIncomeLink.Text = "Income Link"
        Me.chdrIncomeLink.Width = 150
        '
        'F_Savings_List_All
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1190, 529)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lvwSavings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1196, 558)
        Me.Name = "F_Savings_List_All"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Savings"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrStart As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrFundedOn As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLifespan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrIncluded As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLedgerBal As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrLimit As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwSavings As C_FlashFreeListview
    Friend WithEvents chdrOutgoLink As System.Windows.Forms.ColumnHeader
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents chdrIncomeLink As System.Windows.Forms.ColumnHeader

End Class
