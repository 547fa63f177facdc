<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Bill_List_All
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Bill_List_All))
        Me.lvwBills = New System.Windows.Forms.ListView()
        Me.chdrCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrOutgoCategory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLinkedTo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLinkedBal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPaidWithCC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBills_List = New System.Windows.Forms.Label()
        Me.cmbBills_List = New System.Windows.Forms.ComboBox()
        Me.lblBills_OutgoCategory = New System.Windows.Forms.Label()
        Me.cmbBills_OutgoCategory = New System.Windows.Forms.ComboBox()
        Me.lblBills_Show = New System.Windows.Forms.Label()
        Me.cmbBills_Show = New System.Windows.Forms.ComboBox()
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblBills_HowPaid = New System.Windows.Forms.Label()
        Me.cmbBills_HowPaid = New System.Windows.Forms.ComboBox()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwBills
        '
        Me.lvwBills.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwBills.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwBills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCount, Me.chdrName, Me.chdrOutgoCategory, Me.chdrStatus, Me.chdrType, Me.chdrBalance, Me.chdrLinkedTo, Me.chdrLinkedBal, Me.chdrPaidWithCC})
        Me.lvwBills.FullRowSelect = True
        Me.lvwBills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBills.HideSelection = False
        Me.lvwBills.Location = New System.Drawing.Point(12, 44)
        Me.lvwBills.MultiSelect = False
        Me.lvwBills.Name = "lvwBills"
        Me.lvwBills.Size = New System.Drawing.Size(1025, 521)
        Me.lvwBills.TabIndex = 0
        Me.lvwBills.TabStop = False
        Me.lvwBills.UseCompatibleStateImageBehavior = False
        Me.lvwBills.View = System.Windows.Forms.View.Details
        '
        'chdrCount
        '
        Me.chdrCount.Text = ""
        '
        'chdrName
        '
        Me.chdrName.Text = ""
        Me.chdrName.Width = 178
        '
        'chdrOutgoCategory
        '
        Me.chdrOutgoCategory.Text = "Outgo Category"
        Me.chdrOutgoCategory.Width = 138
        '
        'chdrStatus
        '
        Me.chdrStatus.Text = "Included"
        Me.chdrStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrType
        '
        Me.chdrType.Text = "Type"
        Me.chdrType.Width = 90
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Ledger Bal"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'chdrLinkedTo
        '
        Me.chdrLinkedTo.Text = "Savings Linked To"
        Me.chdrLinkedTo.Width = 150
        '
        'chdrLinkedBal
        '
        Me.chdrLinkedBal.Text = "Linked Bal"
        Me.chdrLinkedBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLinkedBal.Width = 90
        '
        'chdrPaidWithCC
        '
        Me.chdrPaidWithCC.Text = "Paid With Credit Card"
        Me.chdrPaidWithCC.Width = 145
        '
        'lblBills_List
        '
        Me.lblBills_List.AutoSize = True
        Me.lblBills_List.BackColor = System.Drawing.Color.Transparent
        Me.lblBills_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_List.ForeColor = System.Drawing.Color.Black
        Me.lblBills_List.Location = New System.Drawing.Point(450, 19)
        Me.lblBills_List.Name = "lblBills_List"
        Me.lblBills_List.Size = New System.Drawing.Size(23, 13)
        Me.lblBills_List.TabIndex = 190
        Me.lblBills_List.Text = "List"
        '
        'cmbBills_List
        '
        Me.cmbBills_List.FormattingEnabled = True
        Me.cmbBills_List.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbBills_List.Location = New System.Drawing.Point(479, 16)
        Me.cmbBills_List.Name = "cmbBills_List"
        Me.cmbBills_List.Size = New System.Drawing.Size(50, 21)
        Me.cmbBills_List.TabIndex = 189
        Me.cmbBills_List.TabStop = False
        '
        'lblBills_OutgoCategory
        '
        Me.lblBills_OutgoCategory.AutoSize = True
        Me.lblBills_OutgoCategory.BackColor = System.Drawing.Color.Transparent
        Me.lblBills_OutgoCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_OutgoCategory.ForeColor = System.Drawing.Color.Black
        Me.lblBills_OutgoCategory.Location = New System.Drawing.Point(11, 19)
        Me.lblBills_OutgoCategory.Name = "lblBills_OutgoCategory"
        Me.lblBills_OutgoCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblBills_OutgoCategory.TabIndex = 192
        Me.lblBills_OutgoCategory.Text = "Outgo category"
        '
        'cmbBills_OutgoCategory
        '
        Me.cmbBills_OutgoCategory.FormattingEnabled = True
        Me.cmbBills_OutgoCategory.Location = New System.Drawing.Point(97, 16)
        Me.cmbBills_OutgoCategory.Name = "cmbBills_OutgoCategory"
        Me.cmbBills_OutgoCategory.Size = New System.Drawing.Size(175, 21)
        Me.cmbBills_OutgoCategory.TabIndex = 191
        Me.cmbBills_OutgoCategory.TabStop = False
        '
        'lblBills_Show
        '
        Me.lblBills_Show.AutoSize = True
        Me.lblBills_Show.BackColor = System.Drawing.Color.Transparent
        Me.lblBills_Show.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_Show.ForeColor = System.Drawing.Color.Black
        Me.lblBills_Show.Location = New System.Drawing.Point(278, 19)
        Me.lblBills_Show.Name = "lblBills_Show"
        Me.lblBills_Show.Size = New System.Drawing.Size(34, 13)
        Me.lblBills_Show.TabIndex = 194
        Me.lblBills_Show.Text = "Show"
        '
        'cmbBills_Show
        '
        Me.cmbBills_Show.FormattingEnabled = True
        Me.cmbBills_Show.Items.AddRange(New Object() {"All", "Included", "Not included"})
        Me.cmbBills_Show.Location = New System.Drawing.Point(318, 16)
        Me.cmbBills_Show.Name = "cmbBills_Show"
        Me.cmbBills_Show.Size = New System.Drawing.Size(126, 21)
        Me.cmbBills_Show.TabIndex = 193
        Me.cmbBills_Show.TabStop = False
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(1021, 19)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 195
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lblBills_HowPaid
        '
        Me.lblBills_HowPaid.AutoSize = True
        Me.lblBills_HowPaid.BackColor = System.Drawing.Color.Transparent
        Me.lblBills_HowPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_HowPaid.ForeColor = System.Drawing.Color.Black
        Me.lblBills_HowPaid.Location = New System.Drawing.Point(805, 19)
        Me.lblBills_HowPaid.Name = "lblBills_HowPaid"
        Me.lblBills_HowPaid.Size = New System.Drawing.Size(52, 13)
        Me.lblBills_HowPaid.TabIndex = 197
        Me.lblBills_HowPaid.Text = "How paid"
        '
        'cmbBills_HowPaid
        '
        Me.cmbBills_HowPaid.FormattingEnabled = True
        Me.cmbBills_HowPaid.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbBills_HowPaid.Location = New System.Drawing.Point(863, 16)
        Me.cmbBills_HowPaid.Name = "cmbBills_HowPaid"
        Me.cmbBills_HowPaid.Size = New System.Drawing.Size(136, 21)
        Me.cmbBills_HowPaid.TabIndex = 196
        Me.cmbBills_HowPaid.TabStop = False
        '
        'F_Bill_List_All
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1049, 577)
        Me.Controls.Add(Me.lblBills_HowPaid)
        Me.Controls.Add(Me.cmbBills_HowPaid)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lblBills_Show)
        Me.Controls.Add(Me.cmbBills_Show)
        Me.Controls.Add(Me.lblBills_OutgoCategory)
        Me.Controls.Add(Me.cmbBills_OutgoCategory)
        Me.Controls.Add(Me.lblBills_List)
        Me.Controls.Add(Me.cmbBills_List)
        Me.Controls.Add(Me.lvwBills)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_List_All"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bills"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwBills As System.Windows.Forms.ListView
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOutgoCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLinkedTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLinkedBal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaidWithCC As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblBills_List As System.Windows.Forms.Label
    Friend WithEvents cmbBills_List As System.Windows.Forms.ComboBox
    Friend WithEvents lblBills_OutgoCategory As System.Windows.Forms.Label
    Friend WithEvents cmbBills_OutgoCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblBills_Show As System.Windows.Forms.Label
    Friend WithEvents cmbBills_Show As System.Windows.Forms.ComboBox
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lblBills_HowPaid As Label
    Friend WithEvents cmbBills_HowPaid As ComboBox
End Class
