<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Reorder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Reorder))
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnExcludeAll = New System.Windows.Forms.Button()
        Me.lvwCreditCards = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrIncome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrActive = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSortDesc = New System.Windows.Forms.PictureBox()
        Me.picSortAsc = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIncludeAll
        '
        Me.btnIncludeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIncludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIncludeAll.Location = New System.Drawing.Point(12, 397)
        Me.btnIncludeAll.Name = "btnIncludeAll"
        Me.btnIncludeAll.Size = New System.Drawing.Size(87, 23)
        Me.btnIncludeAll.TabIndex = 3
        Me.btnIncludeAll.Text = "Include All"
        Me.btnIncludeAll.UseVisualStyleBackColor = False
        '
        'btnExcludeAll
        '
        Me.btnExcludeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcludeAll.Location = New System.Drawing.Point(105, 397)
        Me.btnExcludeAll.Name = "btnExcludeAll"
        Me.btnExcludeAll.Size = New System.Drawing.Size(87, 23)
        Me.btnExcludeAll.TabIndex = 2
        Me.btnExcludeAll.Text = "Exclude All"
        Me.btnExcludeAll.UseVisualStyleBackColor = False
        '
        'lvwCreditCards
        '
        Me.lvwCreditCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCreditCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCreditCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrIncome, Me.chdrActive})
        Me.lvwCreditCards.FullRowSelect = True
        Me.lvwCreditCards.HideSelection = False
        Me.lvwCreditCards.Location = New System.Drawing.Point(12, 34)
        Me.lvwCreditCards.MultiSelect = False
        Me.lvwCreditCards.Name = "lvwCreditCards"
        Me.lvwCreditCards.Size = New System.Drawing.Size(337, 357)
        Me.lvwCreditCards.TabIndex = 0
        Me.lvwCreditCards.UseCompatibleStateImageBehavior = False
        Me.lvwCreditCards.View = System.Windows.Forms.View.Details
        '
        'chdrIncome
        '
        Me.chdrIncome.Text = ""
        Me.chdrIncome.Width = 260
        '
        'chdrActive
        '
        Me.chdrActive.Text = "Included"
        Me.chdrActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrActive.Width = 58
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(274, 397)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'picSortDesc
        '
        Me.picSortDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortDesc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortDesc.Image = CType(resources.GetObject("picSortDesc.Image"), System.Drawing.Image)
        Me.picSortDesc.Location = New System.Drawing.Point(333, 12)
        Me.picSortDesc.Name = "picSortDesc"
        Me.picSortDesc.Size = New System.Drawing.Size(16, 16)
        Me.picSortDesc.TabIndex = 52
        Me.picSortDesc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortDesc, "Sort descending")
        '
        'picSortAsc
        '
        Me.picSortAsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortAsc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortAsc.Image = CType(resources.GetObject("picSortAsc.Image"), System.Drawing.Image)
        Me.picSortAsc.Location = New System.Drawing.Point(311, 12)
        Me.picSortAsc.Name = "picSortAsc"
        Me.picSortAsc.Size = New System.Drawing.Size(16, 16)
        Me.picSortAsc.TabIndex = 51
        Me.picSortAsc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortAsc, "Sort ascending")
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(257, 12)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 50
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(279, 12)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 49
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'F_Credit_Card_Reorder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(361, 432)
        Me.Controls.Add(Me.picSortDesc)
        Me.Controls.Add(Me.picSortAsc)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.btnIncludeAll)
        Me.Controls.Add(Me.btnExcludeAll)
        Me.Controls.Add(Me.lvwCreditCards)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Reorder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reorder Credit Cards"
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnIncludeAll As Button
    Friend WithEvents btnExcludeAll As Button
    Friend WithEvents chdrIncome As ColumnHeader
    Friend WithEvents chdrActive As ColumnHeader
    Friend WithEvents btnOK As Button
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents lvwCreditCards As C_FlashFreeListview
    Friend WithEvents picSortDesc As PictureBox
    Friend WithEvents picSortAsc As PictureBox
    Friend WithEvents picUp As PictureBox
    Friend WithEvents picDown As PictureBox
End Class
