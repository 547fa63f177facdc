<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Data_Sets
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_Data_Sets))
        btnOpen = New Button()
        tlpTooltip = New ToolTip(components)
        picTrash = New PictureBox()
        picEdit = New PictureBox()
        picNew = New PictureBox()
        lblList = New Label()
        cmbList = New ComboBox()
        lblCheckingAccount = New Label()
        txtCheckingAccount = New TextBox()
        txtFolder = New TextBox()
        lblFolder = New Label()
        txtAdvancePlanStartDate = New TextBox()
        lblAdvancePlan = New Label()
        lblOldInfoDeleteMsg = New Label()
        lvwDataSets = New C_FlashFreeListview()
        chdrHidden = New ColumnHeader()
        chdrName = New ColumnHeader()
        CType(picTrash, ComponentModel.ISupportInitialize).BeginInit()
        CType(picEdit, ComponentModel.ISupportInitialize).BeginInit()
        CType(picNew, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' btnOpen
        ' 
        btnOpen.ImageAlign = ContentAlignment.TopLeft
        btnOpen.Location = New Point(169, 20)
        btnOpen.Name = "btnOpen"
        btnOpen.Size = New Size(61, 24)
        btnOpen.TabIndex = 2
        btnOpen.Text = "Open"
        btnOpen.UseVisualStyleBackColor = False
        ' 
        ' picTrash
        ' 
        picTrash.Cursor = Cursors.Hand
        picTrash.Image = CType(resources.GetObject("picTrash.Image"), Image)
        picTrash.Location = New Point(290, 24)
        picTrash.Name = "picTrash"
        picTrash.Size = New Size(16, 16)
        picTrash.TabIndex = 20
        picTrash.TabStop = False
        tlpTooltip.SetToolTip(picTrash, "Delete")
        ' 
        ' picEdit
        ' 
        picEdit.Cursor = Cursors.Hand
        picEdit.Image = CType(resources.GetObject("picEdit.Image"), Image)
        picEdit.Location = New Point(268, 24)
        picEdit.Name = "picEdit"
        picEdit.Size = New Size(16, 16)
        picEdit.TabIndex = 19
        picEdit.TabStop = False
        tlpTooltip.SetToolTip(picEdit, "Edit")
        ' 
        ' picNew
        ' 
        picNew.Cursor = Cursors.Hand
        picNew.Image = CType(resources.GetObject("picNew.Image"), Image)
        picNew.Location = New Point(246, 24)
        picNew.Name = "picNew"
        picNew.Size = New Size(16, 16)
        picNew.TabIndex = 18
        picNew.TabStop = False
        tlpTooltip.SetToolTip(picNew, "Add")
        ' 
        ' lblList
        ' 
        lblList.AutoSize = True
        lblList.BackColor = Color.Transparent
        lblList.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblList.ForeColor = Color.Black
        lblList.Location = New Point(12, 24)
        lblList.Name = "lblList"
        lblList.Size = New Size(27, 16)
        lblList.TabIndex = 192
        lblList.Text = "List"
        ' 
        ' cmbList
        ' 
        cmbList.FormattingEnabled = True
        cmbList.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        cmbList.Location = New Point(46, 22)
        cmbList.Name = "cmbList"
        cmbList.Size = New Size(50, 21)
        cmbList.TabIndex = 1
        ' 
        ' lblCheckingAccount
        ' 
        lblCheckingAccount.AutoSize = True
        lblCheckingAccount.Location = New Point(312, 50)
        lblCheckingAccount.Name = "lblCheckingAccount"
        lblCheckingAccount.Size = New Size(94, 13)
        lblCheckingAccount.TabIndex = 193
        lblCheckingAccount.Text = "Checking account"
        ' 
        ' txtCheckingAccount
        ' 
        txtCheckingAccount.Location = New Point(438, 47)
        txtCheckingAccount.Name = "txtCheckingAccount"
        txtCheckingAccount.ReadOnly = True
        txtCheckingAccount.Size = New Size(335, 20)
        txtCheckingAccount.TabIndex = 194
        txtCheckingAccount.TabStop = False
        ' 
        ' txtFolder
        ' 
        txtFolder.Location = New Point(438, 73)
        txtFolder.Name = "txtFolder"
        txtFolder.ReadOnly = True
        txtFolder.Size = New Size(335, 20)
        txtFolder.TabIndex = 196
        txtFolder.TabStop = False
        ' 
        ' lblFolder
        ' 
        lblFolder.AutoSize = True
        lblFolder.Location = New Point(312, 76)
        lblFolder.Name = "lblFolder"
        lblFolder.Size = New Size(36, 13)
        lblFolder.TabIndex = 195
        lblFolder.Text = "Folder"
        ' 
        ' txtAdvancePlanStartDate
        ' 
        txtAdvancePlanStartDate.Location = New Point(438, 99)
        txtAdvancePlanStartDate.Name = "txtAdvancePlanStartDate"
        txtAdvancePlanStartDate.ReadOnly = True
        txtAdvancePlanStartDate.Size = New Size(111, 20)
        txtAdvancePlanStartDate.TabIndex = 198
        txtAdvancePlanStartDate.TabStop = False
        ' 
        ' lblAdvancePlan
        ' 
        lblAdvancePlan.AutoSize = True
        lblAdvancePlan.Location = New Point(312, 102)
        lblAdvancePlan.Name = "lblAdvancePlan"
        lblAdvancePlan.Size = New Size(120, 13)
        lblAdvancePlan.TabIndex = 197
        lblAdvancePlan.Text = "Advance plan start date"
        ' 
        ' lblOldInfoDeleteMsg
        ' 
        lblOldInfoDeleteMsg.ForeColor = SystemColors.WindowText
        lblOldInfoDeleteMsg.Location = New Point(540, 140)
        lblOldInfoDeleteMsg.Name = "lblOldInfoDeleteMsg"
        lblOldInfoDeleteMsg.Size = New Size(233, 21)
        lblOldInfoDeleteMsg.TabIndex = 199
        lblOldInfoDeleteMsg.Text = "Old info delete msg"
        lblOldInfoDeleteMsg.TextAlign = ContentAlignment.TopRight
        ' 
        ' lvwDataSets
        ' 
        lvwDataSets.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        lvwDataSets.BorderStyle = BorderStyle.FixedSingle
        lvwDataSets.Columns.AddRange(New ColumnHeader() {chdrHidden, chdrName})
        lvwDataSets.FullRowSelect = True
        lvwDataSets.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvwDataSets.HideSelection = False
        lvwDataSets.Location = New Point(15, 50)
        lvwDataSets.MultiSelect = False
        lvwDataSets.Name = "lvwDataSets"
        lvwDataSets.Size = New Size(291, 113)
        lvwDataSets.TabIndex = 0
        lvwDataSets.UseCompatibleStateImageBehavior = False
        lvwDataSets.View = View.Details
        ' 
        ' chdrHidden
        ' 
        chdrHidden.Text = ""
        chdrHidden.Width = 0
        ' 
        ' chdrName
        ' 
        chdrName.Text = "Cash plans"
        chdrName.Width = 260
        ' 
        ' F_Data_Sets
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(785, 175)
        Controls.Add(lblOldInfoDeleteMsg)
        Controls.Add(txtAdvancePlanStartDate)
        Controls.Add(lblAdvancePlan)
        Controls.Add(txtFolder)
        Controls.Add(lblFolder)
        Controls.Add(txtCheckingAccount)
        Controls.Add(lblCheckingAccount)
        Controls.Add(lblList)
        Controls.Add(cmbList)
        Controls.Add(picTrash)
        Controls.Add(picEdit)
        Controls.Add(picNew)
        Controls.Add(lvwDataSets)
        Controls.Add(btnOpen)
        KeyPreview = True
        MinimizeBox = False
        MinimumSize = New Size(801, 214)
        Name = "F_Data_Sets"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "Cash Plans"
        CType(picTrash, ComponentModel.ISupportInitialize).EndInit()
        CType(picEdit, ComponentModel.ISupportInitialize).EndInit()
        CType(picNew, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents btnOpen As Button
    Friend WithEvents chdrHidden As ColumnHeader
    Friend WithEvents chdrName As ColumnHeader
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents lvwDataSets As C_FlashFreeListview
    Friend WithEvents picTrash As PictureBox
    Friend WithEvents picEdit As PictureBox
    Friend WithEvents picNew As PictureBox
    Friend WithEvents lblList As Label
    Friend WithEvents cmbList As ComboBox
    Friend WithEvents lblCheckingAccount As Label
    Friend WithEvents txtCheckingAccount As TextBox
    Friend WithEvents txtFolder As TextBox
    Friend WithEvents lblFolder As Label
    Friend WithEvents txtAdvancePlanStartDate As TextBox
    Friend WithEvents lblAdvancePlan As Label
    Friend WithEvents lblOldInfoDeleteMsg As Label
End Class
