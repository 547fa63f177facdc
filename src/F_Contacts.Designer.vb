<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Contacts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Contacts))
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.lblContacts_ListContacts = New System.Windows.Forms.Label()
        Me.cmbContacts_Contacts = New System.Windows.Forms.ComboBox()
        Me.lvwContacts = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrFavorite = New System.Windows.Forms.ColumnHeader()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(314, 8)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 20
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Trash (Ctrl+D)")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(292, 8)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 19
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit (Ctrl+E)")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(270, 8)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 18
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add (Ctrl+N)")
        '
        'lblContacts_ListContacts
        '
        Me.lblContacts_ListContacts.AutoSize = True
        Me.lblContacts_ListContacts.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListContacts.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListContacts.Location = New System.Drawing.Point(18, 10)
        Me.lblContacts_ListContacts.Name = "lblContacts_ListContacts"
        Me.lblContacts_ListContacts.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListContacts.TabIndex = 190
        Me.lblContacts_ListContacts.Text = "List"
        '
        'cmbContacts_Contacts
        '
        Me.cmbContacts_Contacts.FormattingEnabled = True
        Me.cmbContacts_Contacts.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_Contacts.Location = New System.Drawing.Point(52, 8)
        Me.cmbContacts_Contacts.Name = "cmbContacts_Contacts"
        Me.cmbContacts_Contacts.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_Contacts.TabIndex = 189
        Me.cmbContacts_Contacts.TabStop = False
        '
        'lvwContacts
        '
        Me.lvwContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrFavorite})
        Me.lvwContacts.FullRowSelect = True
        Me.lvwContacts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts.HideSelection = False
        Me.lvwContacts.Location = New System.Drawing.Point(12, 35)
        Me.lvwContacts.MultiSelect = False
        Me.lvwContacts.Name = "lvwContacts"
        Me.lvwContacts.Size = New System.Drawing.Size(318, 428)
        Me.lvwContacts.TabIndex = 0
        Me.lvwContacts.TabStop = False
        Me.lvwContacts.UseCompatibleStateImageBehavior = False
        Me.lvwContacts.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 232
        '
        'chdrFavorite
        '
        Me.chdrFavorite.Text = "Favorite"
        Me.chdrFavorite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'F_Contacts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(342, 475)
        Me.Controls.Add(Me.lblContacts_ListContacts)
        Me.Controls.Add(Me.cmbContacts_Contacts)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lvwContacts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Contacts"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contacts"
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrFavorite As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwContacts As You_Need_A_Cash_Plan.C_FlashFreeListview
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents lblContacts_ListContacts As System.Windows.Forms.Label
    Friend WithEvents cmbContacts_Contacts As System.Windows.Forms.ComboBox
End Class
