<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnualPercentYield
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AnnualPercentYield))
        Me.lblAPRPerYear = New System.Windows.Forms.Label()
        Me.cmbIntervals = New System.Windows.Forms.ComboBox()
        Me.lblCompoundingIntervals = New System.Windows.Forms.Label()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblCalculatedValue = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblAPYPerYear = New System.Windows.Forms.Label()
        Me.lblRoundTo = New System.Windows.Forms.Label()
        Me.nudDecimalPlaces = New System.Windows.Forms.NumericUpDown()
        Me.lblDecimalPlaces = New System.Windows.Forms.Label()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblPeriodsPerYear = New System.Windows.Forms.Label()
        CType(Me.nudDecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAPRPerYear
        '
        Me.lblAPRPerYear.AutoSize = True
        Me.lblAPRPerYear.Location = New System.Drawing.Point(267, 26)
        Me.lblAPRPerYear.Name = "lblAPRPerYear"
        Me.lblAPRPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblAPRPerYear.TabIndex = 113
        Me.lblAPRPerYear.Text = "% per year"
        '
        'cmbIntervals
        '
        Me.cmbIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIntervals.FormattingEnabled = True
        Me.cmbIntervals.Location = New System.Drawing.Point(133, 49)
        Me.cmbIntervals.Name = "cmbIntervals"
        Me.cmbIntervals.Size = New System.Drawing.Size(132, 21)
        Me.cmbIntervals.TabIndex = 1
        '
        'lblCompoundingIntervals
        '
        Me.lblCompoundingIntervals.AutoSize = True
        Me.lblCompoundingIntervals.Location = New System.Drawing.Point(12, 52)
        Me.lblCompoundingIntervals.Name = "lblCompoundingIntervals"
        Me.lblCompoundingIntervals.Size = New System.Drawing.Size(109, 13)
        Me.lblCompoundingIntervals.TabIndex = 112
        Me.lblCompoundingIntervals.Text = "Compounding periods"
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(133, 106)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCalculatedValue.Size = New System.Drawing.Size(132, 13)
        Me.txtCalculatedValue.TabIndex = 3
        Me.txtCalculatedValue.TabStop = False
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(133, 23)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRate.Size = New System.Drawing.Size(132, 20)
        Me.txtRate.TabIndex = 0
        '
        'lblCalculatedValue
        '
        Me.lblCalculatedValue.AutoSize = True
        Me.lblCalculatedValue.Location = New System.Drawing.Point(12, 105)
        Me.lblCalculatedValue.Name = "lblCalculatedValue"
        Me.lblCalculatedValue.Size = New System.Drawing.Size(99, 13)
        Me.lblCalculatedValue.TabIndex = 110
        Me.lblCalculatedValue.Text = "Realized rate (APY)"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 26)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(63, 13)
        Me.lblRate.TabIndex = 105
        Me.lblRate.Text = "Interest rate"
        '
        'lblAPYPerYear
        '
        Me.lblAPYPerYear.AutoSize = True
        Me.lblAPYPerYear.Location = New System.Drawing.Point(267, 106)
        Me.lblAPYPerYear.Name = "lblAPYPerYear"
        Me.lblAPYPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblAPYPerYear.TabIndex = 114
        Me.lblAPYPerYear.Text = "% per year"
        '
        'lblRoundTo
        '
        Me.lblRoundTo.AutoSize = True
        Me.lblRoundTo.Location = New System.Drawing.Point(12, 78)
        Me.lblRoundTo.Name = "lblRoundTo"
        Me.lblRoundTo.Size = New System.Drawing.Size(51, 13)
        Me.lblRoundTo.TabIndex = 115
        Me.lblRoundTo.Text = "Round to"
        '
        'nudDecimalPlaces
        '
        Me.nudDecimalPlaces.Location = New System.Drawing.Point(133, 76)
        Me.nudDecimalPlaces.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDecimalPlaces.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDecimalPlaces.Name = "nudDecimalPlaces"
        Me.nudDecimalPlaces.Size = New System.Drawing.Size(50, 20)
        Me.nudDecimalPlaces.TabIndex = 2
        Me.nudDecimalPlaces.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblDecimalPlaces
        '
        Me.lblDecimalPlaces.AutoSize = True
        Me.lblDecimalPlaces.Location = New System.Drawing.Point(185, 78)
        Me.lblDecimalPlaces.Name = "lblDecimalPlaces"
        Me.lblDecimalPlaces.Size = New System.Drawing.Size(77, 13)
        Me.lblDecimalPlaces.TabIndex = 117
        Me.lblDecimalPlaces.Text = "decimal places"
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(284, 147)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 118
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(306, 147)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 119
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'lblPeriodsPerYear
        '
        Me.lblPeriodsPerYear.AutoSize = True
        Me.lblPeriodsPerYear.Location = New System.Drawing.Point(271, 52)
        Me.lblPeriodsPerYear.Name = "lblPeriodsPerYear"
        Me.lblPeriodsPerYear.Size = New System.Drawing.Size(45, 13)
        Me.lblPeriodsPerYear.TabIndex = 120
        Me.lblPeriodsPerYear.Text = "per year"
        '
        'F_AnnualPercentYield
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(335, 175)
        Me.Controls.Add(Me.lblPeriodsPerYear)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.lblDecimalPlaces)
        Me.Controls.Add(Me.nudDecimalPlaces)
        Me.Controls.Add(Me.lblRoundTo)
        Me.Controls.Add(Me.lblAPYPerYear)
        Me.Controls.Add(Me.lblAPRPerYear)
        Me.Controls.Add(Me.cmbIntervals)
        Me.Controls.Add(Me.lblCompoundingIntervals)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblCalculatedValue)
        Me.Controls.Add(Me.lblRate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_AnnualPercentYield"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Annual Percentage Yield"
        CType(Me.nudDecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAPRPerYear As System.Windows.Forms.Label
    Friend WithEvents cmbIntervals As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompoundingIntervals As System.Windows.Forms.Label
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblCalculatedValue As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblAPYPerYear As System.Windows.Forms.Label
    Friend WithEvents lblRoundTo As System.Windows.Forms.Label
    Friend WithEvents nudDecimalPlaces As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalPlaces As System.Windows.Forms.Label
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox

    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip

    Friend WithEvents lblPeriodsPerYear As System.Windows.Forms.Label

End Class
