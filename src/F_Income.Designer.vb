Partial Class F_Income
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Income))
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.chdrDay = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.grpIncomeType = New System.Windows.Forms.GroupBox()
        Me.rdoPassive = New System.Windows.Forms.RadioButton()
        Me.rdoPortfolio = New System.Windows.Forms.RadioButton()
        Me.rdoEarned = New System.Windows.Forms.RadioButton()
        Me.grpPaychecks = New System.Windows.Forms.GroupBox()
        Me.rdoAmountIsUnpredictable = New System.Windows.Forms.RadioButton()
        Me.rdoHourly = New System.Windows.Forms.RadioButton()
        Me.rdoSalary = New System.Windows.Forms.RadioButton()
        Me.grpNormalCheckAmount = New System.Windows.Forms.GroupBox()
        Me.lblNormAmount = New System.Windows.Forms.Label()
        Me.txtNormalSalaryAmount = New System.Windows.Forms.TextBox()
        Me.grpWorkSchedule = New System.Windows.Forms.GroupBox()
        Me.txtWeeklyHours = New System.Windows.Forms.TextBox()
        Me.lblHours = New System.Windows.Forms.Label()
        Me.chkHourly_Wed = New System.Windows.Forms.CheckBox()
        Me.nudHours_Wed = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Sat = New System.Windows.Forms.CheckBox()
        Me.nudHours_Sat = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Fri = New System.Windows.Forms.CheckBox()
        Me.nudHours_Fri = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Thu = New System.Windows.Forms.CheckBox()
        Me.nudHours_Thu = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Tue = New System.Windows.Forms.CheckBox()
        Me.nudHours_Tue = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Mon = New System.Windows.Forms.CheckBox()
        Me.nudHours_Mon = New System.Windows.Forms.NumericUpDown()
        Me.chkHourly_Sun = New System.Windows.Forms.CheckBox()
        Me.nudHours_Sun = New System.Windows.Forms.NumericUpDown()
        Me.grpPayPeriods = New System.Windows.Forms.GroupBox()
        Me.cmbPayPeriods = New System.Windows.Forms.ComboBox()
        Me.grpDailyPayPeriods = New System.Windows.Forms.GroupBox()
        Me.rdoDailyEveryNDays = New System.Windows.Forms.RadioButton()
        Me.rdoDailyOccursOnDaily = New System.Windows.Forms.RadioButton()
        Me.chkDailySaturday = New System.Windows.Forms.CheckBox()
        Me.chkDailyFriday = New System.Windows.Forms.CheckBox()
        Me.chkDailyThursday = New System.Windows.Forms.CheckBox()
        Me.chkDailyWednesday = New System.Windows.Forms.CheckBox()
        Me.chkDailyTuesday = New System.Windows.Forms.CheckBox()
        Me.chkDailyMonday = New System.Windows.Forms.CheckBox()
        Me.chkDailySunday = New System.Windows.Forms.CheckBox()
        Me.lblDailyDays = New System.Windows.Forms.Label()
        Me.nudDailyEveryNDays = New System.Windows.Forms.NumericUpDown()
        Me.grpWeeklyPayPeriods = New System.Windows.Forms.GroupBox()
        Me.rdoWeeklySaturday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklyFriday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklyThursday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklyWednesday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklyTuesday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklyMonday = New System.Windows.Forms.RadioButton()
        Me.rdoWeeklySunday = New System.Windows.Forms.RadioButton()
        Me.lblWeeklyOn = New System.Windows.Forms.Label()
        Me.lblWeeklyWeeks = New System.Windows.Forms.Label()
        Me.nudWeeklyEveryNWeeks = New System.Windows.Forms.NumericUpDown()
        Me.lblWeeklyEndEvery = New System.Windows.Forms.Label()
        Me.grpMonthlyDaysPayPeriods = New System.Windows.Forms.GroupBox()
        Me.chkLast = New System.Windows.Forms.CheckBox()
        Me.chk28th = New System.Windows.Forms.CheckBox()
        Me.chk27th = New System.Windows.Forms.CheckBox()
        Me.chk26th = New System.Windows.Forms.CheckBox()
        Me.chk25th = New System.Windows.Forms.CheckBox()
        Me.chk24th = New System.Windows.Forms.CheckBox()
        Me.chk23rd = New System.Windows.Forms.CheckBox()
        Me.chk22nd = New System.Windows.Forms.CheckBox()
        Me.chk21st = New System.Windows.Forms.CheckBox()
        Me.chk20th = New System.Windows.Forms.CheckBox()
        Me.chk19th = New System.Windows.Forms.CheckBox()
        Me.chk18th = New System.Windows.Forms.CheckBox()
        Me.chk17th = New System.Windows.Forms.CheckBox()
        Me.chk16th = New System.Windows.Forms.CheckBox()
        Me.chk15th = New System.Windows.Forms.CheckBox()
        Me.chk14th = New System.Windows.Forms.CheckBox()
        Me.chk13th = New System.Windows.Forms.CheckBox()
        Me.chk12th = New System.Windows.Forms.CheckBox()
        Me.chk11th = New System.Windows.Forms.CheckBox()
        Me.chk10th = New System.Windows.Forms.CheckBox()
        Me.chk9th = New System.Windows.Forms.CheckBox()
        Me.chk8th = New System.Windows.Forms.CheckBox()
        Me.chk7th = New System.Windows.Forms.CheckBox()
        Me.chk6th = New System.Windows.Forms.CheckBox()
        Me.chk5th = New System.Windows.Forms.CheckBox()
        Me.chk4th = New System.Windows.Forms.CheckBox()
        Me.chk3rd = New System.Windows.Forms.CheckBox()
        Me.chk2nd = New System.Windows.Forms.CheckBox()
        Me.chk1st = New System.Windows.Forms.CheckBox()
        Me.grpMonthlyWorkdayPayPeriods = New System.Windows.Forms.GroupBox()
        Me.cmbMonthlyWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonthlyWorkdayEndOn = New System.Windows.Forms.Label()
        Me.lblMonthlyWorkdayWorkday = New System.Windows.Forms.Label()
        Me.grpMonthlyWeekdayPayPeriods = New System.Windows.Forms.GroupBox()
        Me.cmbMonthlyDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.cmbMonthlyWeekInTheMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonthlyWeekdayEndOn = New System.Windows.Forms.Label()
        Me.grpMonthlyPayPeriodsEnd = New System.Windows.Forms.GroupBox()
        Me.chkMonthlyDecember = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyNovember = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyOctober = New System.Windows.Forms.CheckBox()
        Me.chkMonthlySeptember = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyAugust = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyJuly = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyJune = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyMay = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyApril = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyMarch = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyFebruary = New System.Windows.Forms.CheckBox()
        Me.chkMonthlyJanuary = New System.Windows.Forms.CheckBox()
        Me.rdoPayPeriodsInSpecificMonths = New System.Windows.Forms.RadioButton()
        Me.rdoMonthlyEveryMMonths = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudMonthlyEveryMMonths = New System.Windows.Forms.NumericUpDown()
        Me.grpYearlyPayPeriodsEnd = New System.Windows.Forms.GroupBox()
        Me.cmbYearlyDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.lblYearlyWorkdayInTheMonth = New System.Windows.Forms.Label()
        Me.lblYearlyDayInTheMonth = New System.Windows.Forms.Label()
        Me.cmbYearlyWeekInTheMonth = New System.Windows.Forms.ComboBox()
        Me.cmbYearlyWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.cmbYearlyDayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoYearlyWeekdayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.rdoYearlyWorkdayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.rdoYearlyDayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.lblOnThe = New System.Windows.Forms.Label()
        Me.lblYearlyEvery = New System.Windows.Forms.Label()
        Me.lblYearlyYears = New System.Windows.Forms.Label()
        Me.nudYearlyEveryYYears = New System.Windows.Forms.NumericUpDown()
        Me.cmbYearlyMonth = New System.Windows.Forms.ComboBox()
        Me.lblYearlyIn = New System.Windows.Forms.Label()
        Me.grpPayPeriodStart = New System.Windows.Forms.GroupBox()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpIncomeLifespan = New System.Windows.Forms.GroupBox()
        Me.dtpStopDate = New System.Windows.Forms.DateTimePicker()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.nudOccursNTimes = New System.Windows.Forms.NumericUpDown()
        Me.rdoOccursNTimes = New System.Windows.Forms.RadioButton()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.grpPaydays = New System.Windows.Forms.GroupBox()
        Me.pnlPaydayDelays = New System.Windows.Forms.Panel()
        Me.rdoBusiness = New System.Windows.Forms.RadioButton()
        Me.rdoCalendar = New System.Windows.Forms.RadioButton()
        Me.lblDelayedAfterPayPeriod = New System.Windows.Forms.Label()
        Me.nudPaycheckDelay = New System.Windows.Forms.NumericUpDown()
        Me.rdoPaydaysAreDelayed = New System.Windows.Forms.RadioButton()
        Me.rdoLastDayOfPayPeriod = New System.Windows.Forms.RadioButton()
        Me.grpPaydayHolidays = New System.Windows.Forms.GroupBox()
        Me.picSelectAllPayHolidays = New System.Windows.Forms.PictureBox()
        Me.picUnselectAllPayHolidays = New System.Windows.Forms.PictureBox()
        Me.picEditPayHolidays = New System.Windows.Forms.PictureBox()
        Me.clbHolidays = New System.Windows.Forms.CheckedListBox()
        Me.grpPaydaysOnWeekends = New System.Windows.Forms.GroupBox()
        Me.cmbOccursOnWeekend = New System.Windows.Forms.ComboBox()
        Me.lblHappenOn = New System.Windows.Forms.Label()
        Me.grpUnpaidHolidays = New System.Windows.Forms.GroupBox()
        Me.picSelectAllUnpaidHolidays = New System.Windows.Forms.PictureBox()
        Me.picUnselectAllUnpaidHolidays = New System.Windows.Forms.PictureBox()
        Me.picEditUnpaidHolidays = New System.Windows.Forms.PictureBox()
        Me.clbUnpaidHolidays = New System.Windows.Forms.CheckedListBox()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCalcNet = New System.Windows.Forms.PictureBox()
        Me.grpNetHourlyPay = New System.Windows.Forms.GroupBox()
        Me.txtNetHourlyRate = New System.Windows.Forms.TextBox()
        Me.lblNameColumn = New System.Windows.Forms.Label()
        Me.lblNetReceiptColumn = New System.Windows.Forms.Label()
        Me.lblPayPeriodsColumn = New System.Windows.Forms.Label()
        Me.lblPaydaysColumn = New System.Windows.Forms.Label()
        Me.grpIncomeType.SuspendLayout()
        Me.grpPaychecks.SuspendLayout()
        Me.grpNormalCheckAmount.SuspendLayout()
        Me.grpWorkSchedule.SuspendLayout()
        CType(Me.nudHours_Wed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Sat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Fri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Thu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Tue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHours_Sun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPayPeriods.SuspendLayout()
        Me.grpDailyPayPeriods.SuspendLayout()
        CType(Me.nudDailyEveryNDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWeeklyPayPeriods.SuspendLayout()
        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMonthlyDaysPayPeriods.SuspendLayout()
        Me.grpMonthlyWorkdayPayPeriods.SuspendLayout()
        Me.grpMonthlyWeekdayPayPeriods.SuspendLayout()
        Me.grpMonthlyPayPeriodsEnd.SuspendLayout()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpYearlyPayPeriodsEnd.SuspendLayout()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPayPeriodStart.SuspendLayout()
        Me.grpIncomeLifespan.SuspendLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaydays.SuspendLayout()
        Me.pnlPaydayDelays.SuspendLayout()
        CType(Me.nudPaycheckDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaydayHolidays.SuspendLayout()
        CType(Me.picSelectAllPayHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnselectAllPayHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditPayHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaydaysOnWeekends.SuspendLayout()
        Me.grpUnpaidHolidays.SuspendLayout()
        CType(Me.picSelectAllUnpaidHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnselectAllUnpaidHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditUnpaidHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalcNet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNetHourlyPay.SuspendLayout()
        Me.SuspendLayout()
        'txtName
        Me.txtName.Location = New System.Drawing.Point(56, 34)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(229, 20)
        Me.txtName.TabIndex = 0
        'lblName
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(15, 37)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 11
        Me.lblName.Text = "Name"
        'btnAgain
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(882, 546)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(134, 24)
        Me.btnAgain.TabIndex = 19
        Me.btnAgain.Text = "Save && Add Another"
        Me.btnAgain.UseVisualStyleBackColor = False
        'btnDone
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.Location = New System.Drawing.Point(1022, 546)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(88, 24)
        Me.btnDone.TabIndex = 20
        Me.btnDone.Text = "Save && Exit"
        Me.btnDone.UseVisualStyleBackColor = False
        'chdrDay
        Me.chdrDay.Text = "Day"
        Me.chdrDay.Width = 40
        'ColumnHeader1
        Me.ColumnHeader1.Text = "Day"
        Me.ColumnHeader1.Width = 40
        'ColumnHeader2
        Me.ColumnHeader2.Text = "Day"
        Me.ColumnHeader2.Width = 40
        'ColumnHeader3
        Me.ColumnHeader3.Text = "Day"
        Me.ColumnHeader3.Width = 40
        'ColumnHeader4
        Me.ColumnHeader4.Text = "Day"
        Me.ColumnHeader4.Width = 40
        'grpIncomeType
        Me.grpIncomeType.Controls.Add(Me.rdoPassive)
        Me.grpIncomeType.Controls.Add(Me.rdoPortfolio)
        Me.grpIncomeType.Controls.Add(Me.rdoEarned)
        Me.grpIncomeType.Location = New System.Drawing.Point(18, 63)
        Me.grpIncomeType.Name = "grpIncomeType"
        Me.grpIncomeType.Size = New System.Drawing.Size(267, 92)
        Me.grpIncomeType.TabIndex = 1
        Me.grpIncomeType.TabStop = False
        Me.grpIncomeType.Text = "  Type  "
        'rdoPassive
        Me.rdoPassive.AutoSize = True
        Me.rdoPassive.Location = New System.Drawing.Point(17, 65)
        Me.rdoPassive.Name = "rdoPassive"
        Me.rdoPassive.Size = New System.Drawing.Size(108, 17)
        Me.rdoPassive.TabIndex = 2
        Me.rdoPassive.Text = "Passive (inactive)"
        Me.rdoPassive.UseVisualStyleBackColor = True
        'rdoPortfolio
        Me.rdoPortfolio.AutoSize = True
        Me.rdoPortfolio.Location = New System.Drawing.Point(17, 42)
        Me.rdoPortfolio.Name = "rdoPortfolio"
        Me.rdoPortfolio.Size = New System.Drawing.Size(136, 17)
        Me.rdoPortfolio.TabIndex = 1
        Me.rdoPortfolio.Text = "Portfolio (unpredictable)"
        Me.rdoPortfolio.UseVisualStyleBackColor = True
        'rdoEarned
        Me.rdoEarned.AutoSize = True
        Me.rdoEarned.Location = New System.Drawing.Point(17, 19)
        Me.rdoEarned.Name = "rdoEarned"
        Me.rdoEarned.Size = New System.Drawing.Size(97, 17)
        Me.rdoEarned.TabIndex = 0
        Me.rdoEarned.Text = "Active (earned)"
        Me.rdoEarned.UseVisualStyleBackColor = True
        'grpPaychecks
        Me.grpPaychecks.Controls.Add(Me.rdoAmountIsUnpredictable)
        Me.grpPaychecks.Controls.Add(Me.rdoHourly)
        Me.grpPaychecks.Controls.Add(Me.rdoSalary)
        Me.grpPaychecks.Location = New System.Drawing.Point(18, 161)
        Me.grpPaychecks.Name = "grpPaychecks"
        Me.grpPaychecks.Size = New System.Drawing.Size(267, 107)
        Me.grpPaychecks.TabIndex = 3
        Me.grpPaychecks.TabStop = False
        Me.grpPaychecks.Text = "  Check amounts  "
        'rdoAmountIsUnpredictable
        Me.rdoAmountIsUnpredictable.AutoSize = True
        Me.rdoAmountIsUnpredictable.Checked = True
        Me.rdoAmountIsUnpredictable.Location = New System.Drawing.Point(17, 73)
        Me.rdoAmountIsUnpredictable.Name = "rdoAmountIsUnpredictable"
        Me.rdoAmountIsUnpredictable.Size = New System.Drawing.Size(91, 17)
        Me.rdoAmountIsUnpredictable.TabIndex = 2
        Me.rdoAmountIsUnpredictable.TabStop = True
        Me.rdoAmountIsUnpredictable.Text = "Unpredictable"
        Me.rdoAmountIsUnpredictable.UseVisualStyleBackColor = True
        'rdoHourly
        Me.rdoHourly.AutoSize = True
        Me.rdoHourly.Location = New System.Drawing.Point(17, 50)
        Me.rdoHourly.Name = "rdoHourly"
        Me.rdoHourly.Size = New System.Drawing.Size(241, 17)
        Me.rdoHourly.TabIndex = 1
        Me.rdoHourly.Text = "Based on time worked during each pay period"
        Me.rdoHourly.UseVisualStyleBackColor = True
        'rdoSalary
        Me.rdoSalary.AutoSize = True
        Me.rdoSalary.Location = New System.Drawing.Point(17, 27)
        Me.rdoSalary.Name = "rdoSalary"
        Me.rdoSalary.Size = New System.Drawing.Size(196, 17)
        Me.rdoSalary.TabIndex = 0
        Me.rdoSalary.Text = "Always the same, or nearly the same"
        Me.rdoSalary.UseVisualStyleBackColor = True
        'grpNormalCheckAmount
        Me.grpNormalCheckAmount.BackColor = System.Drawing.Color.Transparent
        Me.grpNormalCheckAmount.Controls.Add(Me.lblNormAmount)
        Me.grpNormalCheckAmount.Controls.Add(Me.txtNormalSalaryAmount)
        Me.grpNormalCheckAmount.Location = New System.Drawing.Point(291, 28)
        Me.grpNormalCheckAmount.Name = "grpNormalCheckAmount"
        Me.grpNormalCheckAmount.Size = New System.Drawing.Size(267, 58)
        Me.grpNormalCheckAmount.TabIndex = 4
        Me.grpNormalCheckAmount.TabStop = False
        Me.grpNormalCheckAmount.Text = "  Deposits  "
        Me.grpNormalCheckAmount.Visible = False
        'lblNormAmount
        Me.lblNormAmount.AutoSize = True
        Me.lblNormAmount.Location = New System.Drawing.Point(17, 27)
        Me.lblNormAmount.Name = "lblNormAmount"
        Me.lblNormAmount.Size = New System.Drawing.Size(126, 13)
        Me.lblNormAmount.TabIndex = 1
        Me.lblNormAmount.Text = "Lowest expected amount"
        'txtNormalSalaryAmount
        Me.txtNormalSalaryAmount.Location = New System.Drawing.Point(171, 24)
        Me.txtNormalSalaryAmount.Name = "txtNormalSalaryAmount"
        Me.txtNormalSalaryAmount.Size = New System.Drawing.Size(80, 20)
        Me.txtNormalSalaryAmount.TabIndex = 0
        Me.txtNormalSalaryAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'grpWorkSchedule
        Me.grpWorkSchedule.Controls.Add(Me.txtWeeklyHours)
        Me.grpWorkSchedule.Controls.Add(Me.lblHours)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Wed)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Wed)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Sat)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Sat)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Fri)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Fri)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Thu)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Thu)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Tue)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Tue)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Mon)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Mon)
        Me.grpWorkSchedule.Controls.Add(Me.chkHourly_Sun)
        Me.grpWorkSchedule.Controls.Add(Me.nudHours_Sun)
        Me.grpWorkSchedule.Location = New System.Drawing.Point(291, 156)
        Me.grpWorkSchedule.Name = "grpWorkSchedule"
        Me.grpWorkSchedule.Size = New System.Drawing.Size(267, 135)
        Me.grpWorkSchedule.TabIndex = 6
        Me.grpWorkSchedule.TabStop = False
        Me.grpWorkSchedule.Text = "  Hours normally worked each week  "
        Me.grpWorkSchedule.Visible = False
        'txtWeeklyHours
        Me.txtWeeklyHours.Location = New System.Drawing.Point(197, 98)
        Me.txtWeeklyHours.Name = "txtWeeklyHours"
        Me.txtWeeklyHours.ReadOnly = True
        Me.txtWeeklyHours.Size = New System.Drawing.Size(54, 20)
        Me.txtWeeklyHours.TabIndex = 69
        Me.txtWeeklyHours.TabStop = False
        Me.txtWeeklyHours.Text = "40.00"
        Me.txtWeeklyHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblHours
        Me.lblHours.AutoSize = True
        Me.lblHours.Location = New System.Drawing.Point(141, 101)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.Size = New System.Drawing.Size(35, 13)
        Me.lblHours.TabIndex = 68
        Me.lblHours.Text = "Hours"
        'chkHourly_Wed
        Me.chkHourly_Wed.AutoSize = True
        Me.chkHourly_Wed.Checked = True
        Me.chkHourly_Wed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHourly_Wed.Location = New System.Drawing.Point(17, 100)
        Me.chkHourly_Wed.Name = "chkHourly_Wed"
        Me.chkHourly_Wed.Size = New System.Drawing.Size(49, 17)
        Me.chkHourly_Wed.TabIndex = 6
        Me.chkHourly_Wed.Text = "Wed"
        Me.chkHourly_Wed.UseVisualStyleBackColor = True
        'nudHours_Wed
        Me.nudHours_Wed.DecimalPlaces = 2
        Me.nudHours_Wed.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Wed.Location = New System.Drawing.Point(74, 99)
        Me.nudHours_Wed.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Wed.Name = "nudHours_Wed"
        Me.nudHours_Wed.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Wed.TabIndex = 7
        Me.nudHours_Wed.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'chkHourly_Sat
        Me.chkHourly_Sat.AutoSize = True
        Me.chkHourly_Sat.Location = New System.Drawing.Point(144, 75)
        Me.chkHourly_Sat.Name = "chkHourly_Sat"
        Me.chkHourly_Sat.Size = New System.Drawing.Size(42, 17)
        Me.chkHourly_Sat.TabIndex = 12
        Me.chkHourly_Sat.Text = "Sat"
        Me.chkHourly_Sat.UseVisualStyleBackColor = True
        'nudHours_Sat
        Me.nudHours_Sat.DecimalPlaces = 2
        Me.nudHours_Sat.Enabled = False
        Me.nudHours_Sat.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Sat.Location = New System.Drawing.Point(197, 74)
        Me.nudHours_Sat.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Sat.Name = "nudHours_Sat"
        Me.nudHours_Sat.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Sat.TabIndex = 13
        'chkHourly_Fri
        Me.chkHourly_Fri.AutoSize = True
        Me.chkHourly_Fri.Checked = True
        Me.chkHourly_Fri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHourly_Fri.Location = New System.Drawing.Point(144, 50)
        Me.chkHourly_Fri.Name = "chkHourly_Fri"
        Me.chkHourly_Fri.Size = New System.Drawing.Size(37, 17)
        Me.chkHourly_Fri.TabIndex = 10
        Me.chkHourly_Fri.Text = "Fri"
        Me.chkHourly_Fri.UseVisualStyleBackColor = True
        'nudHours_Fri
        Me.nudHours_Fri.DecimalPlaces = 2
        Me.nudHours_Fri.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Fri.Location = New System.Drawing.Point(197, 49)
        Me.nudHours_Fri.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Fri.Name = "nudHours_Fri"
        Me.nudHours_Fri.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Fri.TabIndex = 11
        Me.nudHours_Fri.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'chkHourly_Thu
        Me.chkHourly_Thu.AutoSize = True
        Me.chkHourly_Thu.Checked = True
        Me.chkHourly_Thu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHourly_Thu.Location = New System.Drawing.Point(144, 27)
        Me.chkHourly_Thu.Name = "chkHourly_Thu"
        Me.chkHourly_Thu.Size = New System.Drawing.Size(45, 17)
        Me.chkHourly_Thu.TabIndex = 8
        Me.chkHourly_Thu.Text = "Thu"
        Me.chkHourly_Thu.UseVisualStyleBackColor = True
        'nudHours_Thu
        Me.nudHours_Thu.DecimalPlaces = 2
        Me.nudHours_Thu.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Thu.Location = New System.Drawing.Point(197, 26)
        Me.nudHours_Thu.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Thu.Name = "nudHours_Thu"
        Me.nudHours_Thu.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Thu.TabIndex = 9
        Me.nudHours_Thu.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'chkHourly_Tue
        Me.chkHourly_Tue.AutoSize = True
        Me.chkHourly_Tue.Checked = True
        Me.chkHourly_Tue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHourly_Tue.Location = New System.Drawing.Point(17, 75)
        Me.chkHourly_Tue.Name = "chkHourly_Tue"
        Me.chkHourly_Tue.Size = New System.Drawing.Size(45, 17)
        Me.chkHourly_Tue.TabIndex = 4
        Me.chkHourly_Tue.Text = "Tue"
        Me.chkHourly_Tue.UseVisualStyleBackColor = True
        'nudHours_Tue
        Me.nudHours_Tue.DecimalPlaces = 2
        Me.nudHours_Tue.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Tue.Location = New System.Drawing.Point(74, 74)
        Me.nudHours_Tue.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Tue.Name = "nudHours_Tue"
        Me.nudHours_Tue.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Tue.TabIndex = 5
        Me.nudHours_Tue.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'chkHourly_Mon
        Me.chkHourly_Mon.AutoSize = True
        Me.chkHourly_Mon.Checked = True
        Me.chkHourly_Mon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHourly_Mon.Location = New System.Drawing.Point(17, 50)
        Me.chkHourly_Mon.Name = "chkHourly_Mon"
        Me.chkHourly_Mon.Size = New System.Drawing.Size(47, 17)
        Me.chkHourly_Mon.TabIndex = 2
        Me.chkHourly_Mon.Text = "Mon"
        Me.chkHourly_Mon.UseVisualStyleBackColor = True
        'nudHours_Mon
        Me.nudHours_Mon.DecimalPlaces = 2
        Me.nudHours_Mon.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Mon.Location = New System.Drawing.Point(74, 49)
        Me.nudHours_Mon.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Mon.Name = "nudHours_Mon"
        Me.nudHours_Mon.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Mon.TabIndex = 3
        Me.nudHours_Mon.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'chkHourly_Sun
        Me.chkHourly_Sun.AutoSize = True
        Me.chkHourly_Sun.Location = New System.Drawing.Point(17, 27)
        Me.chkHourly_Sun.Name = "chkHourly_Sun"
        Me.chkHourly_Sun.Size = New System.Drawing.Size(45, 17)
        Me.chkHourly_Sun.TabIndex = 0
        Me.chkHourly_Sun.Text = "Sun"
        Me.chkHourly_Sun.UseVisualStyleBackColor = True
        'nudHours_Sun
        Me.nudHours_Sun.DecimalPlaces = 2
        Me.nudHours_Sun.Enabled = False
        Me.nudHours_Sun.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudHours_Sun.Location = New System.Drawing.Point(74, 26)
        Me.nudHours_Sun.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours_Sun.Name = "nudHours_Sun"
        Me.nudHours_Sun.Size = New System.Drawing.Size(54, 20)
        Me.nudHours_Sun.TabIndex = 1
        'grpPayPeriods
        Me.grpPayPeriods.Controls.Add(Me.cmbPayPeriods)
        Me.grpPayPeriods.Location = New System.Drawing.Point(564, 28)
        Me.grpPayPeriods.Name = "grpPayPeriods"
        Me.grpPayPeriods.Size = New System.Drawing.Size(267, 64)
        Me.grpPayPeriods.TabIndex = 8
        Me.grpPayPeriods.TabStop = False
        Me.grpPayPeriods.Text = "  Pay periods end  "
        Me.grpPayPeriods.Visible = False
        'cmbPayPeriods
        Me.cmbPayPeriods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayPeriods.FormattingEnabled = True
        Me.cmbPayPeriods.Location = New System.Drawing.Point(17, 27)
        Me.cmbPayPeriods.Name = "cmbPayPeriods"
        Me.cmbPayPeriods.Size = New System.Drawing.Size(232, 21)
        Me.cmbPayPeriods.TabIndex = 0
        'grpDailyPayPeriods
        Me.grpDailyPayPeriods.Controls.Add(Me.rdoDailyEveryNDays)
        Me.grpDailyPayPeriods.Controls.Add(Me.rdoDailyOccursOnDaily)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailySaturday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailyFriday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailyThursday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailyWednesday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailyTuesday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailyMonday)
        Me.grpDailyPayPeriods.Controls.Add(Me.chkDailySunday)
        Me.grpDailyPayPeriods.Controls.Add(Me.lblDailyDays)
        Me.grpDailyPayPeriods.Controls.Add(Me.nudDailyEveryNDays)
        Me.grpDailyPayPeriods.Location = New System.Drawing.Point(837, 441)
        Me.grpDailyPayPeriods.Name = "grpDailyPayPeriods"
        Me.grpDailyPayPeriods.Size = New System.Drawing.Size(267, 226)
        Me.grpDailyPayPeriods.TabIndex = 9
        Me.grpDailyPayPeriods.TabStop = False
        Me.grpDailyPayPeriods.Text = "  Daily pay periods  "
        Me.grpDailyPayPeriods.Visible = False
        'rdoDailyEveryNDays
        Me.rdoDailyEveryNDays.AutoSize = True
        Me.rdoDailyEveryNDays.Checked = True
        Me.rdoDailyEveryNDays.Location = New System.Drawing.Point(20, 25)
        Me.rdoDailyEveryNDays.Name = "rdoDailyEveryNDays"
        Me.rdoDailyEveryNDays.Size = New System.Drawing.Size(72, 17)
        Me.rdoDailyEveryNDays.TabIndex = 0
        Me.rdoDailyEveryNDays.TabStop = True
        Me.rdoDailyEveryNDays.Text = "end every"
        Me.rdoDailyEveryNDays.UseVisualStyleBackColor = True
        'rdoDailyOccursOnDaily
        Me.rdoDailyOccursOnDaily.AutoSize = True
        Me.rdoDailyOccursOnDaily.Location = New System.Drawing.Point(20, 55)
        Me.rdoDailyOccursOnDaily.Name = "rdoDailyOccursOnDaily"
        Me.rdoDailyOccursOnDaily.Size = New System.Drawing.Size(76, 17)
        Me.rdoDailyOccursOnDaily.TabIndex = 2
        Me.rdoDailyOccursOnDaily.Text = "happen on"
        Me.rdoDailyOccursOnDaily.UseVisualStyleBackColor = True
        'chkDailySaturday
        Me.chkDailySaturday.AutoSize = True
        Me.chkDailySaturday.Location = New System.Drawing.Point(100, 194)
        Me.chkDailySaturday.Name = "chkDailySaturday"
        Me.chkDailySaturday.Size = New System.Drawing.Size(68, 17)
        Me.chkDailySaturday.TabIndex = 9
        Me.chkDailySaturday.Text = "Saturday"
        Me.chkDailySaturday.UseVisualStyleBackColor = True
        'chkDailyFriday
        Me.chkDailyFriday.AutoSize = True
        Me.chkDailyFriday.Location = New System.Drawing.Point(100, 171)
        Me.chkDailyFriday.Name = "chkDailyFriday"
        Me.chkDailyFriday.Size = New System.Drawing.Size(54, 17)
        Me.chkDailyFriday.TabIndex = 8
        Me.chkDailyFriday.Text = "Friday"
        Me.chkDailyFriday.UseVisualStyleBackColor = True
        'chkDailyThursday
        Me.chkDailyThursday.AutoSize = True
        Me.chkDailyThursday.Location = New System.Drawing.Point(100, 148)
        Me.chkDailyThursday.Name = "chkDailyThursday"
        Me.chkDailyThursday.Size = New System.Drawing.Size(70, 17)
        Me.chkDailyThursday.TabIndex = 7
        Me.chkDailyThursday.Text = "Thursday"
        Me.chkDailyThursday.UseVisualStyleBackColor = True
        'chkDailyWednesday
        Me.chkDailyWednesday.AutoSize = True
        Me.chkDailyWednesday.Location = New System.Drawing.Point(100, 125)
        Me.chkDailyWednesday.Name = "chkDailyWednesday"
        Me.chkDailyWednesday.Size = New System.Drawing.Size(83, 17)
        Me.chkDailyWednesday.TabIndex = 6
        Me.chkDailyWednesday.Text = "Wednesday"
        Me.chkDailyWednesday.UseVisualStyleBackColor = True
        'chkDailyTuesday
        Me.chkDailyTuesday.AutoSize = True
        Me.chkDailyTuesday.Location = New System.Drawing.Point(100, 102)
        Me.chkDailyTuesday.Name = "chkDailyTuesday"
        Me.chkDailyTuesday.Size = New System.Drawing.Size(67, 17)
        Me.chkDailyTuesday.TabIndex = 5
        Me.chkDailyTuesday.Text = "Tuesday"
        Me.chkDailyTuesday.UseVisualStyleBackColor = True
        'chkDailyMonday
        Me.chkDailyMonday.AutoSize = True
        Me.chkDailyMonday.Location = New System.Drawing.Point(100, 79)
        Me.chkDailyMonday.Name = "chkDailyMonday"
        Me.chkDailyMonday.Size = New System.Drawing.Size(64, 17)
        Me.chkDailyMonday.TabIndex = 4
        Me.chkDailyMonday.Text = "Monday"
        Me.chkDailyMonday.UseVisualStyleBackColor = True
        'chkDailySunday
        Me.chkDailySunday.AutoSize = True
        Me.chkDailySunday.Location = New System.Drawing.Point(100, 56)
        Me.chkDailySunday.Name = "chkDailySunday"
        Me.chkDailySunday.Size = New System.Drawing.Size(62, 17)
        Me.chkDailySunday.TabIndex = 3
        Me.chkDailySunday.Text = "Sunday"
        Me.chkDailySunday.UseVisualStyleBackColor = True
        'lblDailyDays
        Me.lblDailyDays.AutoSize = True
        Me.lblDailyDays.Location = New System.Drawing.Point(160, 27)
        Me.lblDailyDays.Name = "lblDailyDays"
        Me.lblDailyDays.Size = New System.Drawing.Size(35, 13)
        Me.lblDailyDays.TabIndex = 28
        Me.lblDailyDays.Text = "day(s)"
        'nudDailyEveryNDays
        Me.nudDailyEveryNDays.Location = New System.Drawing.Point(100, 25)
        Me.nudDailyEveryNDays.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDailyEveryNDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDailyEveryNDays.Name = "nudDailyEveryNDays"
        Me.nudDailyEveryNDays.Size = New System.Drawing.Size(54, 20)
        Me.nudDailyEveryNDays.TabIndex = 1
        Me.nudDailyEveryNDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'grpWeeklyPayPeriods
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklySaturday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklyFriday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklyThursday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklyWednesday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklyTuesday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklyMonday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.rdoWeeklySunday)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.lblWeeklyOn)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.lblWeeklyWeeks)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.nudWeeklyEveryNWeeks)
        Me.grpWeeklyPayPeriods.Controls.Add(Me.lblWeeklyEndEvery)
        Me.grpWeeklyPayPeriods.Location = New System.Drawing.Point(564, 98)
        Me.grpWeeklyPayPeriods.Name = "grpWeeklyPayPeriods"
        Me.grpWeeklyPayPeriods.Size = New System.Drawing.Size(267, 222)
        Me.grpWeeklyPayPeriods.TabIndex = 10
        Me.grpWeeklyPayPeriods.TabStop = False
        Me.grpWeeklyPayPeriods.Text = "  Weekly pay periods  "
        Me.grpWeeklyPayPeriods.Visible = False
        'rdoWeeklySaturday
        Me.rdoWeeklySaturday.AutoSize = True
        Me.rdoWeeklySaturday.Location = New System.Drawing.Point(76, 191)
        Me.rdoWeeklySaturday.Name = "rdoWeeklySaturday"
        Me.rdoWeeklySaturday.Size = New System.Drawing.Size(67, 17)
        Me.rdoWeeklySaturday.TabIndex = 7
        Me.rdoWeeklySaturday.Text = "Saturday"
        Me.rdoWeeklySaturday.UseVisualStyleBackColor = True
        'rdoWeeklyFriday
        Me.rdoWeeklyFriday.AutoSize = True
        Me.rdoWeeklyFriday.Location = New System.Drawing.Point(76, 168)
        Me.rdoWeeklyFriday.Name = "rdoWeeklyFriday"
        Me.rdoWeeklyFriday.Size = New System.Drawing.Size(53, 17)
        Me.rdoWeeklyFriday.TabIndex = 6
        Me.rdoWeeklyFriday.Text = "Friday"
        Me.rdoWeeklyFriday.UseVisualStyleBackColor = True
        'rdoWeeklyThursday
        Me.rdoWeeklyThursday.AutoSize = True
        Me.rdoWeeklyThursday.Location = New System.Drawing.Point(76, 145)
        Me.rdoWeeklyThursday.Name = "rdoWeeklyThursday"
        Me.rdoWeeklyThursday.Size = New System.Drawing.Size(69, 17)
        Me.rdoWeeklyThursday.TabIndex = 5
        Me.rdoWeeklyThursday.Text = "Thursday"
        Me.rdoWeeklyThursday.UseVisualStyleBackColor = True
        'rdoWeeklyWednesday
        Me.rdoWeeklyWednesday.AutoSize = True
        Me.rdoWeeklyWednesday.Location = New System.Drawing.Point(76, 122)
        Me.rdoWeeklyWednesday.Name = "rdoWeeklyWednesday"
        Me.rdoWeeklyWednesday.Size = New System.Drawing.Size(82, 17)
        Me.rdoWeeklyWednesday.TabIndex = 4
        Me.rdoWeeklyWednesday.Text = "Wednesday"
        Me.rdoWeeklyWednesday.UseVisualStyleBackColor = True
        'rdoWeeklyTuesday
        Me.rdoWeeklyTuesday.AutoSize = True
        Me.rdoWeeklyTuesday.Location = New System.Drawing.Point(76, 99)
        Me.rdoWeeklyTuesday.Name = "rdoWeeklyTuesday"
        Me.rdoWeeklyTuesday.Size = New System.Drawing.Size(66, 17)
        Me.rdoWeeklyTuesday.TabIndex = 3
        Me.rdoWeeklyTuesday.Text = "Tuesday"
        Me.rdoWeeklyTuesday.UseVisualStyleBackColor = True
        'rdoWeeklyMonday
        Me.rdoWeeklyMonday.AutoSize = True
        Me.rdoWeeklyMonday.Location = New System.Drawing.Point(76, 76)
        Me.rdoWeeklyMonday.Name = "rdoWeeklyMonday"
        Me.rdoWeeklyMonday.Size = New System.Drawing.Size(63, 17)
        Me.rdoWeeklyMonday.TabIndex = 2
        Me.rdoWeeklyMonday.Text = "Monday"
        Me.rdoWeeklyMonday.UseVisualStyleBackColor = True
        'rdoWeeklySunday
        Me.rdoWeeklySunday.AutoSize = True
        Me.rdoWeeklySunday.Checked = True
        Me.rdoWeeklySunday.Location = New System.Drawing.Point(76, 53)
        Me.rdoWeeklySunday.Name = "rdoWeeklySunday"
        Me.rdoWeeklySunday.Size = New System.Drawing.Size(61, 17)
        Me.rdoWeeklySunday.TabIndex = 1
        Me.rdoWeeklySunday.TabStop = True
        Me.rdoWeeklySunday.Text = "Sunday"
        Me.rdoWeeklySunday.UseVisualStyleBackColor = True
        'lblWeeklyOn
        Me.lblWeeklyOn.AutoSize = True
        Me.lblWeeklyOn.Location = New System.Drawing.Point(17, 55)
        Me.lblWeeklyOn.Name = "lblWeeklyOn"
        Me.lblWeeklyOn.Size = New System.Drawing.Size(19, 13)
        Me.lblWeeklyOn.TabIndex = 47
        Me.lblWeeklyOn.Text = "on"
        'lblWeeklyWeeks
        Me.lblWeeklyWeeks.AutoSize = True
        Me.lblWeeklyWeeks.Location = New System.Drawing.Point(136, 27)
        Me.lblWeeklyWeeks.Name = "lblWeeklyWeeks"
        Me.lblWeeklyWeeks.Size = New System.Drawing.Size(44, 13)
        Me.lblWeeklyWeeks.TabIndex = 46
        Me.lblWeeklyWeeks.Text = "week(s)"
        'nudWeeklyEveryNWeeks
        Me.nudWeeklyEveryNWeeks.Location = New System.Drawing.Point(76, 25)
        Me.nudWeeklyEveryNWeeks.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Name = "nudWeeklyEveryNWeeks"
        Me.nudWeeklyEveryNWeeks.Size = New System.Drawing.Size(54, 20)
        Me.nudWeeklyEveryNWeeks.TabIndex = 0
        Me.nudWeeklyEveryNWeeks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblWeeklyEndEvery
        Me.lblWeeklyEndEvery.AutoSize = True
        Me.lblWeeklyEndEvery.Location = New System.Drawing.Point(17, 27)
        Me.lblWeeklyEndEvery.Name = "lblWeeklyEndEvery"
        Me.lblWeeklyEndEvery.Size = New System.Drawing.Size(54, 13)
        Me.lblWeeklyEndEvery.TabIndex = 35
        Me.lblWeeklyEndEvery.Text = "end every"
        'grpMonthlyDaysPayPeriods
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chkLast)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk28th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk27th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk26th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk25th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk24th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk23rd)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk22nd)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk21st)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk20th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk19th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk18th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk17th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk16th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk15th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk14th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk13th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk12th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk11th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk10th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk9th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk8th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk7th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk6th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk5th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk4th)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk3rd)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk2nd)
        Me.grpMonthlyDaysPayPeriods.Controls.Add(Me.chk1st)
        Me.grpMonthlyDaysPayPeriods.Location = New System.Drawing.Point(564, 326)
        Me.grpMonthlyDaysPayPeriods.Name = "grpMonthlyDaysPayPeriods"
        Me.grpMonthlyDaysPayPeriods.Size = New System.Drawing.Size(267, 167)
        Me.grpMonthlyDaysPayPeriods.TabIndex = 11
        Me.grpMonthlyDaysPayPeriods.TabStop = False
        Me.grpMonthlyDaysPayPeriods.Text = "  Monthly pay periods end on the  "
        Me.grpMonthlyDaysPayPeriods.Visible = False
        'chkLast
        Me.chkLast.AutoSize = True
        Me.chkLast.Location = New System.Drawing.Point(155, 142)
        Me.chkLast.Name = "chkLast"
        Me.chkLast.Size = New System.Drawing.Size(46, 17)
        Me.chkLast.TabIndex = 28
        Me.chkLast.Text = "Last"
        Me.chkLast.UseVisualStyleBackColor = True
        'chk28th
        Me.chk28th.AutoSize = True
        Me.chk28th.Location = New System.Drawing.Point(109, 142)
        Me.chk28th.Name = "chk28th"
        Me.chk28th.Size = New System.Drawing.Size(47, 17)
        Me.chk28th.TabIndex = 27
        Me.chk28th.Text = "28th"
        Me.chk28th.UseVisualStyleBackColor = True
        'chk27th
        Me.chk27th.AutoSize = True
        Me.chk27th.Location = New System.Drawing.Point(63, 142)
        Me.chk27th.Name = "chk27th"
        Me.chk27th.Size = New System.Drawing.Size(47, 17)
        Me.chk27th.TabIndex = 26
        Me.chk27th.Text = "27th"
        Me.chk27th.UseVisualStyleBackColor = True
        'chk26th
        Me.chk26th.AutoSize = True
        Me.chk26th.Location = New System.Drawing.Point(17, 142)
        Me.chk26th.Name = "chk26th"
        Me.chk26th.Size = New System.Drawing.Size(47, 17)
        Me.chk26th.TabIndex = 25
        Me.chk26th.Text = "26th"
        Me.chk26th.UseVisualStyleBackColor = True
        'chk25th
        Me.chk25th.AutoSize = True
        Me.chk25th.Location = New System.Drawing.Point(201, 119)
        Me.chk25th.Name = "chk25th"
        Me.chk25th.Size = New System.Drawing.Size(47, 17)
        Me.chk25th.TabIndex = 24
        Me.chk25th.Text = "25th"
        Me.chk25th.UseVisualStyleBackColor = True
        'chk24th
        Me.chk24th.AutoSize = True
        Me.chk24th.Location = New System.Drawing.Point(155, 119)
        Me.chk24th.Name = "chk24th"
        Me.chk24th.Size = New System.Drawing.Size(47, 17)
        Me.chk24th.TabIndex = 23
        Me.chk24th.Text = "24th"
        Me.chk24th.UseVisualStyleBackColor = True
        'chk23rd
        Me.chk23rd.AutoSize = True
        Me.chk23rd.Location = New System.Drawing.Point(109, 119)
        Me.chk23rd.Name = "chk23rd"
        Me.chk23rd.Size = New System.Drawing.Size(47, 17)
        Me.chk23rd.TabIndex = 22
        Me.chk23rd.Text = "23rd"
        Me.chk23rd.UseVisualStyleBackColor = True
        'chk22nd
        Me.chk22nd.AutoSize = True
        Me.chk22nd.Location = New System.Drawing.Point(63, 119)
        Me.chk22nd.Name = "chk22nd"
        Me.chk22nd.Size = New System.Drawing.Size(50, 17)
        Me.chk22nd.TabIndex = 21
        Me.chk22nd.Text = "22nd"
        Me.chk22nd.UseVisualStyleBackColor = True
        'chk21st
        Me.chk21st.AutoSize = True
        Me.chk21st.Location = New System.Drawing.Point(17, 119)
        Me.chk21st.Name = "chk21st"
        Me.chk21st.Size = New System.Drawing.Size(46, 17)
        Me.chk21st.TabIndex = 20
        Me.chk21st.Text = "21st"
        Me.chk21st.UseVisualStyleBackColor = True
        'chk20th
        Me.chk20th.AutoSize = True
        Me.chk20th.Location = New System.Drawing.Point(201, 96)
        Me.chk20th.Name = "chk20th"
        Me.chk20th.Size = New System.Drawing.Size(47, 17)
        Me.chk20th.TabIndex = 19
        Me.chk20th.Text = "20th"
        Me.chk20th.UseVisualStyleBackColor = True
        'chk19th
        Me.chk19th.AutoSize = True
        Me.chk19th.Location = New System.Drawing.Point(155, 96)
        Me.chk19th.Name = "chk19th"
        Me.chk19th.Size = New System.Drawing.Size(47, 17)
        Me.chk19th.TabIndex = 18
        Me.chk19th.Text = "19th"
        Me.chk19th.UseVisualStyleBackColor = True
        'chk18th
        Me.chk18th.AutoSize = True
        Me.chk18th.Location = New System.Drawing.Point(109, 96)
        Me.chk18th.Name = "chk18th"
        Me.chk18th.Size = New System.Drawing.Size(47, 17)
        Me.chk18th.TabIndex = 17
        Me.chk18th.Text = "18th"
        Me.chk18th.UseVisualStyleBackColor = True
        'chk17th
        Me.chk17th.AutoSize = True
        Me.chk17th.Location = New System.Drawing.Point(63, 96)
        Me.chk17th.Name = "chk17th"
        Me.chk17th.Size = New System.Drawing.Size(47, 17)
        Me.chk17th.TabIndex = 16
        Me.chk17th.Text = "17th"
        Me.chk17th.UseVisualStyleBackColor = True
        'chk16th
        Me.chk16th.AutoSize = True
        Me.chk16th.Location = New System.Drawing.Point(17, 96)
        Me.chk16th.Name = "chk16th"
        Me.chk16th.Size = New System.Drawing.Size(47, 17)
        Me.chk16th.TabIndex = 15
        Me.chk16th.Text = "16th"
        Me.chk16th.UseVisualStyleBackColor = True
        'chk15th
        Me.chk15th.AutoSize = True
        Me.chk15th.Location = New System.Drawing.Point(201, 73)
        Me.chk15th.Name = "chk15th"
        Me.chk15th.Size = New System.Drawing.Size(47, 17)
        Me.chk15th.TabIndex = 14
        Me.chk15th.Text = "15th"
        Me.chk15th.UseVisualStyleBackColor = True
        'chk14th
        Me.chk14th.AutoSize = True
        Me.chk14th.Location = New System.Drawing.Point(155, 73)
        Me.chk14th.Name = "chk14th"
        Me.chk14th.Size = New System.Drawing.Size(47, 17)
        Me.chk14th.TabIndex = 13
        Me.chk14th.Text = "14th"
        Me.chk14th.UseVisualStyleBackColor = True
        'chk13th
        Me.chk13th.AutoSize = True
        Me.chk13th.Location = New System.Drawing.Point(109, 73)
        Me.chk13th.Name = "chk13th"
        Me.chk13th.Size = New System.Drawing.Size(47, 17)
        Me.chk13th.TabIndex = 12
        Me.chk13th.Text = "13th"
        Me.chk13th.UseVisualStyleBackColor = True
        'chk12th
        Me.chk12th.AutoSize = True
        Me.chk12th.Location = New System.Drawing.Point(63, 73)
        Me.chk12th.Name = "chk12th"
        Me.chk12th.Size = New System.Drawing.Size(47, 17)
        Me.chk12th.TabIndex = 11
        Me.chk12th.Text = "12th"
        Me.chk12th.UseVisualStyleBackColor = True
        'chk11th
        Me.chk11th.AutoSize = True
        Me.chk11th.Location = New System.Drawing.Point(17, 73)
        Me.chk11th.Name = "chk11th"
        Me.chk11th.Size = New System.Drawing.Size(47, 17)
        Me.chk11th.TabIndex = 10
        Me.chk11th.Text = "11th"
        Me.chk11th.UseVisualStyleBackColor = True
        'chk10th
        Me.chk10th.AutoSize = True
        Me.chk10th.Location = New System.Drawing.Point(201, 50)
        Me.chk10th.Name = "chk10th"
        Me.chk10th.Size = New System.Drawing.Size(47, 17)
        Me.chk10th.TabIndex = 9
        Me.chk10th.Text = "10th"
        Me.chk10th.UseVisualStyleBackColor = True
        'chk9th
        Me.chk9th.AutoSize = True
        Me.chk9th.Location = New System.Drawing.Point(155, 50)
        Me.chk9th.Name = "chk9th"
        Me.chk9th.Size = New System.Drawing.Size(41, 17)
        Me.chk9th.TabIndex = 8
        Me.chk9th.Text = "9th"
        Me.chk9th.UseVisualStyleBackColor = True
        'chk8th
        Me.chk8th.AutoSize = True
        Me.chk8th.Location = New System.Drawing.Point(109, 50)
        Me.chk8th.Name = "chk8th"
        Me.chk8th.Size = New System.Drawing.Size(41, 17)
        Me.chk8th.TabIndex = 7
        Me.chk8th.Text = "8th"
        Me.chk8th.UseVisualStyleBackColor = True
        'chk7th
        Me.chk7th.AutoSize = True
        Me.chk7th.Location = New System.Drawing.Point(63, 50)
        Me.chk7th.Name = "chk7th"
        Me.chk7th.Size = New System.Drawing.Size(41, 17)
        Me.chk7th.TabIndex = 6
        Me.chk7th.Text = "7th"
        Me.chk7th.UseVisualStyleBackColor = True
        'chk6th
        Me.chk6th.AutoSize = True
        Me.chk6th.Location = New System.Drawing.Point(17, 50)
        Me.chk6th.Name = "chk6th"
        Me.chk6th.Size = New System.Drawing.Size(41, 17)
        Me.chk6th.TabIndex = 5
        Me.chk6th.Text = "6th"
        Me.chk6th.UseVisualStyleBackColor = True
        'chk5th
        Me.chk5th.AutoSize = True
        Me.chk5th.Location = New System.Drawing.Point(201, 27)
        Me.chk5th.Name = "chk5th"
        Me.chk5th.Size = New System.Drawing.Size(41, 17)
        Me.chk5th.TabIndex = 4
        Me.chk5th.Text = "5th"
        Me.chk5th.UseVisualStyleBackColor = True
        'chk4th
        Me.chk4th.AutoSize = True
        Me.chk4th.Location = New System.Drawing.Point(155, 27)
        Me.chk4th.Name = "chk4th"
        Me.chk4th.Size = New System.Drawing.Size(41, 17)
        Me.chk4th.TabIndex = 3
        Me.chk4th.Text = "4th"
        Me.chk4th.UseVisualStyleBackColor = True
        'chk3rd
        Me.chk3rd.AutoSize = True
        Me.chk3rd.Location = New System.Drawing.Point(109, 27)
        Me.chk3rd.Name = "chk3rd"
        Me.chk3rd.Size = New System.Drawing.Size(41, 17)
        Me.chk3rd.TabIndex = 2
        Me.chk3rd.Text = "3rd"
        Me.chk3rd.UseVisualStyleBackColor = True
        'chk2nd
        Me.chk2nd.AutoSize = True
        Me.chk2nd.Location = New System.Drawing.Point(63, 27)
        Me.chk2nd.Name = "chk2nd"
        Me.chk2nd.Size = New System.Drawing.Size(44, 17)
        Me.chk2nd.TabIndex = 1
        Me.chk2nd.Text = "2nd"
        Me.chk2nd.UseVisualStyleBackColor = True
        'chk1st
        Me.chk1st.AutoSize = True
        Me.chk1st.Location = New System.Drawing.Point(17, 27)
        Me.chk1st.Name = "chk1st"
        Me.chk1st.Size = New System.Drawing.Size(40, 17)
        Me.chk1st.TabIndex = 0
        Me.chk1st.Text = "1st"
        Me.chk1st.UseVisualStyleBackColor = True
        'grpMonthlyWorkdayPayPeriods
        Me.grpMonthlyWorkdayPayPeriods.Controls.Add(Me.cmbMonthlyWorkdayInMonth)
        Me.grpMonthlyWorkdayPayPeriods.Controls.Add(Me.lblMonthlyWorkdayEndOn)
        Me.grpMonthlyWorkdayPayPeriods.Controls.Add(Me.lblMonthlyWorkdayWorkday)
        Me.grpMonthlyWorkdayPayPeriods.Location = New System.Drawing.Point(564, 499)
        Me.grpMonthlyWorkdayPayPeriods.Name = "grpMonthlyWorkdayPayPeriods"
        Me.grpMonthlyWorkdayPayPeriods.Size = New System.Drawing.Size(267, 57)
        Me.grpMonthlyWorkdayPayPeriods.TabIndex = 11
        Me.grpMonthlyWorkdayPayPeriods.TabStop = False
        Me.grpMonthlyWorkdayPayPeriods.Text = "  Monthly workday pay periods  "
        Me.grpMonthlyWorkdayPayPeriods.Visible = False
        'cmbMonthlyWorkdayInMonth
        Me.cmbMonthlyWorkdayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyWorkdayInMonth.FormattingEnabled = True
        Me.cmbMonthlyWorkdayInMonth.Location = New System.Drawing.Point(79, 24)
        Me.cmbMonthlyWorkdayInMonth.Name = "cmbMonthlyWorkdayInMonth"
        Me.cmbMonthlyWorkdayInMonth.Size = New System.Drawing.Size(77, 22)
        Me.cmbMonthlyWorkdayInMonth.TabIndex = 0
        'lblMonthlyWorkdayEndOn
        Me.lblMonthlyWorkdayEndOn.AutoSize = True
        Me.lblMonthlyWorkdayEndOn.Location = New System.Drawing.Point(17, 27)
        Me.lblMonthlyWorkdayEndOn.Name = "lblMonthlyWorkdayEndOn"
        Me.lblMonthlyWorkdayEndOn.Size = New System.Drawing.Size(58, 13)
        Me.lblMonthlyWorkdayEndOn.TabIndex = 35
        Me.lblMonthlyWorkdayEndOn.Text = "end on the"
        'lblMonthlyWorkdayWorkday
        Me.lblMonthlyWorkdayWorkday.AutoSize = True
        Me.lblMonthlyWorkdayWorkday.Location = New System.Drawing.Point(162, 27)
        Me.lblMonthlyWorkdayWorkday.Name = "lblMonthlyWorkdayWorkday"
        Me.lblMonthlyWorkdayWorkday.Size = New System.Drawing.Size(47, 13)
        Me.lblMonthlyWorkdayWorkday.TabIndex = 28
        Me.lblMonthlyWorkdayWorkday.Text = "workday"
        'grpMonthlyWeekdayPayPeriods
        Me.grpMonthlyWeekdayPayPeriods.Controls.Add(Me.cmbMonthlyDayOfWeek)
        Me.grpMonthlyWeekdayPayPeriods.Controls.Add(Me.cmbMonthlyWeekInTheMonth)
        Me.grpMonthlyWeekdayPayPeriods.Controls.Add(Me.lblMonthlyWeekdayEndOn)
        Me.grpMonthlyWeekdayPayPeriods.Location = New System.Drawing.Point(291, 659)
        Me.grpMonthlyWeekdayPayPeriods.Name = "grpMonthlyWeekdayPayPeriods"
        Me.grpMonthlyWeekdayPayPeriods.Size = New System.Drawing.Size(267, 57)
        Me.grpMonthlyWeekdayPayPeriods.TabIndex = 12
        Me.grpMonthlyWeekdayPayPeriods.TabStop = False
        Me.grpMonthlyWeekdayPayPeriods.Text = "  Monthly weekday pay periods"
        Me.grpMonthlyWeekdayPayPeriods.Visible = False
        'cmbMonthlyDayOfWeek
        Me.cmbMonthlyDayOfWeek.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyDayOfWeek.FormattingEnabled = True
        Me.cmbMonthlyDayOfWeek.Location = New System.Drawing.Point(145, 24)
        Me.cmbMonthlyDayOfWeek.Name = "cmbMonthlyDayOfWeek"
        Me.cmbMonthlyDayOfWeek.Size = New System.Drawing.Size(106, 22)
        Me.cmbMonthlyDayOfWeek.TabIndex = 1
        'cmbMonthlyWeekInTheMonth
        Me.cmbMonthlyWeekInTheMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyWeekInTheMonth.FormattingEnabled = True
        Me.cmbMonthlyWeekInTheMonth.Location = New System.Drawing.Point(78, 24)
        Me.cmbMonthlyWeekInTheMonth.Name = "cmbMonthlyWeekInTheMonth"
        Me.cmbMonthlyWeekInTheMonth.Size = New System.Drawing.Size(61, 22)
        Me.cmbMonthlyWeekInTheMonth.TabIndex = 0
        'lblMonthlyWeekdayEndOn
        Me.lblMonthlyWeekdayEndOn.AutoSize = True
        Me.lblMonthlyWeekdayEndOn.Location = New System.Drawing.Point(17, 27)
        Me.lblMonthlyWeekdayEndOn.Name = "lblMonthlyWeekdayEndOn"
        Me.lblMonthlyWeekdayEndOn.Size = New System.Drawing.Size(58, 13)
        Me.lblMonthlyWeekdayEndOn.TabIndex = 35
        Me.lblMonthlyWeekdayEndOn.Text = "end on the"
        'grpMonthlyPayPeriodsEnd
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyDecember)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyNovember)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyOctober)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlySeptember)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyAugust)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyJuly)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyJune)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyMay)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyApril)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyMarch)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyFebruary)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.chkMonthlyJanuary)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.rdoPayPeriodsInSpecificMonths)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.rdoMonthlyEveryMMonths)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.Label17)
        Me.grpMonthlyPayPeriodsEnd.Controls.Add(Me.nudMonthlyEveryMMonths)
        Me.grpMonthlyPayPeriodsEnd.Location = New System.Drawing.Point(18, 393)
        Me.grpMonthlyPayPeriodsEnd.Name = "grpMonthlyPayPeriodsEnd"
        Me.grpMonthlyPayPeriodsEnd.Size = New System.Drawing.Size(267, 196)
        Me.grpMonthlyPayPeriodsEnd.TabIndex = 13
        Me.grpMonthlyPayPeriodsEnd.TabStop = False
        Me.grpMonthlyPayPeriodsEnd.Text = "  Monthly pay periods end  "
        'chkMonthlyDecember
        Me.chkMonthlyDecember.AutoSize = True
        Me.chkMonthlyDecember.Location = New System.Drawing.Point(170, 169)
        Me.chkMonthlyDecember.Name = "chkMonthlyDecember"
        Me.chkMonthlyDecember.Size = New System.Drawing.Size(75, 17)
        Me.chkMonthlyDecember.TabIndex = 14
        Me.chkMonthlyDecember.Text = "December"
        Me.chkMonthlyDecember.UseVisualStyleBackColor = True
        'chkMonthlyNovember
        Me.chkMonthlyNovember.AutoSize = True
        Me.chkMonthlyNovember.Location = New System.Drawing.Point(170, 146)
        Me.chkMonthlyNovember.Name = "chkMonthlyNovember"
        Me.chkMonthlyNovember.Size = New System.Drawing.Size(75, 17)
        Me.chkMonthlyNovember.TabIndex = 13
        Me.chkMonthlyNovember.Text = "November"
        Me.chkMonthlyNovember.UseVisualStyleBackColor = True
        'chkMonthlyOctober
        Me.chkMonthlyOctober.AutoSize = True
        Me.chkMonthlyOctober.Location = New System.Drawing.Point(170, 123)
        Me.chkMonthlyOctober.Name = "chkMonthlyOctober"
        Me.chkMonthlyOctober.Size = New System.Drawing.Size(64, 17)
        Me.chkMonthlyOctober.TabIndex = 12
        Me.chkMonthlyOctober.Text = "October"
        Me.chkMonthlyOctober.UseVisualStyleBackColor = True
        'chkMonthlySeptember
        Me.chkMonthlySeptember.AutoSize = True
        Me.chkMonthlySeptember.Location = New System.Drawing.Point(170, 100)
        Me.chkMonthlySeptember.Name = "chkMonthlySeptember"
        Me.chkMonthlySeptember.Size = New System.Drawing.Size(77, 17)
        Me.chkMonthlySeptember.TabIndex = 11
        Me.chkMonthlySeptember.Text = "September"
        Me.chkMonthlySeptember.UseVisualStyleBackColor = True
        'chkMonthlyAugust
        Me.chkMonthlyAugust.AutoSize = True
        Me.chkMonthlyAugust.Location = New System.Drawing.Point(170, 77)
        Me.chkMonthlyAugust.Name = "chkMonthlyAugust"
        Me.chkMonthlyAugust.Size = New System.Drawing.Size(59, 17)
        Me.chkMonthlyAugust.TabIndex = 10
        Me.chkMonthlyAugust.Text = "August"
        Me.chkMonthlyAugust.UseVisualStyleBackColor = True
        'chkMonthlyJuly
        Me.chkMonthlyJuly.AutoSize = True
        Me.chkMonthlyJuly.Location = New System.Drawing.Point(170, 54)
        Me.chkMonthlyJuly.Name = "chkMonthlyJuly"
        Me.chkMonthlyJuly.Size = New System.Drawing.Size(44, 17)
        Me.chkMonthlyJuly.TabIndex = 9
        Me.chkMonthlyJuly.Text = "July"
        Me.chkMonthlyJuly.UseVisualStyleBackColor = True
        'chkMonthlyJune
        Me.chkMonthlyJune.AutoSize = True
        Me.chkMonthlyJune.Location = New System.Drawing.Point(101, 169)
        Me.chkMonthlyJune.Name = "chkMonthlyJune"
        Me.chkMonthlyJune.Size = New System.Drawing.Size(49, 17)
        Me.chkMonthlyJune.TabIndex = 8
        Me.chkMonthlyJune.Text = "June"
        Me.chkMonthlyJune.UseVisualStyleBackColor = True
        'chkMonthlyMay
        Me.chkMonthlyMay.AutoSize = True
        Me.chkMonthlyMay.Location = New System.Drawing.Point(101, 146)
        Me.chkMonthlyMay.Name = "chkMonthlyMay"
        Me.chkMonthlyMay.Size = New System.Drawing.Size(46, 17)
        Me.chkMonthlyMay.TabIndex = 7
        Me.chkMonthlyMay.Text = "May"
        Me.chkMonthlyMay.UseVisualStyleBackColor = True
        'chkMonthlyApril
        Me.chkMonthlyApril.AutoSize = True
        Me.chkMonthlyApril.Location = New System.Drawing.Point(101, 123)
        Me.chkMonthlyApril.Name = "chkMonthlyApril"
        Me.chkMonthlyApril.Size = New System.Drawing.Size(46, 17)
        Me.chkMonthlyApril.TabIndex = 6
        Me.chkMonthlyApril.Text = "April"
        Me.chkMonthlyApril.UseVisualStyleBackColor = True
        'chkMonthlyMarch
        Me.chkMonthlyMarch.AutoSize = True
        Me.chkMonthlyMarch.Location = New System.Drawing.Point(101, 100)
        Me.chkMonthlyMarch.Name = "chkMonthlyMarch"
        Me.chkMonthlyMarch.Size = New System.Drawing.Size(56, 17)
        Me.chkMonthlyMarch.TabIndex = 5
        Me.chkMonthlyMarch.Text = "March"
        Me.chkMonthlyMarch.UseVisualStyleBackColor = True
        'chkMonthlyFebruary
        Me.chkMonthlyFebruary.AutoSize = True
        Me.chkMonthlyFebruary.Location = New System.Drawing.Point(101, 77)
        Me.chkMonthlyFebruary.Name = "chkMonthlyFebruary"
        Me.chkMonthlyFebruary.Size = New System.Drawing.Size(67, 17)
        Me.chkMonthlyFebruary.TabIndex = 4
        Me.chkMonthlyFebruary.Text = "February"
        Me.chkMonthlyFebruary.UseVisualStyleBackColor = True
        'chkMonthlyJanuary
        Me.chkMonthlyJanuary.AutoSize = True
        Me.chkMonthlyJanuary.Location = New System.Drawing.Point(101, 54)
        Me.chkMonthlyJanuary.Name = "chkMonthlyJanuary"
        Me.chkMonthlyJanuary.Size = New System.Drawing.Size(63, 17)
        Me.chkMonthlyJanuary.TabIndex = 3
        Me.chkMonthlyJanuary.Text = "January"
        Me.chkMonthlyJanuary.UseVisualStyleBackColor = True
        'rdoPayPeriodsInSpecificMonths
        Me.rdoPayPeriodsInSpecificMonths.AutoSize = True
        Me.rdoPayPeriodsInSpecificMonths.Location = New System.Drawing.Point(17, 53)
        Me.rdoPayPeriodsInSpecificMonths.Name = "rdoPayPeriodsInSpecificMonths"
        Me.rdoPayPeriodsInSpecificMonths.Size = New System.Drawing.Size(83, 17)
        Me.rdoPayPeriodsInSpecificMonths.TabIndex = 2
        Me.rdoPayPeriodsInSpecificMonths.Text = "each year in"
        Me.rdoPayPeriodsInSpecificMonths.UseVisualStyleBackColor = True
        'rdoMonthlyEveryMMonths
        Me.rdoMonthlyEveryMMonths.AutoSize = True
        Me.rdoMonthlyEveryMMonths.Checked = True
        Me.rdoMonthlyEveryMMonths.Location = New System.Drawing.Point(17, 27)
        Me.rdoMonthlyEveryMMonths.Name = "rdoMonthlyEveryMMonths"
        Me.rdoMonthlyEveryMMonths.Size = New System.Drawing.Size(51, 17)
        Me.rdoMonthlyEveryMMonths.TabIndex = 0
        Me.rdoMonthlyEveryMMonths.TabStop = True
        Me.rdoMonthlyEveryMMonths.Text = "every"
        Me.rdoMonthlyEveryMMonths.UseVisualStyleBackColor = True
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(131, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 135
        Me.Label17.Text = "month(s)"
        'nudMonthlyEveryMMonths
        Me.nudMonthlyEveryMMonths.Location = New System.Drawing.Point(71, 27)
        Me.nudMonthlyEveryMMonths.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudMonthlyEveryMMonths.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMonthlyEveryMMonths.Name = "nudMonthlyEveryMMonths"
        Me.nudMonthlyEveryMMonths.Size = New System.Drawing.Size(54, 20)
        Me.nudMonthlyEveryMMonths.TabIndex = 1
        Me.nudMonthlyEveryMMonths.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'grpYearlyPayPeriodsEnd
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.cmbYearlyDayOfWeek)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblYearlyWorkdayInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblYearlyDayInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.cmbYearlyWeekInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.cmbYearlyWorkdayInMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.cmbYearlyDayInMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.rdoYearlyWeekdayInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.rdoYearlyWorkdayInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.rdoYearlyDayInTheMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblOnThe)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblYearlyEvery)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblYearlyYears)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.nudYearlyEveryYYears)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.cmbYearlyMonth)
        Me.grpYearlyPayPeriodsEnd.Controls.Add(Me.lblYearlyIn)
        Me.grpYearlyPayPeriodsEnd.Location = New System.Drawing.Point(291, 297)
        Me.grpYearlyPayPeriodsEnd.Name = "grpYearlyPayPeriodsEnd"
        Me.grpYearlyPayPeriodsEnd.Size = New System.Drawing.Size(267, 147)
        Me.grpYearlyPayPeriodsEnd.TabIndex = 13
        Me.grpYearlyPayPeriodsEnd.TabStop = False
        Me.grpYearlyPayPeriodsEnd.Text = "  Yearly pay periods end  "
        'cmbYearlyDayOfWeek
        Me.cmbYearlyDayOfWeek.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayOfWeek.FormattingEnabled = True
        Me.cmbYearlyDayOfWeek.Location = New System.Drawing.Point(148, 111)
        Me.cmbYearlyDayOfWeek.Name = "cmbYearlyDayOfWeek"
        Me.cmbYearlyDayOfWeek.Size = New System.Drawing.Size(98, 22)
        Me.cmbYearlyDayOfWeek.TabIndex = 79
        'lblYearlyWorkdayInTheMonth
        Me.lblYearlyWorkdayInTheMonth.AutoSize = True
        Me.lblYearlyWorkdayInTheMonth.Location = New System.Drawing.Point(148, 87)
        Me.lblYearlyWorkdayInTheMonth.Name = "lblYearlyWorkdayInTheMonth"
        Me.lblYearlyWorkdayInTheMonth.Size = New System.Drawing.Size(47, 13)
        Me.lblYearlyWorkdayInTheMonth.TabIndex = 78
        Me.lblYearlyWorkdayInTheMonth.Text = "workday"
        'lblYearlyDayInTheMonth
        Me.lblYearlyDayInTheMonth.AutoSize = True
        Me.lblYearlyDayInTheMonth.Location = New System.Drawing.Point(148, 59)
        Me.lblYearlyDayInTheMonth.Name = "lblYearlyDayInTheMonth"
        Me.lblYearlyDayInTheMonth.Size = New System.Drawing.Size(24, 13)
        Me.lblYearlyDayInTheMonth.TabIndex = 77
        Me.lblYearlyDayInTheMonth.Text = "day"
        'cmbYearlyWeekInTheMonth
        Me.cmbYearlyWeekInTheMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyWeekInTheMonth.FormattingEnabled = True
        Me.cmbYearlyWeekInTheMonth.Location = New System.Drawing.Point(75, 111)
        Me.cmbYearlyWeekInTheMonth.Name = "cmbYearlyWeekInTheMonth"
        Me.cmbYearlyWeekInTheMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyWeekInTheMonth.TabIndex = 76
        'cmbYearlyWorkdayInMonth
        Me.cmbYearlyWorkdayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyWorkdayInMonth.FormattingEnabled = True
        Me.cmbYearlyWorkdayInMonth.Location = New System.Drawing.Point(75, 84)
        Me.cmbYearlyWorkdayInMonth.Name = "cmbYearlyWorkdayInMonth"
        Me.cmbYearlyWorkdayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyWorkdayInMonth.TabIndex = 75
        'cmbYearlyDayInMonth
        Me.cmbYearlyDayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayInMonth.FormattingEnabled = True
        Me.cmbYearlyDayInMonth.Location = New System.Drawing.Point(75, 56)
        Me.cmbYearlyDayInMonth.Name = "cmbYearlyDayInMonth"
        Me.cmbYearlyDayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyDayInMonth.TabIndex = 74
        'rdoYearlyWeekdayInTheMonth
        Me.rdoYearlyWeekdayInTheMonth.AutoSize = True
        Me.rdoYearlyWeekdayInTheMonth.Location = New System.Drawing.Point(55, 114)
        Me.rdoYearlyWeekdayInTheMonth.Name = "rdoYearlyWeekdayInTheMonth"
        Me.rdoYearlyWeekdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWeekdayInTheMonth.TabIndex = 73
        Me.rdoYearlyWeekdayInTheMonth.UseVisualStyleBackColor = True
        'rdoYearlyWorkdayInTheMonth
        Me.rdoYearlyWorkdayInTheMonth.AutoSize = True
        Me.rdoYearlyWorkdayInTheMonth.Location = New System.Drawing.Point(55, 87)
        Me.rdoYearlyWorkdayInTheMonth.Name = "rdoYearlyWorkdayInTheMonth"
        Me.rdoYearlyWorkdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWorkdayInTheMonth.TabIndex = 72
        Me.rdoYearlyWorkdayInTheMonth.UseVisualStyleBackColor = True
        'rdoYearlyDayInTheMonth
        Me.rdoYearlyDayInTheMonth.AutoSize = True
        Me.rdoYearlyDayInTheMonth.Checked = True
        Me.rdoYearlyDayInTheMonth.Location = New System.Drawing.Point(55, 59)
        Me.rdoYearlyDayInTheMonth.Name = "rdoYearlyDayInTheMonth"
        Me.rdoYearlyDayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyDayInTheMonth.TabIndex = 71
        Me.rdoYearlyDayInTheMonth.TabStop = True
        Me.rdoYearlyDayInTheMonth.UseVisualStyleBackColor = True
        'lblOnThe
        Me.lblOnThe.AutoSize = True
        Me.lblOnThe.Location = New System.Drawing.Point(17, 58)
        Me.lblOnThe.Name = "lblOnThe"
        Me.lblOnThe.Size = New System.Drawing.Size(37, 13)
        Me.lblOnThe.TabIndex = 70
        Me.lblOnThe.Text = "on the"
        'lblYearlyEvery
        Me.lblYearlyEvery.AutoSize = True
        Me.lblYearlyEvery.Location = New System.Drawing.Point(128, 27)
        Me.lblYearlyEvery.Name = "lblYearlyEvery"
        Me.lblYearlyEvery.Size = New System.Drawing.Size(33, 13)
        Me.lblYearlyEvery.TabIndex = 69
        Me.lblYearlyEvery.Text = "every"
        'lblYearlyYears
        Me.lblYearlyYears.AutoSize = True
        Me.lblYearlyYears.Location = New System.Drawing.Point(219, 27)
        Me.lblYearlyYears.Name = "lblYearlyYears"
        Me.lblYearlyYears.Size = New System.Drawing.Size(38, 13)
        Me.lblYearlyYears.TabIndex = 68
        Me.lblYearlyYears.Text = "year(s)"
        'nudYearlyEveryYYears
        Me.nudYearlyEveryYYears.Location = New System.Drawing.Point(163, 25)
        Me.nudYearlyEveryYYears.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudYearlyEveryYYears.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudYearlyEveryYYears.Name = "nudYearlyEveryYYears"
        Me.nudYearlyEveryYYears.Size = New System.Drawing.Size(54, 20)
        Me.nudYearlyEveryYYears.TabIndex = 67
        Me.nudYearlyEveryYYears.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'cmbYearlyMonth
        Me.cmbYearlyMonth.FormattingEnabled = True
        Me.cmbYearlyMonth.Location = New System.Drawing.Point(35, 24)
        Me.cmbYearlyMonth.Name = "cmbYearlyMonth"
        Me.cmbYearlyMonth.Size = New System.Drawing.Size(91, 21)
        Me.cmbYearlyMonth.TabIndex = 65
        'lblYearlyIn
        Me.lblYearlyIn.AutoSize = True
        Me.lblYearlyIn.Location = New System.Drawing.Point(17, 27)
        Me.lblYearlyIn.Name = "lblYearlyIn"
        Me.lblYearlyIn.Size = New System.Drawing.Size(15, 13)
        Me.lblYearlyIn.TabIndex = 66
        Me.lblYearlyIn.Text = "in"
        'grpPayPeriodStart
        Me.grpPayPeriodStart.Controls.Add(Me.dtpStartDate)
        Me.grpPayPeriodStart.Controls.Add(Me.Label1)
        Me.grpPayPeriodStart.Location = New System.Drawing.Point(564, 603)
        Me.grpPayPeriodStart.Name = "grpPayPeriodStart"
        Me.grpPayPeriodStart.Size = New System.Drawing.Size(267, 57)
        Me.grpPayPeriodStart.TabIndex = 14
        Me.grpPayPeriodStart.TabStop = False
        Me.grpPayPeriodStart.Text = "  The next pay period will end  "
        Me.grpPayPeriodStart.Visible = False
        'dtpStartDate
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(40, 23)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStartDate.TabIndex = 36
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "on"
        'grpIncomeLifespan
        Me.grpIncomeLifespan.Controls.Add(Me.dtpStopDate)
        Me.grpIncomeLifespan.Controls.Add(Me.rdoStopDate)
        Me.grpIncomeLifespan.Controls.Add(Me.lblTimes)
        Me.grpIncomeLifespan.Controls.Add(Me.nudOccursNTimes)
        Me.grpIncomeLifespan.Controls.Add(Me.rdoOccursNTimes)
        Me.grpIncomeLifespan.Controls.Add(Me.rdoNoEndDate)
        Me.grpIncomeLifespan.Location = New System.Drawing.Point(18, 274)
        Me.grpIncomeLifespan.Name = "grpIncomeLifespan"
        Me.grpIncomeLifespan.Size = New System.Drawing.Size(267, 113)
        Me.grpIncomeLifespan.TabIndex = 2
        Me.grpIncomeLifespan.TabStop = False
        Me.grpIncomeLifespan.Text = "  Income will last  "
        Me.grpIncomeLifespan.Visible = False
        'dtpStopDate
        Me.dtpStopDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStopDate.Location = New System.Drawing.Point(62, 78)
        Me.dtpStopDate.Name = "dtpStopDate"
        Me.dtpStopDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStopDate.TabIndex = 4
        'rdoStopDate
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(17, 79)
        Me.rdoStopDate.Name = "rdoStopDate"
        Me.rdoStopDate.Size = New System.Drawing.Size(44, 17)
        Me.rdoStopDate.TabIndex = 3
        Me.rdoStopDate.Text = "until"
        Me.rdoStopDate.UseVisualStyleBackColor = True
        'lblTimes
        Me.lblTimes.AutoSize = True
        Me.lblTimes.Location = New System.Drawing.Point(115, 54)
        Me.lblTimes.Name = "lblTimes"
        Me.lblTimes.Size = New System.Drawing.Size(37, 13)
        Me.lblTimes.TabIndex = 75
        Me.lblTimes.Text = "time(s)"
        'nudOccursNTimes
        Me.nudOccursNTimes.Location = New System.Drawing.Point(59, 52)
        Me.nudOccursNTimes.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudOccursNTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccursNTimes.Name = "nudOccursNTimes"
        Me.nudOccursNTimes.Size = New System.Drawing.Size(54, 20)
        Me.nudOccursNTimes.TabIndex = 2
        Me.nudOccursNTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'rdoOccursNTimes
        Me.rdoOccursNTimes.AutoSize = True
        Me.rdoOccursNTimes.Location = New System.Drawing.Point(17, 52)
        Me.rdoOccursNTimes.Name = "rdoOccursNTimes"
        Me.rdoOccursNTimes.Size = New System.Drawing.Size(41, 17)
        Me.rdoOccursNTimes.TabIndex = 1
        Me.rdoOccursNTimes.Text = "just"
        Me.rdoOccursNTimes.UseVisualStyleBackColor = True
        'rdoNoEndDate
        Me.rdoNoEndDate.AutoSize = True
        Me.rdoNoEndDate.Checked = True
        Me.rdoNoEndDate.Location = New System.Drawing.Point(17, 27)
        Me.rdoNoEndDate.Name = "rdoNoEndDate"
        Me.rdoNoEndDate.Size = New System.Drawing.Size(143, 17)
        Me.rdoNoEndDate.TabIndex = 0
        Me.rdoNoEndDate.TabStop = True
        Me.rdoNoEndDate.Text = "for the foreseeable future"
        Me.rdoNoEndDate.UseVisualStyleBackColor = True
        'grpPaydays
        Me.grpPaydays.Controls.Add(Me.pnlPaydayDelays)
        Me.grpPaydays.Controls.Add(Me.lblDelayedAfterPayPeriod)
        Me.grpPaydays.Controls.Add(Me.nudPaycheckDelay)
        Me.grpPaydays.Controls.Add(Me.rdoPaydaysAreDelayed)
        Me.grpPaydays.Controls.Add(Me.rdoLastDayOfPayPeriod)
        Me.grpPaydays.Location = New System.Drawing.Point(837, 28)
        Me.grpPaydays.Name = "grpPaydays"
        Me.grpPaydays.Size = New System.Drawing.Size(267, 100)
        Me.grpPaydays.TabIndex = 15
        Me.grpPaydays.TabStop = False
        Me.grpPaydays.Text = "  Paydays  "
        'pnlPaydayDelays
        Me.pnlPaydayDelays.Controls.Add(Me.rdoBusiness)
        Me.pnlPaydayDelays.Controls.Add(Me.rdoCalendar)
        Me.pnlPaydayDelays.Location = New System.Drawing.Point(96, 49)
        Me.pnlPaydayDelays.Name = "pnlPaydayDelays"
        Me.pnlPaydayDelays.Size = New System.Drawing.Size(165, 21)
        Me.pnlPaydayDelays.TabIndex = 3
        'rdoBusiness
        Me.rdoBusiness.AutoSize = True
        Me.rdoBusiness.Location = New System.Drawing.Point(95, 2)
        Me.rdoBusiness.Name = "rdoBusiness"
        Me.rdoBusiness.Size = New System.Drawing.Size(70, 17)
        Me.rdoBusiness.TabIndex = 1
        Me.rdoBusiness.Text = "workdays"
        Me.rdoBusiness.UseVisualStyleBackColor = True
        'rdoCalendar
        Me.rdoCalendar.AutoSize = True
        Me.rdoCalendar.Checked = True
        Me.rdoCalendar.Location = New System.Drawing.Point(3, 2)
        Me.rdoCalendar.Name = "rdoCalendar"
        Me.rdoCalendar.Size = New System.Drawing.Size(91, 17)
        Me.rdoCalendar.TabIndex = 0
        Me.rdoCalendar.TabStop = True
        Me.rdoCalendar.Text = "calendar days"
        Me.rdoCalendar.UseVisualStyleBackColor = True
        'lblDelayedAfterPayPeriod
        Me.lblDelayedAfterPayPeriod.AutoSize = True
        Me.lblDelayedAfterPayPeriod.Location = New System.Drawing.Point(33, 74)
        Me.lblDelayedAfterPayPeriod.Name = "lblDelayedAfterPayPeriod"
        Me.lblDelayedAfterPayPeriod.Size = New System.Drawing.Size(133, 13)
        Me.lblDelayedAfterPayPeriod.TabIndex = 36
        Me.lblDelayedAfterPayPeriod.Text = "after each pay period ends"
        'nudPaycheckDelay
        Me.nudPaycheckDelay.Location = New System.Drawing.Point(57, 50)
        Me.nudPaycheckDelay.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudPaycheckDelay.Name = "nudPaycheckDelay"
        Me.nudPaycheckDelay.Size = New System.Drawing.Size(34, 20)
        Me.nudPaycheckDelay.TabIndex = 2
        'rdoPaydaysAreDelayed
        Me.rdoPaydaysAreDelayed.AutoSize = True
        Me.rdoPaydaysAreDelayed.Location = New System.Drawing.Point(17, 50)
        Me.rdoPaydaysAreDelayed.Name = "rdoPaydaysAreDelayed"
        Me.rdoPaydaysAreDelayed.Size = New System.Drawing.Size(40, 17)
        Me.rdoPaydaysAreDelayed.TabIndex = 1
        Me.rdoPaydaysAreDelayed.Text = "are"
        Me.rdoPaydaysAreDelayed.UseVisualStyleBackColor = True
        'rdoLastDayOfPayPeriod
        Me.rdoLastDayOfPayPeriod.AutoSize = True
        Me.rdoLastDayOfPayPeriod.Checked = True
        Me.rdoLastDayOfPayPeriod.Location = New System.Drawing.Point(17, 27)
        Me.rdoLastDayOfPayPeriod.Name = "rdoLastDayOfPayPeriod"
        Me.rdoLastDayOfPayPeriod.Size = New System.Drawing.Size(188, 17)
        Me.rdoLastDayOfPayPeriod.TabIndex = 0
        Me.rdoLastDayOfPayPeriod.TabStop = True
        Me.rdoLastDayOfPayPeriod.Text = "are the last day of each pay period"
        Me.rdoLastDayOfPayPeriod.UseVisualStyleBackColor = True
        'grpPaydayHolidays
        Me.grpPaydayHolidays.Controls.Add(Me.picSelectAllPayHolidays)
        Me.grpPaydayHolidays.Controls.Add(Me.picUnselectAllPayHolidays)
        Me.grpPaydayHolidays.Controls.Add(Me.picEditPayHolidays)
        Me.grpPaydayHolidays.Controls.Add(Me.clbHolidays)
        Me.grpPaydayHolidays.Location = New System.Drawing.Point(837, 134)
        Me.grpPaydayHolidays.Name = "grpPaydayHolidays"
        Me.grpPaydayHolidays.Size = New System.Drawing.Size(267, 236)
        Me.grpPaydayHolidays.TabIndex = 16
        Me.grpPaydayHolidays.TabStop = False
        Me.grpPaydayHolidays.Text = "  Paydays on these holidays are rescheduled  "
        Me.grpPaydayHolidays.Visible = False
        'picSelectAllPayHolidays
        Me.picSelectAllPayHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSelectAllPayHolidays.Image = CType(resources.GetObject("picSelectAllPayHolidays.Image"), System.Drawing.Image)
        Me.picSelectAllPayHolidays.Location = New System.Drawing.Point(245, 54)
        Me.picSelectAllPayHolidays.Name = "picSelectAllPayHolidays"
        Me.picSelectAllPayHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picSelectAllPayHolidays.TabIndex = 27
        Me.picSelectAllPayHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSelectAllPayHolidays, "Check all")
        'picUnselectAllPayHolidays
        Me.picUnselectAllPayHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUnselectAllPayHolidays.Image = CType(resources.GetObject("picUnselectAllPayHolidays.Image"), System.Drawing.Image)
        Me.picUnselectAllPayHolidays.Location = New System.Drawing.Point(245, 76)
        Me.picUnselectAllPayHolidays.Name = "picUnselectAllPayHolidays"
        Me.picUnselectAllPayHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picUnselectAllPayHolidays.TabIndex = 26
        Me.picUnselectAllPayHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUnselectAllPayHolidays, "Uncheck all")
        'picEditPayHolidays
        Me.picEditPayHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditPayHolidays.Image = CType(resources.GetObject("picEditPayHolidays.Image"), System.Drawing.Image)
        Me.picEditPayHolidays.Location = New System.Drawing.Point(245, 22)
        Me.picEditPayHolidays.Name = "picEditPayHolidays"
        Me.picEditPayHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picEditPayHolidays.TabIndex = 23
        Me.picEditPayHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditPayHolidays, "Edit")
        'clbHolidays
        Me.clbHolidays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbHolidays.FormattingEnabled = True
        Me.clbHolidays.Location = New System.Drawing.Point(17, 22)
        Me.clbHolidays.Name = "clbHolidays"
        Me.clbHolidays.Size = New System.Drawing.Size(222, 195)
        Me.clbHolidays.TabIndex = 0
        'grpPaydaysOnWeekends
        Me.grpPaydaysOnWeekends.Controls.Add(Me.cmbOccursOnWeekend)
        Me.grpPaydaysOnWeekends.Controls.Add(Me.lblHappenOn)
        Me.grpPaydaysOnWeekends.Location = New System.Drawing.Point(837, 376)
        Me.grpPaydaysOnWeekends.Name = "grpPaydaysOnWeekends"
        Me.grpPaydaysOnWeekends.Size = New System.Drawing.Size(267, 59)
        Me.grpPaydaysOnWeekends.TabIndex = 17
        Me.grpPaydaysOnWeekends.TabStop = False
        Me.grpPaydaysOnWeekends.Text = "  Paydays on a weekend or checked holiday  "
        Me.grpPaydaysOnWeekends.Visible = False
        'cmbOccursOnWeekend
        Me.cmbOccursOnWeekend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOccursOnWeekend.FormattingEnabled = True
        Me.cmbOccursOnWeekend.Items.AddRange(New Object() {"that day", "the workday before", "the workday after"})
        Me.cmbOccursOnWeekend.Location = New System.Drawing.Point(82, 24)
        Me.cmbOccursOnWeekend.Name = "cmbOccursOnWeekend"
        Me.cmbOccursOnWeekend.Size = New System.Drawing.Size(137, 21)
        Me.cmbOccursOnWeekend.TabIndex = 0
        'lblHappenOn
        Me.lblHappenOn.AutoSize = True
        Me.lblHappenOn.Location = New System.Drawing.Point(17, 27)
        Me.lblHappenOn.Name = "lblHappenOn"
        Me.lblHappenOn.Size = New System.Drawing.Size(60, 13)
        Me.lblHappenOn.TabIndex = 36
        Me.lblHappenOn.Text = "are paid on"
        'grpUnpaidHolidays
        Me.grpUnpaidHolidays.Controls.Add(Me.picSelectAllUnpaidHolidays)
        Me.grpUnpaidHolidays.Controls.Add(Me.picUnselectAllUnpaidHolidays)
        Me.grpUnpaidHolidays.Controls.Add(Me.picEditUnpaidHolidays)
        Me.grpUnpaidHolidays.Controls.Add(Me.clbUnpaidHolidays)
        Me.grpUnpaidHolidays.Location = New System.Drawing.Point(1110, 430)
        Me.grpUnpaidHolidays.Name = "grpUnpaidHolidays"
        Me.grpUnpaidHolidays.Size = New System.Drawing.Size(267, 239)
        Me.grpUnpaidHolidays.TabIndex = 7
        Me.grpUnpaidHolidays.TabStop = False
        Me.grpUnpaidHolidays.Text = "  Unpaid holidays  "
        Me.grpUnpaidHolidays.Visible = False
        'picSelectAllUnpaidHolidays
        Me.picSelectAllUnpaidHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSelectAllUnpaidHolidays.Image = CType(resources.GetObject("picSelectAllUnpaidHolidays.Image"), System.Drawing.Image)
        Me.picSelectAllUnpaidHolidays.Location = New System.Drawing.Point(245, 54)
        Me.picSelectAllUnpaidHolidays.Name = "picSelectAllUnpaidHolidays"
        Me.picSelectAllUnpaidHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picSelectAllUnpaidHolidays.TabIndex = 30
        Me.picSelectAllUnpaidHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSelectAllUnpaidHolidays, "Check all")
        'picUnselectAllUnpaidHolidays
        Me.picUnselectAllUnpaidHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUnselectAllUnpaidHolidays.Image = CType(resources.GetObject("picUnselectAllUnpaidHolidays.Image"), System.Drawing.Image)
        Me.picUnselectAllUnpaidHolidays.Location = New System.Drawing.Point(245, 76)
        Me.picUnselectAllUnpaidHolidays.Name = "picUnselectAllUnpaidHolidays"
        Me.picUnselectAllUnpaidHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picUnselectAllUnpaidHolidays.TabIndex = 29
        Me.picUnselectAllUnpaidHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUnselectAllUnpaidHolidays, "Uncheck all")
        'picEditUnpaidHolidays
        Me.picEditUnpaidHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditUnpaidHolidays.Image = CType(resources.GetObject("picEditUnpaidHolidays.Image"), System.Drawing.Image)
        Me.picEditUnpaidHolidays.Location = New System.Drawing.Point(245, 22)
        Me.picEditUnpaidHolidays.Name = "picEditUnpaidHolidays"
        Me.picEditUnpaidHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picEditUnpaidHolidays.TabIndex = 28
        Me.picEditUnpaidHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditUnpaidHolidays, "Edit")
        'clbUnpaidHolidays
        Me.clbUnpaidHolidays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbUnpaidHolidays.FormattingEnabled = True
        Me.clbUnpaidHolidays.Location = New System.Drawing.Point(17, 22)
        Me.clbUnpaidHolidays.Name = "clbUnpaidHolidays"
        Me.clbUnpaidHolidays.Size = New System.Drawing.Size(222, 195)
        Me.clbUnpaidHolidays.TabIndex = 0
        'chkShown
        Me.chkShown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShown.AutoSize = True
        Me.chkShown.Checked = True
        Me.chkShown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShown.Location = New System.Drawing.Point(753, 551)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(123, 17)
        Me.chkShown.TabIndex = 18
        Me.chkShown.Text = "Include in Cash Plan"
        Me.chkShown.UseVisualStyleBackColor = True
        'picCalcNet
        Me.picCalcNet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalcNet.Image = CType(resources.GetObject("picCalcNet.Image"), System.Drawing.Image)
        Me.picCalcNet.Location = New System.Drawing.Point(245, 24)
        Me.picCalcNet.Name = "picCalcNet"
        Me.picCalcNet.Size = New System.Drawing.Size(16, 16)
        Me.picCalcNet.TabIndex = 24
        Me.picCalcNet.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalcNet, "Calculate")
        'grpNetHourlyPay
        Me.grpNetHourlyPay.Controls.Add(Me.picCalcNet)
        Me.grpNetHourlyPay.Controls.Add(Me.txtNetHourlyRate)
        Me.grpNetHourlyPay.Location = New System.Drawing.Point(291, 92)
        Me.grpNetHourlyPay.Name = "grpNetHourlyPay"
        Me.grpNetHourlyPay.Size = New System.Drawing.Size(267, 58)
        Me.grpNetHourlyPay.TabIndex = 5
        Me.grpNetHourlyPay.TabStop = False
        Me.grpNetHourlyPay.Text = "  Net hourly pay  "
        Me.grpNetHourlyPay.Visible = False
        'txtNetHourlyRate
        Me.txtNetHourlyRate.Location = New System.Drawing.Point(159, 24)
        Me.txtNetHourlyRate.Name = "txtNetHourlyRate"
        Me.txtNetHourlyRate.Size = New System.Drawing.Size(80, 20)
        Me.txtNetHourlyRate.TabIndex = 7
        Me.txtNetHourlyRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblNameColumn
        Me.lblNameColumn.BackColor = System.Drawing.Color.LightGray
        Me.lblNameColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameColumn.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblNameColumn.Location = New System.Drawing.Point(18, 3)
        Me.lblNameColumn.Name = "lblNameColumn"
        Me.lblNameColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblNameColumn.TabIndex = 21
        Me.lblNameColumn.Text = "Description"
        Me.lblNameColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblNetReceiptColumn
        Me.lblNetReceiptColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblNetReceiptColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetReceiptColumn.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblNetReceiptColumn.Location = New System.Drawing.Point(291, 3)
        Me.lblNetReceiptColumn.Name = "lblNetReceiptColumn"
        Me.lblNetReceiptColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblNetReceiptColumn.TabIndex = 22
        Me.lblNetReceiptColumn.Text = "Net pay"
        Me.lblNetReceiptColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblPayPeriodsColumn
        Me.lblPayPeriodsColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblPayPeriodsColumn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPayPeriodsColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriodsColumn.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblPayPeriodsColumn.Location = New System.Drawing.Point(564, 3)
        Me.lblPayPeriodsColumn.Name = "lblPayPeriodsColumn"
        Me.lblPayPeriodsColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblPayPeriodsColumn.TabIndex = 23
        Me.lblPayPeriodsColumn.Text = "Pay periods"
        Me.lblPayPeriodsColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblPaydaysColumn
        Me.lblPaydaysColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblPaydaysColumn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPaydaysColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaydaysColumn.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblPaydaysColumn.Location = New System.Drawing.Point(837, 3)
        Me.lblPaydaysColumn.Name = "lblPaydaysColumn"
        Me.lblPaydaysColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblPaydaysColumn.TabIndex = 24
        Me.lblPaydaysColumn.Text = "Paydays"
        Me.lblPaydaysColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'F_Income
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1122, 582)
        Me.Controls.Add(Me.lblPaydaysColumn)
        Me.Controls.Add(Me.lblPayPeriodsColumn)
        Me.Controls.Add(Me.lblNetReceiptColumn)
        Me.Controls.Add(Me.lblNameColumn)
        Me.Controls.Add(Me.grpWeeklyPayPeriods)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.grpUnpaidHolidays)
        Me.Controls.Add(Me.grpPaydaysOnWeekends)
        Me.Controls.Add(Me.grpPaydayHolidays)
        Me.Controls.Add(Me.grpPaydays)
        Me.Controls.Add(Me.grpIncomeLifespan)
        Me.Controls.Add(Me.grpMonthlyWeekdayPayPeriods)
        Me.Controls.Add(Me.grpPayPeriodStart)
        Me.Controls.Add(Me.grpYearlyPayPeriodsEnd)
        Me.Controls.Add(Me.grpMonthlyPayPeriodsEnd)
        Me.Controls.Add(Me.grpMonthlyWorkdayPayPeriods)
        Me.Controls.Add(Me.grpMonthlyDaysPayPeriods)
        Me.Controls.Add(Me.grpPayPeriods)
        Me.Controls.Add(Me.grpWorkSchedule)
        Me.Controls.Add(Me.grpPaychecks)
        Me.Controls.Add(Me.grpIncomeType)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpNormalCheckAmount)
        Me.Controls.Add(Me.grpNetHourlyPay)
        Me.Controls.Add(Me.grpDailyPayPeriods)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Income"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Income"
        Me.grpIncomeType.ResumeLayout(False)
        Me.grpIncomeType.PerformLayout()
        Me.grpPaychecks.ResumeLayout(False)
        Me.grpPaychecks.PerformLayout()
        Me.grpNormalCheckAmount.ResumeLayout(False)
        Me.grpNormalCheckAmount.PerformLayout()
        Me.grpWorkSchedule.ResumeLayout(False)
        Me.grpWorkSchedule.PerformLayout()
        CType(Me.nudHours_Wed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Sat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Fri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Thu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Tue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Mon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHours_Sun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPayPeriods.ResumeLayout(False)
        Me.grpDailyPayPeriods.ResumeLayout(False)
        Me.grpDailyPayPeriods.PerformLayout()
        CType(Me.nudDailyEveryNDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWeeklyPayPeriods.ResumeLayout(False)
        Me.grpWeeklyPayPeriods.PerformLayout()
        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMonthlyDaysPayPeriods.ResumeLayout(False)
        Me.grpMonthlyDaysPayPeriods.PerformLayout()
        Me.grpMonthlyWorkdayPayPeriods.ResumeLayout(False)
        Me.grpMonthlyWorkdayPayPeriods.PerformLayout()
        Me.grpMonthlyWeekdayPayPeriods.ResumeLayout(False)
        Me.grpMonthlyWeekdayPayPeriods.PerformLayout()
        Me.grpMonthlyPayPeriodsEnd.ResumeLayout(False)
        Me.grpMonthlyPayPeriodsEnd.PerformLayout()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpYearlyPayPeriodsEnd.ResumeLayout(False)
        Me.grpYearlyPayPeriodsEnd.PerformLayout()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPayPeriodStart.ResumeLayout(False)
        Me.grpPayPeriodStart.PerformLayout()
        Me.grpIncomeLifespan.ResumeLayout(False)
        Me.grpIncomeLifespan.PerformLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaydays.ResumeLayout(False)
        Me.grpPaydays.PerformLayout()
        Me.pnlPaydayDelays.ResumeLayout(False)
        Me.pnlPaydayDelays.PerformLayout()
        CType(Me.nudPaycheckDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaydayHolidays.ResumeLayout(False)
        CType(Me.picSelectAllPayHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnselectAllPayHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditPayHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaydaysOnWeekends.ResumeLayout(False)
        Me.grpPaydaysOnWeekends.PerformLayout()
        Me.grpUnpaidHolidays.ResumeLayout(False)
        CType(Me.picSelectAllUnpaidHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnselectAllUnpaidHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditUnpaidHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalcNet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNetHourlyPay.ResumeLayout(False)
        Me.grpNetHourlyPay.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
