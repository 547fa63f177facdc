<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Map_Transaction_File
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
        Me.lblFileSource = New System.Windows.Forms.Label()
        Me.txtFileSource = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.lblFirstRowOfData = New System.Windows.Forms.Label()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblCheckNumber = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblDebit = New System.Windows.Forms.Label()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.nudFirstRowOfData = New System.Windows.Forms.NumericUpDown()
        Me.nudDate = New System.Windows.Forms.NumericUpDown()
        Me.nudCheckNumber = New System.Windows.Forms.NumericUpDown()
        Me.nudDescription = New System.Windows.Forms.NumericUpDown()
        Me.nudDebit = New System.Windows.Forms.NumericUpDown()
        Me.nudCredit = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.nudStatus = New System.Windows.Forms.NumericUpDown()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.nudCategory = New System.Windows.Forms.NumericUpDown()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblMap = New System.Windows.Forms.Label()
        Me.lvwRows = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        CType(Me.nudFirstRowOfData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFileSource
        '
        Me.lblFileSource.AutoSize = True
        Me.lblFileSource.Location = New System.Drawing.Point(223, 19)
        Me.lblFileSource.Name = "lblFileSource"
        Me.lblFileSource.Size = New System.Drawing.Size(208, 13)
        Me.lblFileSource.TabIndex = 1
        Me.lblFileSource.Text = "Download file is being mapped for use with"
        '
        'txtFileSource
        '
        Me.txtFileSource.Location = New System.Drawing.Point(437, 16)
        Me.txtFileSource.Name = "txtFileSource"
        Me.txtFileSource.ReadOnly = True
        Me.txtFileSource.Size = New System.Drawing.Size(287, 20)
        Me.txtFileSource.TabIndex = 2
        Me.txtFileSource.TabStop = False
        '
        'btnOpen
        '
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOpen.Location = New System.Drawing.Point(730, 13)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(79, 24)
        Me.btnOpen.TabIndex = 0
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'lblFirstRowOfData
        '
        Me.lblFirstRowOfData.AutoSize = True
        Me.lblFirstRowOfData.Location = New System.Drawing.Point(24, 66)
        Me.lblFirstRowOfData.Name = "lblFirstRowOfData"
        Me.lblFirstRowOfData.Size = New System.Drawing.Size(82, 13)
        Me.lblFirstRowOfData.TabIndex = 5
        Me.lblFirstRowOfData.Text = "First row of data"
        '
        'lblColumns
        '
        Me.lblColumns.AutoSize = True
        Me.lblColumns.Location = New System.Drawing.Point(24, 94)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(50, 13)
        Me.lblColumns.TabIndex = 6
        Me.lblColumns.Text = "Columns:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(44, 117)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(87, 13)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = "Transaction date"
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.AutoSize = True
        Me.lblCheckNumber.Location = New System.Drawing.Point(44, 143)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(76, 13)
        Me.lblCheckNumber.TabIndex = 8
        Me.lblCheckNumber.Text = "Check number"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(44, 169)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 9
        Me.lblDescription.Text = "Description"
        '
        'lblDebit
        '
        Me.lblDebit.AutoSize = True
        Me.lblDebit.Location = New System.Drawing.Point(44, 221)
        Me.lblDebit.Name = "lblDebit"
        Me.lblDebit.Size = New System.Drawing.Size(32, 13)
        Me.lblDebit.TabIndex = 10
        Me.lblDebit.Text = "Debit"
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Location = New System.Drawing.Point(44, 247)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(85, 13)
        Me.lblCredit.TabIndex = 11
        Me.lblCredit.Text = "Credit or Amount"
        '
        'nudFirstRowOfData
        '
        Me.nudFirstRowOfData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudFirstRowOfData.Location = New System.Drawing.Point(143, 64)
        Me.nudFirstRowOfData.Name = "nudFirstRowOfData"
        Me.nudFirstRowOfData.Size = New System.Drawing.Size(49, 20)
        Me.nudFirstRowOfData.TabIndex = 1
        '
        'nudDate
        '
        Me.nudDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDate.Location = New System.Drawing.Point(143, 115)
        Me.nudDate.Name = "nudDate"
        Me.nudDate.Size = New System.Drawing.Size(49, 20)
        Me.nudDate.TabIndex = 2
        '
        'nudCheckNumber
        '
        Me.nudCheckNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCheckNumber.Location = New System.Drawing.Point(143, 141)
        Me.nudCheckNumber.Name = "nudCheckNumber"
        Me.nudCheckNumber.Size = New System.Drawing.Size(49, 20)
        Me.nudCheckNumber.TabIndex = 3
        '
        'nudDescription
        '
        Me.nudDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDescription.Location = New System.Drawing.Point(143, 167)
        Me.nudDescription.Name = "nudDescription"
        Me.nudDescription.Size = New System.Drawing.Size(49, 20)
        Me.nudDescription.TabIndex = 4
        '
        'nudDebit
        '
        Me.nudDebit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDebit.Location = New System.Drawing.Point(143, 219)
        Me.nudDebit.Name = "nudDebit"
        Me.nudDebit.Size = New System.Drawing.Size(49, 20)
        Me.nudDebit.TabIndex = 6
        '
        'nudCredit
        '
        Me.nudCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCredit.Location = New System.Drawing.Point(143, 245)
        Me.nudCredit.Name = "nudCredit"
        Me.nudCredit.Size = New System.Drawing.Size(49, 20)
        Me.nudCredit.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(113, 395)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 24)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'nudStatus
        '
        Me.nudStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudStatus.Location = New System.Drawing.Point(143, 271)
        Me.nudStatus.Name = "nudStatus"
        Me.nudStatus.Size = New System.Drawing.Size(49, 20)
        Me.nudStatus.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(44, 273)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(66, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Status/Type"
        '
        'nudCategory
        '
        Me.nudCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCategory.Location = New System.Drawing.Point(143, 193)
        Me.nudCategory.Name = "nudCategory"
        Me.nudCategory.Size = New System.Drawing.Size(49, 20)
        Me.nudCategory.TabIndex = 5
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(44, 195)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblCategory.TabIndex = 15
        Me.lblCategory.Text = "Outgo category"
        '
        'btnTest
        '
        Me.btnTest.Enabled = False
        Me.btnTest.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnTest.Location = New System.Drawing.Point(28, 395)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(79, 24)
        Me.btnTest.TabIndex = 10
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnReset.Location = New System.Drawing.Point(132, 297)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(60, 24)
        Me.btnReset.TabIndex = 9
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'lblMap
        '
        Me.lblMap.AutoSize = True
        Me.lblMap.Location = New System.Drawing.Point(25, 42)
        Me.lblMap.Name = "lblMap"
        Me.lblMap.Size = New System.Drawing.Size(31, 13)
        Me.lblMap.TabIndex = 53
        Me.lblMap.Text = "Map:"
        '
        'lvwRows
        '
        Me.lvwRows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwRows.BackColor = System.Drawing.Color.White
        Me.lvwRows.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRows.HideSelection = False
        Me.lvwRows.Location = New System.Drawing.Point(224, 42)
        Me.lvwRows.MultiSelect = False
        Me.lvwRows.Name = "lvwRows"
        Me.lvwRows.Size = New System.Drawing.Size(991, 564)
        Me.lvwRows.TabIndex = 0
        Me.lvwRows.TabStop = False
        Me.lvwRows.UseCompatibleStateImageBehavior = False
        Me.lvwRows.View = System.Windows.Forms.View.Details
        '
        'F_Map_Transaction_File
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1227, 618)
        Me.Controls.Add(Me.lblMap)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.nudCategory)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.nudStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.nudCredit)
        Me.Controls.Add(Me.nudDebit)
        Me.Controls.Add(Me.nudDescription)
        Me.Controls.Add(Me.nudCheckNumber)
        Me.Controls.Add(Me.nudDate)
        Me.Controls.Add(Me.nudFirstRowOfData)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.lblDebit)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblCheckNumber)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblColumns)
        Me.Controls.Add(Me.lblFirstRowOfData)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.txtFileSource)
        Me.Controls.Add(Me.lblFileSource)
        Me.Controls.Add(Me.lvwRows)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Map_Transaction_File"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Map Transaction File"
        CType(Me.nudFirstRowOfData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwRows As C_FlashFreeListview
    Friend WithEvents lblFileSource As Label
    Friend WithEvents txtFileSource As TextBox
    Friend WithEvents btnOpen As Button
    Friend WithEvents lblFirstRowOfData As Label
    Friend WithEvents lblColumns As Label
    Friend WithEvents lblDate As Label
    Friend WithEvents lblCheckNumber As Label
    Friend WithEvents lblDescription As Label
    Friend WithEvents lblDebit As Label
    Friend WithEvents lblCredit As Label
    Friend WithEvents nudFirstRowOfData As NumericUpDown
    Friend WithEvents nudDate As NumericUpDown
    Friend WithEvents nudCheckNumber As NumericUpDown
    Friend WithEvents nudDescription As NumericUpDown
    Friend WithEvents nudDebit As NumericUpDown
    Friend WithEvents nudCredit As NumericUpDown
    Friend WithEvents btnOK As Button
    Friend WithEvents nudStatus As NumericUpDown
    Friend WithEvents lblStatus As Label
    Friend WithEvents nudCategory As NumericUpDown
    Friend WithEvents lblCategory As Label
    Friend WithEvents btnTest As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents lblMap As Label
End Class
