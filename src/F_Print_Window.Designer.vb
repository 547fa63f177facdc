<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Print_Window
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
        Me.tlsPreview = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tslPage = New System.Windows.Forms.ToolStripLabel()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.tspSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.pnlPreview = New System.Windows.Forms.Panel()
        Me.picPage = New System.Windows.Forms.PictureBox()
        Me.pdDocument = New System.Drawing.Printing.PrintDocument()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.tlsPreview.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlsPreview
        '
        Me.tlsPreview.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlsPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tspSep1, Me.tsbPrevious, Me.tslPage, Me.tsbNext, Me.tspSep2, Me.tscZoom, Me.tspSep3, Me.tsbClose})
        Me.tlsPreview.Location = New System.Drawing.Point(0, 0)
        Me.tlsPreview.Name = "tlsPreview"
        Me.tlsPreview.Size = New System.Drawing.Size(784, 25)
        Me.tlsPreview.TabIndex = 0
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(45, 22)
        Me.tsbPrint.Text = "Print..."
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrevious.Text = "<"
        Me.tsbPrevious.ToolTipText = "Previous page"
        '
        'tslPage
        '
        Me.tslPage.Name = "tslPage"
        Me.tslPage.Size = New System.Drawing.Size(70, 22)
        Me.tslPage.Text = "Page 1 of 1"
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(23, 22)
        Me.tsbNext.Text = ">"
        Me.tsbNext.ToolTipText = "Next page"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tscZoom
        '
        Me.tscZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscZoom.Items.AddRange(New Object() {"Whole page", "50%", "75%", "100%", "150%"})
        Me.tscZoom.Name = "tscZoom"
        Me.tscZoom.Size = New System.Drawing.Size(100, 25)
        '
        'tspSep3
        '
        Me.tspSep3.Name = "tspSep3"
        Me.tspSep3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(40, 22)
        Me.tsbClose.Text = "Close"
        '
        'pnlPreview
        '
        Me.pnlPreview.AutoScroll = True
        Me.pnlPreview.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnlPreview.Controls.Add(Me.picPage)
        Me.pnlPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPreview.Location = New System.Drawing.Point(0, 25)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(784, 636)
        Me.pnlPreview.TabIndex = 1
        '
        'picPage
        '
        Me.picPage.BackColor = System.Drawing.Color.White
        Me.picPage.Location = New System.Drawing.Point(10, 10)
        Me.picPage.Name = "picPage"
        Me.picPage.Size = New System.Drawing.Size(100, 100)
        Me.picPage.TabIndex = 0
        Me.picPage.TabStop = False
        '
        'dlgPrint
        '
        Me.dlgPrint.Document = Me.pdDocument
        Me.dlgPrint.UseEXDialog = True
        '
        'F_Print_Window
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 661)
        Me.Controls.Add(Me.pnlPreview)
        Me.Controls.Add(Me.tlsPreview)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "F_Print_Window"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Preview"
        Me.tlsPreview.ResumeLayout(False)
        Me.tlsPreview.PerformLayout()
        Me.pnlPreview.ResumeLayout(False)
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlsPreview As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tspSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents picPage As System.Windows.Forms.PictureBox
    Friend WithEvents pdDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
End Class
