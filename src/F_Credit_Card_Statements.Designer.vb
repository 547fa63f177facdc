<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Statements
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
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.lvwStatements = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrClosed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrWeekday = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPaymentDue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrNewBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'txtCardName
        '
        Me.txtCardName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCardName.Location = New System.Drawing.Point(75, 15)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.ReadOnly = True
        Me.txtCardName.Size = New System.Drawing.Size(281, 20)
        Me.txtCardName.TabIndex = 31
        Me.txtCardName.TabStop = False
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(9, 18)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(60, 13)
        Me.lblCardName.TabIndex = 32
        Me.lblCardName.Text = "Card Name"
        '
        'lvwStatements
        '
        Me.lvwStatements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwStatements.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwStatements.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrClosed, Me.chdrWeekday, Me.chdrPaymentDue, Me.chdrNewBalance})
        Me.lvwStatements.FullRowSelect = True
        Me.lvwStatements.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwStatements.HideSelection = False
        Me.lvwStatements.Location = New System.Drawing.Point(12, 41)
        Me.lvwStatements.MultiSelect = False
        Me.lvwStatements.Name = "lvwStatements"
        Me.lvwStatements.Size = New System.Drawing.Size(344, 490)
        Me.lvwStatements.TabIndex = 0
        Me.lvwStatements.UseCompatibleStateImageBehavior = False
        Me.lvwStatements.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrClosed
        '
        Me.chdrClosed.Text = "Closed"
        Me.chdrClosed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrClosed.Width = 80
        '
        'chdrWeekday
        '
        Me.chdrWeekday.Text = "Weekday"
        Me.chdrWeekday.Width = 72
        '
        'chdrPaymentDue
        '
        Me.chdrPaymentDue.Text = "Payment Due"
        Me.chdrPaymentDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPaymentDue.Width = 80
        '
        'chdrNewBalance
        '
        Me.chdrNewBalance.Text = "New Balance"
        Me.chdrNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrNewBalance.Width = 86
        '
        'F_Credit_Card_Statements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(368, 543)
        Me.Controls.Add(Me.lvwStatements)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Statements"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card Reconciled Statements "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrClosed As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNewBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaymentDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrWeekday As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwStatements As C_FlashFreeListview
End Class
