<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Test_Listview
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
        Me.lvwTest = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lvwTest
        '
        Me.lvwTest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTest.FullRowSelect = True
        Me.lvwTest.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwTest.HideSelection = False
        Me.lvwTest.Location = New System.Drawing.Point(0, 0)
        Me.lvwTest.Name = "lvwTest"
        Me.lvwTest.Size = New System.Drawing.Size(794, 449)
        Me.lvwTest.TabIndex = 0
        Me.lvwTest.UseCompatibleStateImageBehavior = False
        Me.lvwTest.View = System.Windows.Forms.View.Details
        '
        'F_Test_Listview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 449)
        Me.Controls.Add(Me.lvwTest)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 475)
        Me.Name = "F_Test_Listview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test transaction map"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwTest As System.Windows.Forms.ListView
End Class
