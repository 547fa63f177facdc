<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_From_Bills_And_CC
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
        Me.lvwDetails = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrColumn = New System.Windows.Forms.ColumnHeader()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvwDetails
        '
        Me.lvwDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrColumn, Me.chdrName, Me.chdrAmount})
        Me.lvwDetails.FullRowSelect = True
        Me.lvwDetails.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwDetails.HideSelection = False
        Me.lvwDetails.Location = New System.Drawing.Point(12, 12)
        Me.lvwDetails.MultiSelect = False
        Me.lvwDetails.Name = "lvwDetails"
        Me.lvwDetails.Size = New System.Drawing.Size(382, 589)
        Me.lvwDetails.TabIndex = 1
        Me.lvwDetails.TabStop = False
        Me.lvwDetails.UseCompatibleStateImageBehavior = False
        Me.lvwDetails.View = System.Windows.Forms.View.Details
        '
        'chdrColumn
        '
        Me.chdrColumn.Text = "Column"
        Me.chdrColumn.Width = 90
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 174
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'F_From_Bills_And_CC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(406, 613)
        Me.Controls.Add(Me.lvwDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_From_Bills_And_CC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "From Bills And Credit Cards"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwDetails As C_FlashFreeListview
    Friend WithEvents chdrColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
End Class
