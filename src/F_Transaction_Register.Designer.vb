<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Transaction_Register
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Transaction_Register))
        Me.lblInclude = New System.Windows.Forms.Label()
        Me.cmbInclude = New System.Windows.Forms.ComboBox()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.cmnuRegister = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuRegister_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuRegister_VoidCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuRegister_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuRegister_Cancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblVoidMsg = New System.Windows.Forms.Label()
        Me.lvwRegister = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrCheckNumber = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemo = New System.Windows.Forms.ColumnHeader()
        Me.chdrCleared = New System.Windows.Forms.ColumnHeader()
        Me.chdrWithdraw = New System.Windows.Forms.ColumnHeader()
        Me.chdrAdd = New System.Windows.Forms.ColumnHeader()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuRegister.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInclude
        '
        Me.lblInclude.AutoSize = True
        Me.lblInclude.Location = New System.Drawing.Point(12, 18)
        Me.lblInclude.Name = "lblInclude"
        Me.lblInclude.Size = New System.Drawing.Size(42, 13)
        Me.lblInclude.TabIndex = 38
        Me.lblInclude.Text = "Include"
        '
        'cmbInclude
        '
        Me.cmbInclude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInclude.FormattingEnabled = True
        Me.cmbInclude.Location = New System.Drawing.Point(59, 15)
        Me.cmbInclude.Name = "cmbInclude"
        Me.cmbInclude.Size = New System.Drawing.Size(183, 21)
        Me.cmbInclude.TabIndex = 0
        '
        'txtSearchString
        '
        Me.txtSearchString.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchString.Location = New System.Drawing.Point(451, 16)
        Me.txtSearchString.Name = "txtSearchString"
        Me.txtSearchString.Size = New System.Drawing.Size(161, 20)
        Me.txtSearchString.TabIndex = 1
        '
        'lblSearch
        '
        Me.lblSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(404, 19)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(41, 13)
        Me.lblSearch.TabIndex = 39
        Me.lblSearch.Text = "Search"
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(696, 15)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 49
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print register (Ctrl+P)")
        '
        'picSearch
        '
        Me.picSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSearch.Image = CType(resources.GetObject("picSearch.Image"), System.Drawing.Image)
        Me.picSearch.Location = New System.Drawing.Point(618, 15)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(16, 16)
        Me.picSearch.TabIndex = 50
        Me.picSearch.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSearch, "Start search (Ctrl+Q)")
        '
        'cmnuRegister
        '
        Me.cmnuRegister.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuRegister_Edit, Me.cmnuRegister_VoidCheck, Me.cmnuRegister_Sep1, Me.cmnuRegister_Cancel})
        Me.cmnuRegister.Name = "cmnuRegister"
        Me.cmnuRegister.Size = New System.Drawing.Size(111, 76)
        '
        'cmnuRegister_Edit
        '
        Me.cmnuRegister_Edit.Name = "cmnuRegister_Edit"
        Me.cmnuRegister_Edit.Size = New System.Drawing.Size(110, 22)
        Me.cmnuRegister_Edit.Text = "Edit"
        '
        'cmnuRegister_VoidCheck
        '
        Me.cmnuRegister_VoidCheck.Name = "cmnuRegister_VoidCheck"
        Me.cmnuRegister_VoidCheck.Size = New System.Drawing.Size(110, 22)
        Me.cmnuRegister_VoidCheck.Text = "Void"
        '
        'cmnuRegister_Sep1
        '
        Me.cmnuRegister_Sep1.Name = "cmnuRegister_Sep1"
        Me.cmnuRegister_Sep1.Size = New System.Drawing.Size(107, 6)
        '
        'cmnuRegister_Cancel
        '
        Me.cmnuRegister_Cancel.Name = "cmnuRegister_Cancel"
        Me.cmnuRegister_Cancel.Size = New System.Drawing.Size(110, 22)
        Me.cmnuRegister_Cancel.Text = "Cancel"
        '
        'lblVoidMsg
        '
        Me.lblVoidMsg.AutoSize = True
        Me.lblVoidMsg.Location = New System.Drawing.Point(12, 531)
        Me.lblVoidMsg.Name = "lblVoidMsg"
        Me.lblVoidMsg.Size = New System.Drawing.Size(298, 13)
        Me.lblVoidMsg.TabIndex = 51
        Me.lblVoidMsg.Text = "Right-click on a withdrawal that has not cleared to edit or void"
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
        Me.lvwRegister.Location = New System.Drawing.Point(12, 42)
        Me.lvwRegister.Name = "lvwRegister"
        Me.lvwRegister.Size = New System.Drawing.Size(700, 486)
        Me.lvwRegister.TabIndex = 3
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
        'F_Transaction_Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(724, 553)
        Me.Controls.Add(Me.lblVoidMsg)
        Me.Controls.Add(Me.picSearch)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.lblInclude)
        Me.Controls.Add(Me.cmbInclude)
        Me.Controls.Add(Me.txtSearchString)
        Me.Controls.Add(Me.lvwRegister)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Transaction_Register"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Register"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuRegister.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCleared As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrWithdraw As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAdd As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblInclude As System.Windows.Forms.Label
    Friend WithEvents cmbInclude As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchString As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrCheckNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwRegister As C_FlashFreeListview
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents picSearch As System.Windows.Forms.PictureBox
    Friend WithEvents cmnuRegister As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuRegister_VoidCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuRegister_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuRegister_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblVoidMsg As System.Windows.Forms.Label
    Friend WithEvents cmnuRegister_Edit As System.Windows.Forms.ToolStripMenuItem
End Class
