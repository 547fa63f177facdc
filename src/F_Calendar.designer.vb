<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Calendar
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mcaCalendar = New System.Windows.Forms.MonthCalendar()
        Me.mnuMainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuCalendar_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Columns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Columns_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Columns_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Columns_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Columns_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Rows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Rows_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Rows_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Rows_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalendar_Settings_FirstColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_Settings_ShowWeekNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_CopySelectedDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalendar_GoToToday = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'mcaCalendar
        '
        Me.mcaCalendar.BackColor = System.Drawing.Color.RosyBrown
        Me.mcaCalendar.CalendarDimensions = New System.Drawing.Size(2, 2)
        Me.mcaCalendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mcaCalendar.ForeColor = System.Drawing.Color.Black
        Me.mcaCalendar.Location = New System.Drawing.Point(6, 28)
        Me.mcaCalendar.MaxSelectionCount = 1
        Me.mcaCalendar.Name = "mcaCalendar"
        Me.mcaCalendar.TabIndex = 2
        Me.mcaCalendar.TitleForeColor = System.Drawing.Color.Red
        '
        'mnuMainMenu
        '
        Me.mnuMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalendar_Settings, Me.mnuCalendar_CopySelectedDate, Me.mnuCalendar_GoToToday})
        Me.mnuMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMainMenu.Name = "mnuMainMenu"
        Me.mnuMainMenu.Size = New System.Drawing.Size(471, 24)
        Me.mnuMainMenu.TabIndex = 3
        Me.mnuMainMenu.Text = "MenuStrip1"
        '
        'mnuCalendar_Settings
        '
        Me.mnuCalendar_Settings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalendar_Settings_Columns, Me.mnuCalendar_Settings_Rows, Me.mnuCalendar_Settings_Sep1, Me.mnuCalendar_Settings_FirstColumn, Me.mnuCalendar_Settings_ShowWeekNumbers})
        Me.mnuCalendar_Settings.Name = "mnuCalendar_Settings"
        Me.mnuCalendar_Settings.Size = New System.Drawing.Size(61, 20)
        Me.mnuCalendar_Settings.Text = "Settings"
        '
        'mnuCalendar_Settings_Columns
        '
        Me.mnuCalendar_Settings_Columns.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalendar_Settings_Columns_1, Me.mnuCalendar_Settings_Columns_2, Me.mnuCalendar_Settings_Columns_3, Me.mnuCalendar_Settings_Columns_4})
        Me.mnuCalendar_Settings_Columns.Name = "mnuCalendar_Settings_Columns"
        Me.mnuCalendar_Settings_Columns.Size = New System.Drawing.Size(187, 22)
        Me.mnuCalendar_Settings_Columns.Text = "Columns"
        '
        'mnuCalendar_Settings_Columns_1
        '
        Me.mnuCalendar_Settings_Columns_1.Name = "mnuCalendar_Settings_Columns_1"
        Me.mnuCalendar_Settings_Columns_1.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Columns_1.Text = "1"
        '
        'mnuCalendar_Settings_Columns_2
        '
        Me.mnuCalendar_Settings_Columns_2.Name = "mnuCalendar_Settings_Columns_2"
        Me.mnuCalendar_Settings_Columns_2.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Columns_2.Text = "2"
        '
        'mnuCalendar_Settings_Columns_3
        '
        Me.mnuCalendar_Settings_Columns_3.Name = "mnuCalendar_Settings_Columns_3"
        Me.mnuCalendar_Settings_Columns_3.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Columns_3.Text = "3"
        '
        'mnuCalendar_Settings_Columns_4
        '
        Me.mnuCalendar_Settings_Columns_4.Name = "mnuCalendar_Settings_Columns_4"
        Me.mnuCalendar_Settings_Columns_4.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Columns_4.Text = "4"
        '
        'mnuCalendar_Settings_Rows
        '
        Me.mnuCalendar_Settings_Rows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalendar_Settings_Rows_1, Me.mnuCalendar_Settings_Rows_2, Me.mnuCalendar_Settings_Rows_3})
        Me.mnuCalendar_Settings_Rows.Name = "mnuCalendar_Settings_Rows"
        Me.mnuCalendar_Settings_Rows.Size = New System.Drawing.Size(187, 22)
        Me.mnuCalendar_Settings_Rows.Text = "Rows"
        '
        'mnuCalendar_Settings_Rows_1
        '
        Me.mnuCalendar_Settings_Rows_1.Name = "mnuCalendar_Settings_Rows_1"
        Me.mnuCalendar_Settings_Rows_1.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Rows_1.Text = "1"
        '
        'mnuCalendar_Settings_Rows_2
        '
        Me.mnuCalendar_Settings_Rows_2.Name = "mnuCalendar_Settings_Rows_2"
        Me.mnuCalendar_Settings_Rows_2.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Rows_2.Text = "2"
        '
        'mnuCalendar_Settings_Rows_3
        '
        Me.mnuCalendar_Settings_Rows_3.Name = "mnuCalendar_Settings_Rows_3"
        Me.mnuCalendar_Settings_Rows_3.Size = New System.Drawing.Size(80, 22)
        Me.mnuCalendar_Settings_Rows_3.Text = "3"
        '
        'mnuCalendar_Settings_Sep1
        '
        Me.mnuCalendar_Settings_Sep1.Name = "mnuCalendar_Settings_Sep1"
        Me.mnuCalendar_Settings_Sep1.Size = New System.Drawing.Size(184, 6)
        '
        'mnuCalendar_Settings_FirstColumn
        '
        Me.mnuCalendar_Settings_FirstColumn.Name = "mnuCalendar_Settings_FirstColumn"
        Me.mnuCalendar_Settings_FirstColumn.Size = New System.Drawing.Size(187, 22)
        Me.mnuCalendar_Settings_FirstColumn.Text = "First Column"
        '
        'mnuCalendar_Settings_ShowWeekNumbers
        '
        Me.mnuCalendar_Settings_ShowWeekNumbers.Name = "mnuCalendar_Settings_ShowWeekNumbers"
        Me.mnuCalendar_Settings_ShowWeekNumbers.Size = New System.Drawing.Size(187, 22)
        Me.mnuCalendar_Settings_ShowWeekNumbers.Text = "Show Week Numbers"
        '
        'mnuCalendar_CopySelectedDate
        '
        Me.mnuCalendar_CopySelectedDate.Name = "mnuCalendar_CopySelectedDate"
        Me.mnuCalendar_CopySelectedDate.Size = New System.Drawing.Size(119, 20)
        Me.mnuCalendar_CopySelectedDate.Text = "Copy selected date"
        '
        'mnuCalendar_GoToToday
        '
        Me.mnuCalendar_GoToToday.Name = "mnuCalendar_GoToToday"
        Me.mnuCalendar_GoToToday.Size = New System.Drawing.Size(81, 20)
        Me.mnuCalendar_GoToToday.Text = "Go to today"
        '
        'F_Calendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.RosyBrown
        Me.ClientSize = New System.Drawing.Size(471, 345)
        Me.Controls.Add(Me.mcaCalendar)
        Me.Controls.Add(Me.mnuMainMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMainMenu
        Me.MaximizeBox = False
        Me.Name = "F_Calendar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendar"
        Me.mnuMainMenu.ResumeLayout(False)
        Me.mnuMainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mcaCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents mnuMainMenu As MenuStrip
    Friend WithEvents mnuCalendar_Settings As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_FirstColumn As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_ShowWeekNumbers As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Columns As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Columns_1 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Columns_2 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Columns_3 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Columns_4 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Rows As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Rows_1 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Rows_2 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Rows_3 As ToolStripMenuItem
    Friend WithEvents mnuCalendar_Settings_Sep1 As ToolStripSeparator
    Friend WithEvents mnuCalendar_CopySelectedDate As ToolStripMenuItem
    Friend WithEvents mnuCalendar_GoToToday As ToolStripMenuItem
End Class
