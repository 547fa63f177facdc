<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Charged_Payments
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
        Me.lvwCards = New You_Need_A_Cash_Plan.C_FlashFreeListview()
        Me.chdrCreditCard = New System.Windows.Forms.ColumnHeader()
        Me.chdrBill = New System.Windows.Forms.ColumnHeader()
        Me.chdrDue = New System.Windows.Forms.ColumnHeader()
        Me.chdrAutoPayment = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCards.CheckBoxes = True
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCreditCard, Me.chdrBill, Me.chdrDue, Me.chdrAutoPayment, Me.chdrAmount})
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCards.HideSelection = False
        Me.lvwCards.Location = New System.Drawing.Point(12, 12)
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.Size = New System.Drawing.Size(567, 252)
        Me.lvwCards.TabIndex = 0
        Me.lvwCards.UseCompatibleStateImageBehavior = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        '
        'chdrCreditCard
        '
        Me.chdrCreditCard.Text = "Credit Card"
        Me.chdrCreditCard.Width = 164
        '
        'chdrBill
        '
        Me.chdrBill.Text = "Bill"
        Me.chdrBill.Width = 130
        '
        'chdrDue
        '
        Me.chdrDue.Text = "Due"
        Me.chdrDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDue.Width = 90
        '
        'chdrAutoPayment
        '
        Me.chdrAutoPayment.Text = "Auto Pymt"
        Me.chdrAutoPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'F_Credit_Card_Charged_Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(591, 276)
        Me.Controls.Add(Me.lvwCards)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Charged_Payments"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Charged Bill Payments"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chdrCreditCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBill As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAutoPayment As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwCards As C_FlashFreeListview
End Class
