<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_List_All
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_List_All))
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwCards = New System.Windows.Forms.ListView()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrInclude = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrClose = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDayDue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLastStatement = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLedgerBal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLinked = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalLinked = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(759, 16)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 52
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrName, Me.chdrInclude, Me.chdrClose, Me.chdrDayDue, Me.chdrLastStatement, Me.chdrLedgerBal, Me.chdrLinked, Me.chdrBalLinked})
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCards.HideSelection = False
        Me.lvwCards.Location = New System.Drawing.Point(12, 38)
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.Size = New System.Drawing.Size(763, 413)
        Me.lvwCards.TabIndex = 0
        Me.lvwCards.TabStop = False
        Me.lvwCards.UseCompatibleStateImageBehavior = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrName
        '
        Me.chdrName.Text = ""
        Me.chdrName.Width = 150
        '
        'chdrInclude
        '
        Me.chdrInclude.Text = "Included"
        Me.chdrInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrClose
        '
        Me.chdrClose.Text = "Close Day"
        Me.chdrClose.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrDayDue
        '
        Me.chdrDayDue.Text = "Due Day"
        Me.chdrDayDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrLastStatement
        '
        Me.chdrLastStatement.Text = "Last Statement"
        Me.chdrLastStatement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLastStatement.Width = 90
        '
        'chdrLedgerBal
        '
        Me.chdrLedgerBal.Text = "Ledger Bal"
        Me.chdrLedgerBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLedgerBal.Width = 90
        '
        'chdrLinked
        '
        Me.chdrLinked.Text = "Linked To"
        Me.chdrLinked.Width = 150
        '
        'chdrBalLinked
        '
        Me.chdrBalLinked.Text = "Linked Bal"
        Me.chdrBalLinked.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalLinked.Width = 90
        '
        'F_Credit_Card_List_All
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(787, 463)
        Me.Controls.Add(Me.lvwCards)
        Me.Controls.Add(Me.picPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_List_All"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Cards"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents lvwCards As System.Windows.Forms.ListView
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrInclude As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrClose As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDayDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLedgerBal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLinked As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalLinked As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLastStatement As System.Windows.Forms.ColumnHeader
End Class
