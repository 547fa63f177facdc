<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeeklySchedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WeeklySchedule))
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblForWeekIncluding = New System.Windows.Forms.Label()
        Me.dtpWeekStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSunday = New System.Windows.Forms.Label()
        Me.lblDate_Sun = New System.Windows.Forms.Label()
        Me.lblScheduleHours = New System.Windows.Forms.Label()
        Me.lblOvertimeHours = New System.Windows.Forms.Label()
        Me.lblOvertimeMultiplier = New System.Windows.Forms.Label()
        Me.nudRegularHours_Sun = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Sun = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertimeMultiplier_Sun = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertimeMultiplier_Mon = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Mon = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Mon = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Mon = New System.Windows.Forms.Label()
        Me.lblMonday = New System.Windows.Forms.Label()
        Me.nudOvertimeMultiplier_Tue = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Tue = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Tue = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Tue = New System.Windows.Forms.Label()
        Me.lblTuesday = New System.Windows.Forms.Label()
        Me.nudOvertimeMultiplier_Wed = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Wed = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Wed = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Wed = New System.Windows.Forms.Label()
        Me.lblWednesday = New System.Windows.Forms.Label()
        Me.nudOvertimeMultiplier_Thu = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Thu = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Thu = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Thu = New System.Windows.Forms.Label()
        Me.lblThursday = New System.Windows.Forms.Label()
        Me.nudOvertimeMultiplier_Fri = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Fri = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Fri = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Fri = New System.Windows.Forms.Label()
        Me.lblFriday = New System.Windows.Forms.Label()
        Me.nudOvertimeMultiplier_Sat = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime_Sat = New System.Windows.Forms.NumericUpDown()
        Me.nudRegularHours_Sat = New System.Windows.Forms.NumericUpDown()
        Me.lblDate_Sat = New System.Windows.Forms.Label()
        Me.lblSaturday = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.picCalendar = New System.Windows.Forms.PictureBox()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        CType(Me.nudRegularHours_Sun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Sun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Sun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Tue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Tue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Tue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Wed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Wed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Wed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Thu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Thu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Thu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Fri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Fri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Fri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertimeMultiplier_Sat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime_Sat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegularHours_Sat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(25, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(42, 13)
        Me.lblName.TabIndex = 31
        Me.lblName.Text = "Income"
        '
        'lblForWeekIncluding
        '
        Me.lblForWeekIncluding.AutoSize = True
        Me.lblForWeekIncluding.Location = New System.Drawing.Point(25, 70)
        Me.lblForWeekIncluding.Name = "lblForWeekIncluding"
        Me.lblForWeekIncluding.Size = New System.Drawing.Size(96, 13)
        Me.lblForWeekIncluding.TabIndex = 32
        Me.lblForWeekIncluding.Text = "For week including"
        '
        'dtpWeekStartDate
        '
        Me.dtpWeekStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpWeekStartDate.Location = New System.Drawing.Point(127, 67)
        Me.dtpWeekStartDate.Name = "dtpWeekStartDate"
        Me.dtpWeekStartDate.Size = New System.Drawing.Size(102, 20)
        Me.dtpWeekStartDate.TabIndex = 0
        '
        'lblSunday
        '
        Me.lblSunday.AutoSize = True
        Me.lblSunday.Location = New System.Drawing.Point(25, 159)
        Me.lblSunday.Name = "lblSunday"
        Me.lblSunday.Size = New System.Drawing.Size(43, 13)
        Me.lblSunday.TabIndex = 33
        Me.lblSunday.Text = "Sunday"
        '
        'lblDate_Sun
        '
        Me.lblDate_Sun.AutoSize = True
        Me.lblDate_Sun.Location = New System.Drawing.Point(114, 159)
        Me.lblDate_Sun.Name = "lblDate_Sun"
        Me.lblDate_Sun.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Sun.TabIndex = 24
        Me.lblDate_Sun.Text = "99/99/9999"
        Me.lblDate_Sun.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScheduleHours
        '
        Me.lblScheduleHours.Location = New System.Drawing.Point(191, 123)
        Me.lblScheduleHours.Name = "lblScheduleHours"
        Me.lblScheduleHours.Size = New System.Drawing.Size(62, 34)
        Me.lblScheduleHours.TabIndex = 40
        Me.lblScheduleHours.Text = "Regular Hours"
        Me.lblScheduleHours.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblOvertimeHours
        '
        Me.lblOvertimeHours.Location = New System.Drawing.Point(264, 123)
        Me.lblOvertimeHours.Name = "lblOvertimeHours"
        Me.lblOvertimeHours.Size = New System.Drawing.Size(54, 34)
        Me.lblOvertimeHours.TabIndex = 41
        Me.lblOvertimeHours.Text = "Overtime Hours"
        Me.lblOvertimeHours.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblOvertimeMultiplier
        '
        Me.lblOvertimeMultiplier.Location = New System.Drawing.Point(335, 123)
        Me.lblOvertimeMultiplier.Name = "lblOvertimeMultiplier"
        Me.lblOvertimeMultiplier.Size = New System.Drawing.Size(52, 34)
        Me.lblOvertimeMultiplier.TabIndex = 42
        Me.lblOvertimeMultiplier.Text = "Overtime Multiplier"
        Me.lblOvertimeMultiplier.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'nudRegularHours_Sun
        '
        Me.nudRegularHours_Sun.DecimalPlaces = 2
        Me.nudRegularHours_Sun.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Sun.Location = New System.Drawing.Point(195, 157)
        Me.nudRegularHours_Sun.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Sun.Name = "nudRegularHours_Sun"
        Me.nudRegularHours_Sun.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Sun.TabIndex = 3
        Me.nudRegularHours_Sun.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'nudOvertime_Sun
        '
        Me.nudOvertime_Sun.DecimalPlaces = 2
        Me.nudOvertime_Sun.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Sun.Location = New System.Drawing.Point(265, 157)
        Me.nudOvertime_Sun.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Sun.Name = "nudOvertime_Sun"
        Me.nudOvertime_Sun.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Sun.TabIndex = 4
        '
        'nudOvertimeMultiplier_Sun
        '
        Me.nudOvertimeMultiplier_Sun.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Sun.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sun.Location = New System.Drawing.Point(335, 157)
        Me.nudOvertimeMultiplier_Sun.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sun.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sun.Name = "nudOvertimeMultiplier_Sun"
        Me.nudOvertimeMultiplier_Sun.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Sun.TabIndex = 5
        Me.nudOvertimeMultiplier_Sun.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertimeMultiplier_Mon
        '
        Me.nudOvertimeMultiplier_Mon.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Mon.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Mon.Location = New System.Drawing.Point(335, 183)
        Me.nudOvertimeMultiplier_Mon.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Mon.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Mon.Name = "nudOvertimeMultiplier_Mon"
        Me.nudOvertimeMultiplier_Mon.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Mon.TabIndex = 8
        Me.nudOvertimeMultiplier_Mon.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Mon
        '
        Me.nudOvertime_Mon.DecimalPlaces = 2
        Me.nudOvertime_Mon.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Mon.Location = New System.Drawing.Point(265, 183)
        Me.nudOvertime_Mon.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Mon.Name = "nudOvertime_Mon"
        Me.nudOvertime_Mon.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Mon.TabIndex = 7
        '
        'nudRegularHours_Mon
        '
        Me.nudRegularHours_Mon.DecimalPlaces = 2
        Me.nudRegularHours_Mon.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Mon.Location = New System.Drawing.Point(195, 183)
        Me.nudRegularHours_Mon.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Mon.Name = "nudRegularHours_Mon"
        Me.nudRegularHours_Mon.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Mon.TabIndex = 6
        Me.nudRegularHours_Mon.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Mon
        '
        Me.lblDate_Mon.AutoSize = True
        Me.lblDate_Mon.Location = New System.Drawing.Point(114, 185)
        Me.lblDate_Mon.Name = "lblDate_Mon"
        Me.lblDate_Mon.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Mon.TabIndex = 25
        Me.lblDate_Mon.Text = "99/99/9999"
        Me.lblDate_Mon.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMonday
        '
        Me.lblMonday.AutoSize = True
        Me.lblMonday.Location = New System.Drawing.Point(25, 185)
        Me.lblMonday.Name = "lblMonday"
        Me.lblMonday.Size = New System.Drawing.Size(45, 13)
        Me.lblMonday.TabIndex = 34
        Me.lblMonday.Text = "Monday"
        '
        'nudOvertimeMultiplier_Tue
        '
        Me.nudOvertimeMultiplier_Tue.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Tue.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Tue.Location = New System.Drawing.Point(335, 209)
        Me.nudOvertimeMultiplier_Tue.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Tue.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Tue.Name = "nudOvertimeMultiplier_Tue"
        Me.nudOvertimeMultiplier_Tue.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Tue.TabIndex = 11
        Me.nudOvertimeMultiplier_Tue.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Tue
        '
        Me.nudOvertime_Tue.DecimalPlaces = 2
        Me.nudOvertime_Tue.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Tue.Location = New System.Drawing.Point(265, 209)
        Me.nudOvertime_Tue.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Tue.Name = "nudOvertime_Tue"
        Me.nudOvertime_Tue.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Tue.TabIndex = 10
        '
        'nudRegularHours_Tue
        '
        Me.nudRegularHours_Tue.DecimalPlaces = 2
        Me.nudRegularHours_Tue.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Tue.Location = New System.Drawing.Point(195, 209)
        Me.nudRegularHours_Tue.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Tue.Name = "nudRegularHours_Tue"
        Me.nudRegularHours_Tue.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Tue.TabIndex = 9
        Me.nudRegularHours_Tue.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Tue
        '
        Me.lblDate_Tue.AutoSize = True
        Me.lblDate_Tue.Location = New System.Drawing.Point(114, 211)
        Me.lblDate_Tue.Name = "lblDate_Tue"
        Me.lblDate_Tue.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Tue.TabIndex = 26
        Me.lblDate_Tue.Text = "99/99/9999"
        Me.lblDate_Tue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTuesday
        '
        Me.lblTuesday.AutoSize = True
        Me.lblTuesday.Location = New System.Drawing.Point(25, 211)
        Me.lblTuesday.Name = "lblTuesday"
        Me.lblTuesday.Size = New System.Drawing.Size(48, 13)
        Me.lblTuesday.TabIndex = 35
        Me.lblTuesday.Text = "Tuesday"
        '
        'nudOvertimeMultiplier_Wed
        '
        Me.nudOvertimeMultiplier_Wed.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Wed.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Wed.Location = New System.Drawing.Point(335, 235)
        Me.nudOvertimeMultiplier_Wed.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Wed.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Wed.Name = "nudOvertimeMultiplier_Wed"
        Me.nudOvertimeMultiplier_Wed.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Wed.TabIndex = 14
        Me.nudOvertimeMultiplier_Wed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Wed
        '
        Me.nudOvertime_Wed.DecimalPlaces = 2
        Me.nudOvertime_Wed.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Wed.Location = New System.Drawing.Point(265, 235)
        Me.nudOvertime_Wed.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Wed.Name = "nudOvertime_Wed"
        Me.nudOvertime_Wed.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Wed.TabIndex = 13
        '
        'nudRegularHours_Wed
        '
        Me.nudRegularHours_Wed.DecimalPlaces = 2
        Me.nudRegularHours_Wed.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Wed.Location = New System.Drawing.Point(195, 235)
        Me.nudRegularHours_Wed.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Wed.Name = "nudRegularHours_Wed"
        Me.nudRegularHours_Wed.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Wed.TabIndex = 12
        Me.nudRegularHours_Wed.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Wed
        '
        Me.lblDate_Wed.AutoSize = True
        Me.lblDate_Wed.Location = New System.Drawing.Point(114, 237)
        Me.lblDate_Wed.Name = "lblDate_Wed"
        Me.lblDate_Wed.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Wed.TabIndex = 27
        Me.lblDate_Wed.Text = "99/99/9999"
        Me.lblDate_Wed.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWednesday
        '
        Me.lblWednesday.AutoSize = True
        Me.lblWednesday.Location = New System.Drawing.Point(25, 237)
        Me.lblWednesday.Name = "lblWednesday"
        Me.lblWednesday.Size = New System.Drawing.Size(64, 13)
        Me.lblWednesday.TabIndex = 36
        Me.lblWednesday.Text = "Wednesday"
        '
        'nudOvertimeMultiplier_Thu
        '
        Me.nudOvertimeMultiplier_Thu.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Thu.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Thu.Location = New System.Drawing.Point(335, 261)
        Me.nudOvertimeMultiplier_Thu.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Thu.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Thu.Name = "nudOvertimeMultiplier_Thu"
        Me.nudOvertimeMultiplier_Thu.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Thu.TabIndex = 17
        Me.nudOvertimeMultiplier_Thu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Thu
        '
        Me.nudOvertime_Thu.DecimalPlaces = 2
        Me.nudOvertime_Thu.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Thu.Location = New System.Drawing.Point(265, 261)
        Me.nudOvertime_Thu.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Thu.Name = "nudOvertime_Thu"
        Me.nudOvertime_Thu.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Thu.TabIndex = 16
        '
        'nudRegularHours_Thu
        '
        Me.nudRegularHours_Thu.DecimalPlaces = 2
        Me.nudRegularHours_Thu.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Thu.Location = New System.Drawing.Point(195, 261)
        Me.nudRegularHours_Thu.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Thu.Name = "nudRegularHours_Thu"
        Me.nudRegularHours_Thu.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Thu.TabIndex = 15
        Me.nudRegularHours_Thu.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Thu
        '
        Me.lblDate_Thu.AutoSize = True
        Me.lblDate_Thu.Location = New System.Drawing.Point(114, 263)
        Me.lblDate_Thu.Name = "lblDate_Thu"
        Me.lblDate_Thu.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Thu.TabIndex = 28
        Me.lblDate_Thu.Text = "99/99/9999"
        Me.lblDate_Thu.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblThursday
        '
        Me.lblThursday.AutoSize = True
        Me.lblThursday.Location = New System.Drawing.Point(25, 263)
        Me.lblThursday.Name = "lblThursday"
        Me.lblThursday.Size = New System.Drawing.Size(51, 13)
        Me.lblThursday.TabIndex = 37
        Me.lblThursday.Text = "Thursday"
        '
        'nudOvertimeMultiplier_Fri
        '
        Me.nudOvertimeMultiplier_Fri.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Fri.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Fri.Location = New System.Drawing.Point(335, 287)
        Me.nudOvertimeMultiplier_Fri.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Fri.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Fri.Name = "nudOvertimeMultiplier_Fri"
        Me.nudOvertimeMultiplier_Fri.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Fri.TabIndex = 20
        Me.nudOvertimeMultiplier_Fri.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Fri
        '
        Me.nudOvertime_Fri.DecimalPlaces = 2
        Me.nudOvertime_Fri.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Fri.Location = New System.Drawing.Point(265, 287)
        Me.nudOvertime_Fri.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Fri.Name = "nudOvertime_Fri"
        Me.nudOvertime_Fri.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Fri.TabIndex = 19
        '
        'nudRegularHours_Fri
        '
        Me.nudRegularHours_Fri.DecimalPlaces = 2
        Me.nudRegularHours_Fri.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Fri.Location = New System.Drawing.Point(195, 287)
        Me.nudRegularHours_Fri.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Fri.Name = "nudRegularHours_Fri"
        Me.nudRegularHours_Fri.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Fri.TabIndex = 18
        Me.nudRegularHours_Fri.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Fri
        '
        Me.lblDate_Fri.AutoSize = True
        Me.lblDate_Fri.Location = New System.Drawing.Point(114, 289)
        Me.lblDate_Fri.Name = "lblDate_Fri"
        Me.lblDate_Fri.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Fri.TabIndex = 29
        Me.lblDate_Fri.Text = "99/99/9999"
        Me.lblDate_Fri.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFriday
        '
        Me.lblFriday.AutoSize = True
        Me.lblFriday.Location = New System.Drawing.Point(25, 289)
        Me.lblFriday.Name = "lblFriday"
        Me.lblFriday.Size = New System.Drawing.Size(35, 13)
        Me.lblFriday.TabIndex = 38
        Me.lblFriday.Text = "Friday"
        '
        'nudOvertimeMultiplier_Sat
        '
        Me.nudOvertimeMultiplier_Sat.DecimalPlaces = 2
        Me.nudOvertimeMultiplier_Sat.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sat.Location = New System.Drawing.Point(335, 313)
        Me.nudOvertimeMultiplier_Sat.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sat.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertimeMultiplier_Sat.Name = "nudOvertimeMultiplier_Sat"
        Me.nudOvertimeMultiplier_Sat.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertimeMultiplier_Sat.TabIndex = 23
        Me.nudOvertimeMultiplier_Sat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudOvertime_Sat
        '
        Me.nudOvertime_Sat.DecimalPlaces = 2
        Me.nudOvertime_Sat.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudOvertime_Sat.Location = New System.Drawing.Point(265, 313)
        Me.nudOvertime_Sat.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudOvertime_Sat.Name = "nudOvertime_Sat"
        Me.nudOvertime_Sat.Size = New System.Drawing.Size(54, 20)
        Me.nudOvertime_Sat.TabIndex = 22
        '
        'nudRegularHours_Sat
        '
        Me.nudRegularHours_Sat.DecimalPlaces = 2
        Me.nudRegularHours_Sat.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudRegularHours_Sat.Location = New System.Drawing.Point(195, 313)
        Me.nudRegularHours_Sat.Maximum = New Decimal(New Integer() {2400, 0, 0, 131072})
        Me.nudRegularHours_Sat.Name = "nudRegularHours_Sat"
        Me.nudRegularHours_Sat.Size = New System.Drawing.Size(54, 20)
        Me.nudRegularHours_Sat.TabIndex = 21
        Me.nudRegularHours_Sat.Value = New Decimal(New Integer() {800, 0, 0, 131072})
        '
        'lblDate_Sat
        '
        Me.lblDate_Sat.AutoSize = True
        Me.lblDate_Sat.Location = New System.Drawing.Point(114, 315)
        Me.lblDate_Sat.Name = "lblDate_Sat"
        Me.lblDate_Sat.Size = New System.Drawing.Size(65, 13)
        Me.lblDate_Sat.TabIndex = 30
        Me.lblDate_Sat.Text = "99/99/9999"
        Me.lblDate_Sat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSaturday
        '
        Me.lblSaturday.AutoSize = True
        Me.lblSaturday.Location = New System.Drawing.Point(25, 315)
        Me.lblSaturday.Name = "lblSaturday"
        Me.lblSaturday.Size = New System.Drawing.Size(49, 13)
        Me.lblSaturday.TabIndex = 39
        Me.lblSaturday.Text = "Saturday"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnReset.Location = New System.Drawing.Point(12, 364)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 24)
        Me.btnReset.TabIndex = 24
        Me.btnReset.Text = "Reset normal schedule"
        Me.tlpTooltip.SetToolTip(Me.btnReset, "Reset to normal schedule")
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(311, 65)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(39, 23)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Next"
        Me.tlpTooltip.SetToolTip(Me.btnNext, "Go forward 1 week")
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(235, 65)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(70, 23)
        Me.btnPrevious.TabIndex = 1
        Me.btnPrevious.Text = "Previous"
        Me.tlpTooltip.SetToolTip(Me.btnPrevious, "Go back 1 week")
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'picCalendar
        '
        Me.picCalendar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalendar.Image = CType(resources.GetObject("picCalendar.Image"), System.Drawing.Image)
        Me.picCalendar.Location = New System.Drawing.Point(373, 67)
        Me.picCalendar.Name = "picCalendar"
        Me.picCalendar.Size = New System.Drawing.Size(16, 16)
        Me.picCalendar.TabIndex = 53
        Me.picCalendar.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalendar, "Calendar")
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(183, 364)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(134, 24)
        Me.btnAgain.TabIndex = 25
        Me.btnAgain.Text = "Save && Change Another"
        Me.btnAgain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.Location = New System.Drawing.Point(323, 364)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(88, 24)
        Me.btnDone.TabIndex = 26
        Me.btnDone.Text = "Save && Exit"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'F_WeeklySchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(423, 400)
        Me.Controls.Add(Me.picCalendar)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Sat)
        Me.Controls.Add(Me.nudOvertime_Sat)
        Me.Controls.Add(Me.nudRegularHours_Sat)
        Me.Controls.Add(Me.lblDate_Sat)
        Me.Controls.Add(Me.lblSaturday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Fri)
        Me.Controls.Add(Me.nudOvertime_Fri)
        Me.Controls.Add(Me.nudRegularHours_Fri)
        Me.Controls.Add(Me.lblDate_Fri)
        Me.Controls.Add(Me.lblFriday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Thu)
        Me.Controls.Add(Me.nudOvertime_Thu)
        Me.Controls.Add(Me.nudRegularHours_Thu)
        Me.Controls.Add(Me.lblDate_Thu)
        Me.Controls.Add(Me.lblThursday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Wed)
        Me.Controls.Add(Me.nudOvertime_Wed)
        Me.Controls.Add(Me.nudRegularHours_Wed)
        Me.Controls.Add(Me.lblDate_Wed)
        Me.Controls.Add(Me.lblWednesday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Tue)
        Me.Controls.Add(Me.nudOvertime_Tue)
        Me.Controls.Add(Me.nudRegularHours_Tue)
        Me.Controls.Add(Me.lblDate_Tue)
        Me.Controls.Add(Me.lblTuesday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Mon)
        Me.Controls.Add(Me.nudOvertime_Mon)
        Me.Controls.Add(Me.nudRegularHours_Mon)
        Me.Controls.Add(Me.lblDate_Mon)
        Me.Controls.Add(Me.lblMonday)
        Me.Controls.Add(Me.nudOvertimeMultiplier_Sun)
        Me.Controls.Add(Me.nudOvertime_Sun)
        Me.Controls.Add(Me.nudRegularHours_Sun)
        Me.Controls.Add(Me.lblOvertimeMultiplier)
        Me.Controls.Add(Me.lblOvertimeHours)
        Me.Controls.Add(Me.lblScheduleHours)
        Me.Controls.Add(Me.lblDate_Sun)
        Me.Controls.Add(Me.lblSunday)
        Me.Controls.Add(Me.dtpWeekStartDate)
        Me.Controls.Add(Me.lblForWeekIncluding)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_WeeklySchedule"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Weekly Schedule Changes"
        CType(Me.nudRegularHours_Sun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Sun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Sun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Mon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Mon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Mon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Tue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Tue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Tue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Wed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Wed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Wed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Thu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Thu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Thu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Fri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Fri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Fri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertimeMultiplier_Sat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime_Sat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegularHours_Sat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblForWeekIncluding As System.Windows.Forms.Label
    Friend WithEvents dtpWeekStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSunday As System.Windows.Forms.Label
    Friend WithEvents lblDate_Sun As System.Windows.Forms.Label
    Friend WithEvents lblScheduleHours As System.Windows.Forms.Label
    Friend WithEvents lblOvertimeHours As System.Windows.Forms.Label
    Friend WithEvents lblOvertimeMultiplier As System.Windows.Forms.Label
    Friend WithEvents nudRegularHours_Sun As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Sun As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertimeMultiplier_Sun As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertimeMultiplier_Mon As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Mon As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Mon As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Mon As System.Windows.Forms.Label
    Friend WithEvents lblMonday As System.Windows.Forms.Label
    Friend WithEvents nudOvertimeMultiplier_Tue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Tue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Tue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Tue As System.Windows.Forms.Label
    Friend WithEvents lblTuesday As System.Windows.Forms.Label
    Friend WithEvents nudOvertimeMultiplier_Wed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Wed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Wed As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Wed As System.Windows.Forms.Label
    Friend WithEvents lblWednesday As System.Windows.Forms.Label
    Friend WithEvents nudOvertimeMultiplier_Thu As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Thu As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Thu As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Thu As System.Windows.Forms.Label
    Friend WithEvents lblThursday As System.Windows.Forms.Label
    Friend WithEvents nudOvertimeMultiplier_Fri As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Fri As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Fri As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Fri As System.Windows.Forms.Label
    Friend WithEvents lblFriday As System.Windows.Forms.Label
    Friend WithEvents nudOvertimeMultiplier_Sat As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime_Sat As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRegularHours_Sat As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDate_Sat As System.Windows.Forms.Label
    Friend WithEvents lblSaturday As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents picCalendar As System.Windows.Forms.PictureBox
End Class
