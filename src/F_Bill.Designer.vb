Partial Class F_Bill
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Bill))
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblOutgoCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.grpPaymentStart = New System.Windows.Forms.GroupBox()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpPayments = New System.Windows.Forms.GroupBox()
        Me.rdoUnpredictableAmount = New System.Windows.Forms.RadioButton()
        Me.rdoMonthlyPattern = New System.Windows.Forms.RadioButton()
        Me.rdoAmountVariesSlightly = New System.Windows.Forms.RadioButton()
        Me.rdoSameAmount = New System.Windows.Forms.RadioButton()
        Me.grpNormalPaymentAmount = New System.Windows.Forms.GroupBox()
        Me.lblNormAmount = New System.Windows.Forms.Label()
        Me.txtNormalAmount = New System.Windows.Forms.TextBox()
        Me.grpPaymentIsDue = New System.Windows.Forms.GroupBox()
        Me.rdoMonthlyWeekday = New System.Windows.Forms.RadioButton()
        Me.rdoMonthlyWorkday = New System.Windows.Forms.RadioButton()
        Me.rdoDueUnscheduled = New System.Windows.Forms.RadioButton()
        Me.rdoDueYearly = New System.Windows.Forms.RadioButton()
        Me.rdoMonthlyDays = New System.Windows.Forms.RadioButton()
        Me.grpPatternPayments = New System.Windows.Forms.GroupBox()
        Me.picClearPeriodicPayments = New System.Windows.Forms.PictureBox()
        Me.txtDecember = New System.Windows.Forms.TextBox()
        Me.lblDecember = New System.Windows.Forms.Label()
        Me.txtNovember = New System.Windows.Forms.TextBox()
        Me.lblNovember = New System.Windows.Forms.Label()
        Me.txtOctober = New System.Windows.Forms.TextBox()
        Me.lblOctober = New System.Windows.Forms.Label()
        Me.txtSeptember = New System.Windows.Forms.TextBox()
        Me.lblSeptember = New System.Windows.Forms.Label()
        Me.txtAugust = New System.Windows.Forms.TextBox()
        Me.lblAugust = New System.Windows.Forms.Label()
        Me.txtJuly = New System.Windows.Forms.TextBox()
        Me.lblJuly = New System.Windows.Forms.Label()
        Me.txtJune = New System.Windows.Forms.TextBox()
        Me.lblJune = New System.Windows.Forms.Label()
        Me.txtMay = New System.Windows.Forms.TextBox()
        Me.lblMay = New System.Windows.Forms.Label()
        Me.txtApril = New System.Windows.Forms.TextBox()
        Me.lblApril = New System.Windows.Forms.Label()
        Me.txtMarch = New System.Windows.Forms.TextBox()
        Me.lblMarch = New System.Windows.Forms.Label()
        Me.txtFebruary = New System.Windows.Forms.TextBox()
        Me.lblFebruary = New System.Windows.Forms.Label()
        Me.txtJanuary = New System.Windows.Forms.TextBox()
        Me.lblJanuary = New System.Windows.Forms.Label()
        Me.grpDailyDueDates = New System.Windows.Forms.GroupBox()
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
        Me.grpWeeklyDueDates = New System.Windows.Forms.GroupBox()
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
        Me.lblWeeklyDueEvery = New System.Windows.Forms.Label()
        Me.cmbCreditCards = New System.Windows.Forms.ComboBox()
        Me.lblCreditCard = New System.Windows.Forms.Label()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.grpMonthlyDaysPayments = New System.Windows.Forms.GroupBox()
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
        Me.grpMonthlyPayments = New System.Windows.Forms.GroupBox()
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
        Me.grpPaymentLifespan = New System.Windows.Forms.GroupBox()
        Me.dtpStopDate = New System.Windows.Forms.DateTimePicker()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.nudOccursNTimes = New System.Windows.Forms.NumericUpDown()
        Me.rdoOccursNTimes = New System.Windows.Forms.RadioButton()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.grpMonthlyWorkdayPayments = New System.Windows.Forms.GroupBox()
        Me.cmbMonthlyWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonthlyWorkdayDueOn = New System.Windows.Forms.Label()
        Me.lblMonthlyWorkdayWorkday = New System.Windows.Forms.Label()
        Me.grpMonthlyWeekdayPayments = New System.Windows.Forms.GroupBox()
        Me.cmbMonthlyDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.cmbMonthlyWeekInTheMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonthlyWeekdayEndOn = New System.Windows.Forms.Label()
        Me.grpYearlyPayments = New System.Windows.Forms.GroupBox()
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
        Me.grpPaymentHolidays = New System.Windows.Forms.GroupBox()
        Me.picSelectAllHolidays = New System.Windows.Forms.PictureBox()
        Me.picUnselectAllHolidays = New System.Windows.Forms.PictureBox()
        Me.picEditHolidays = New System.Windows.Forms.PictureBox()
        Me.clbHolidays = New System.Windows.Forms.CheckedListBox()
        Me.grpPaymentsOnWeekends = New System.Windows.Forms.GroupBox()
        Me.cmbOccursOnWeekend = New System.Windows.Forms.ComboBox()
        Me.lblHappenOn = New System.Windows.Forms.Label()
        Me.chkShowAlways = New System.Windows.Forms.CheckBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.grpLeadTime = New System.Windows.Forms.GroupBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.nudPaymentLeadTime = New System.Windows.Forms.NumericUpDown()
        Me.picEditCategory = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picClearCreditCard = New System.Windows.Forms.PictureBox()
        Me.picHistory = New System.Windows.Forms.PictureBox()
        Me.lblNameColumn = New System.Windows.Forms.Label()
        Me.lblPaymentColumn = New System.Windows.Forms.Label()
        Me.lblWhenDueColumn = New System.Windows.Forms.Label()
        Me.lblScheduleColumn = New System.Windows.Forms.Label()
        Me.grpPaymentStart.SuspendLayout()
        Me.grpPayments.SuspendLayout()
        Me.grpNormalPaymentAmount.SuspendLayout()
        Me.grpPaymentIsDue.SuspendLayout()
        Me.grpPatternPayments.SuspendLayout()
        CType(Me.picClearPeriodicPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDailyDueDates.SuspendLayout()
        CType(Me.nudDailyEveryNDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWeeklyDueDates.SuspendLayout()
        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMonthlyDaysPayments.SuspendLayout()
        Me.grpMonthlyPayments.SuspendLayout()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaymentLifespan.SuspendLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMonthlyWorkdayPayments.SuspendLayout()
        Me.grpMonthlyWeekdayPayments.SuspendLayout()
        Me.grpYearlyPayments.SuspendLayout()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaymentHolidays.SuspendLayout()
        CType(Me.picSelectAllHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnselectAllHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaymentsOnWeekends.SuspendLayout()
        Me.grpLeadTime.SuspendLayout()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClearCreditCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'txtName
        Me.txtName.Location = New System.Drawing.Point(102, 34)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(183, 20)
        Me.txtName.TabIndex = 0
        'lblName
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(15, 37)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 13
        Me.lblName.Text = "Name"
        'lblOutgoCategory
        Me.lblOutgoCategory.AutoSize = True
        Me.lblOutgoCategory.Location = New System.Drawing.Point(15, 64)
        Me.lblOutgoCategory.Name = "lblOutgoCategory"
        Me.lblOutgoCategory.Size = New System.Drawing.Size(80, 13)
        Me.lblOutgoCategory.TabIndex = 41
        Me.lblOutgoCategory.Text = "Outgo category"
        'cmbCategories
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.FormattingEnabled = True
        Me.cmbCategories.Location = New System.Drawing.Point(102, 60)
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.Size = New System.Drawing.Size(160, 21)
        Me.cmbCategories.TabIndex = 1
        'grpPaymentStart
        Me.grpPaymentStart.Controls.Add(Me.dtpStartDate)
        Me.grpPaymentStart.Controls.Add(Me.Label1)
        Me.grpPaymentStart.Location = New System.Drawing.Point(837, 28)
        Me.grpPaymentStart.Name = "grpPaymentStart"
        Me.grpPaymentStart.Size = New System.Drawing.Size(267, 57)
        Me.grpPaymentStart.TabIndex = 17
        Me.grpPaymentStart.TabStop = False
        Me.grpPaymentStart.Text = "  A payment is or was due  "
        'dtpStartDate
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(40, 23)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpStartDate.TabIndex = 0
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "on"
        'grpPayments
        Me.grpPayments.Controls.Add(Me.rdoUnpredictableAmount)
        Me.grpPayments.Controls.Add(Me.rdoMonthlyPattern)
        Me.grpPayments.Controls.Add(Me.rdoAmountVariesSlightly)
        Me.grpPayments.Controls.Add(Me.rdoSameAmount)
        Me.grpPayments.Location = New System.Drawing.Point(18, 327)
        Me.grpPayments.Name = "grpPayments"
        Me.grpPayments.Size = New System.Drawing.Size(267, 127)
        Me.grpPayments.TabIndex = 6
        Me.grpPayments.TabStop = False
        Me.grpPayments.Text = "  Payment amounts  "
        'rdoUnpredictableAmount
        Me.rdoUnpredictableAmount.AutoSize = True
        Me.rdoUnpredictableAmount.Checked = True
        Me.rdoUnpredictableAmount.Location = New System.Drawing.Point(17, 96)
        Me.rdoUnpredictableAmount.Name = "rdoUnpredictableAmount"
        Me.rdoUnpredictableAmount.Size = New System.Drawing.Size(107, 17)
        Me.rdoUnpredictableAmount.TabIndex = 3
        Me.rdoUnpredictableAmount.TabStop = True
        Me.rdoUnpredictableAmount.Text = "are unpredictable"
        Me.rdoUnpredictableAmount.UseVisualStyleBackColor = True
        'rdoMonthlyPattern
        Me.rdoMonthlyPattern.AutoSize = True
        Me.rdoMonthlyPattern.Location = New System.Drawing.Point(17, 73)
        Me.rdoMonthlyPattern.Name = "rdoMonthlyPattern"
        Me.rdoMonthlyPattern.Size = New System.Drawing.Size(100, 17)
        Me.rdoMonthlyPattern.TabIndex = 2
        Me.rdoMonthlyPattern.Text = "vary periodically"
        Me.rdoMonthlyPattern.UseVisualStyleBackColor = True
        'rdoAmountVariesSlightly
        Me.rdoAmountVariesSlightly.AutoSize = True
        Me.rdoAmountVariesSlightly.Location = New System.Drawing.Point(17, 50)
        Me.rdoAmountVariesSlightly.Name = "rdoAmountVariesSlightly"
        Me.rdoAmountVariesSlightly.Size = New System.Drawing.Size(101, 17)
        Me.rdoAmountVariesSlightly.TabIndex = 1
        Me.rdoAmountVariesSlightly.Text = "vary only slightly"
        Me.rdoAmountVariesSlightly.UseVisualStyleBackColor = True
        'rdoSameAmount
        Me.rdoSameAmount.AutoSize = True
        Me.rdoSameAmount.Location = New System.Drawing.Point(17, 27)
        Me.rdoSameAmount.Name = "rdoSameAmount"
        Me.rdoSameAmount.Size = New System.Drawing.Size(121, 17)
        Me.rdoSameAmount.TabIndex = 0
        Me.rdoSameAmount.Text = "are always the same"
        Me.rdoSameAmount.UseVisualStyleBackColor = True
        'grpNormalPaymentAmount
        Me.grpNormalPaymentAmount.Controls.Add(Me.lblNormAmount)
        Me.grpNormalPaymentAmount.Controls.Add(Me.txtNormalAmount)
        Me.grpNormalPaymentAmount.Location = New System.Drawing.Point(564, 28)
        Me.grpNormalPaymentAmount.Name = "grpNormalPaymentAmount"
        Me.grpNormalPaymentAmount.Size = New System.Drawing.Size(267, 58)
        Me.grpNormalPaymentAmount.TabIndex = 15
        Me.grpNormalPaymentAmount.TabStop = False
        Me.grpNormalPaymentAmount.Text = "  Normal payment  "
        'lblNormAmount
        Me.lblNormAmount.AutoSize = True
        Me.lblNormAmount.Location = New System.Drawing.Point(17, 27)
        Me.lblNormAmount.Name = "lblNormAmount"
        Me.lblNormAmount.Size = New System.Drawing.Size(128, 13)
        Me.lblNormAmount.TabIndex = 1
        Me.lblNormAmount.Text = "Highest expected amount"
        'txtNormalAmount
        Me.txtNormalAmount.Location = New System.Drawing.Point(171, 24)
        Me.txtNormalAmount.Name = "txtNormalAmount"
        Me.txtNormalAmount.Size = New System.Drawing.Size(80, 20)
        Me.txtNormalAmount.TabIndex = 0
        Me.txtNormalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'grpPaymentIsDue
        Me.grpPaymentIsDue.Controls.Add(Me.rdoMonthlyWeekday)
        Me.grpPaymentIsDue.Controls.Add(Me.rdoMonthlyWorkday)
        Me.grpPaymentIsDue.Controls.Add(Me.rdoDueUnscheduled)
        Me.grpPaymentIsDue.Controls.Add(Me.rdoDueYearly)
        Me.grpPaymentIsDue.Controls.Add(Me.rdoMonthlyDays)
        Me.grpPaymentIsDue.Location = New System.Drawing.Point(18, 172)
        Me.grpPaymentIsDue.Name = "grpPaymentIsDue"
        Me.grpPaymentIsDue.Size = New System.Drawing.Size(267, 149)
        Me.grpPaymentIsDue.TabIndex = 5
        Me.grpPaymentIsDue.TabStop = False
        Me.grpPaymentIsDue.Text = "  Payments are due       "
        'rdoMonthlyWeekday
        Me.rdoMonthlyWeekday.AutoSize = True
        Me.rdoMonthlyWeekday.Location = New System.Drawing.Point(17, 73)
        Me.rdoMonthlyWeekday.Name = "rdoMonthlyWeekday"
        Me.rdoMonthlyWeekday.Size = New System.Drawing.Size(131, 17)
        Me.rdoMonthlyWeekday.TabIndex = 4
        Me.rdoMonthlyWeekday.Text = "monthly on a weekday"
        Me.rdoMonthlyWeekday.UseVisualStyleBackColor = True
        'rdoMonthlyWorkday
        Me.rdoMonthlyWorkday.AutoSize = True
        Me.rdoMonthlyWorkday.Location = New System.Drawing.Point(17, 50)
        Me.rdoMonthlyWorkday.Name = "rdoMonthlyWorkday"
        Me.rdoMonthlyWorkday.Size = New System.Drawing.Size(128, 17)
        Me.rdoMonthlyWorkday.TabIndex = 3
        Me.rdoMonthlyWorkday.Text = "monthly on a workday"
        Me.rdoMonthlyWorkday.UseVisualStyleBackColor = True
        'rdoDueUnscheduled
        Me.rdoDueUnscheduled.AutoSize = True
        Me.rdoDueUnscheduled.Checked = True
        Me.rdoDueUnscheduled.Location = New System.Drawing.Point(17, 119)
        Me.rdoDueUnscheduled.Name = "rdoDueUnscheduled"
        Me.rdoDueUnscheduled.Size = New System.Drawing.Size(145, 17)
        Me.rdoDueUnscheduled.TabIndex = 6
        Me.rdoDueUnscheduled.TabStop = True
        Me.rdoDueUnscheduled.Text = "as needed (unscheduled)"
        Me.rdoDueUnscheduled.UseVisualStyleBackColor = True
        'rdoDueYearly
        Me.rdoDueYearly.AutoSize = True
        Me.rdoDueYearly.Location = New System.Drawing.Point(17, 96)
        Me.rdoDueYearly.Name = "rdoDueYearly"
        Me.rdoDueYearly.Size = New System.Drawing.Size(138, 17)
        Me.rdoDueYearly.TabIndex = 5
        Me.rdoDueYearly.Text = "every one or more years"
        Me.rdoDueYearly.UseVisualStyleBackColor = True
        'rdoMonthlyDays
        Me.rdoMonthlyDays.AutoSize = True
        Me.rdoMonthlyDays.Location = New System.Drawing.Point(17, 27)
        Me.rdoMonthlyDays.Name = "rdoMonthlyDays"
        Me.rdoMonthlyDays.Size = New System.Drawing.Size(61, 17)
        Me.rdoMonthlyDays.TabIndex = 2
        Me.rdoMonthlyDays.Text = "monthly"
        Me.rdoMonthlyDays.UseVisualStyleBackColor = True
        'grpPatternPayments
        Me.grpPatternPayments.Controls.Add(Me.picClearPeriodicPayments)
        Me.grpPatternPayments.Controls.Add(Me.txtDecember)
        Me.grpPatternPayments.Controls.Add(Me.lblDecember)
        Me.grpPatternPayments.Controls.Add(Me.txtNovember)
        Me.grpPatternPayments.Controls.Add(Me.lblNovember)
        Me.grpPatternPayments.Controls.Add(Me.txtOctober)
        Me.grpPatternPayments.Controls.Add(Me.lblOctober)
        Me.grpPatternPayments.Controls.Add(Me.txtSeptember)
        Me.grpPatternPayments.Controls.Add(Me.lblSeptember)
        Me.grpPatternPayments.Controls.Add(Me.txtAugust)
        Me.grpPatternPayments.Controls.Add(Me.lblAugust)
        Me.grpPatternPayments.Controls.Add(Me.txtJuly)
        Me.grpPatternPayments.Controls.Add(Me.lblJuly)
        Me.grpPatternPayments.Controls.Add(Me.txtJune)
        Me.grpPatternPayments.Controls.Add(Me.lblJune)
        Me.grpPatternPayments.Controls.Add(Me.txtMay)
        Me.grpPatternPayments.Controls.Add(Me.lblMay)
        Me.grpPatternPayments.Controls.Add(Me.txtApril)
        Me.grpPatternPayments.Controls.Add(Me.lblApril)
        Me.grpPatternPayments.Controls.Add(Me.txtMarch)
        Me.grpPatternPayments.Controls.Add(Me.lblMarch)
        Me.grpPatternPayments.Controls.Add(Me.txtFebruary)
        Me.grpPatternPayments.Controls.Add(Me.lblFebruary)
        Me.grpPatternPayments.Controls.Add(Me.txtJanuary)
        Me.grpPatternPayments.Controls.Add(Me.lblJanuary)
        Me.grpPatternPayments.Location = New System.Drawing.Point(564, 92)
        Me.grpPatternPayments.Name = "grpPatternPayments"
        Me.grpPatternPayments.Size = New System.Drawing.Size(267, 362)
        Me.grpPatternPayments.TabIndex = 16
        Me.grpPatternPayments.TabStop = False
        Me.grpPatternPayments.Text = "  Periodic payments that vary  "
        'picClearPeriodicPayments
        Me.picClearPeriodicPayments.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClearPeriodicPayments.Image = CType(resources.GetObject("picClearPeriodicPayments.Image"), System.Drawing.Image)
        Me.picClearPeriodicPayments.Location = New System.Drawing.Point(235, 336)
        Me.picClearPeriodicPayments.Name = "picClearPeriodicPayments"
        Me.picClearPeriodicPayments.Size = New System.Drawing.Size(16, 16)
        Me.picClearPeriodicPayments.TabIndex = 59
        Me.picClearPeriodicPayments.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClearPeriodicPayments, "Clear periodic payments")
        'txtDecember
        Me.txtDecember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDecember.Location = New System.Drawing.Point(171, 310)
        Me.txtDecember.Name = "txtDecember"
        Me.txtDecember.Size = New System.Drawing.Size(80, 20)
        Me.txtDecember.TabIndex = 11
        Me.txtDecember.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblDecember
        Me.lblDecember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDecember.AutoSize = True
        Me.lblDecember.Location = New System.Drawing.Point(19, 313)
        Me.lblDecember.Name = "lblDecember"
        Me.lblDecember.Size = New System.Drawing.Size(56, 13)
        Me.lblDecember.TabIndex = 46
        Me.lblDecember.Text = "December"
        'txtNovember
        Me.txtNovember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNovember.Location = New System.Drawing.Point(171, 284)
        Me.txtNovember.Name = "txtNovember"
        Me.txtNovember.Size = New System.Drawing.Size(80, 20)
        Me.txtNovember.TabIndex = 10
        Me.txtNovember.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblNovember
        Me.lblNovember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNovember.AutoSize = True
        Me.lblNovember.Location = New System.Drawing.Point(17, 287)
        Me.lblNovember.Name = "lblNovember"
        Me.lblNovember.Size = New System.Drawing.Size(56, 13)
        Me.lblNovember.TabIndex = 45
        Me.lblNovember.Text = "November"
        'txtOctober
        Me.txtOctober.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOctober.Location = New System.Drawing.Point(171, 258)
        Me.txtOctober.Name = "txtOctober"
        Me.txtOctober.Size = New System.Drawing.Size(80, 20)
        Me.txtOctober.TabIndex = 9
        Me.txtOctober.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblOctober
        Me.lblOctober.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOctober.AutoSize = True
        Me.lblOctober.Location = New System.Drawing.Point(17, 261)
        Me.lblOctober.Name = "lblOctober"
        Me.lblOctober.Size = New System.Drawing.Size(45, 13)
        Me.lblOctober.TabIndex = 44
        Me.lblOctober.Text = "October"
        'txtSeptember
        Me.txtSeptember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSeptember.Location = New System.Drawing.Point(171, 232)
        Me.txtSeptember.Name = "txtSeptember"
        Me.txtSeptember.Size = New System.Drawing.Size(80, 20)
        Me.txtSeptember.TabIndex = 8
        Me.txtSeptember.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblSeptember
        Me.lblSeptember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeptember.AutoSize = True
        Me.lblSeptember.Location = New System.Drawing.Point(17, 235)
        Me.lblSeptember.Name = "lblSeptember"
        Me.lblSeptember.Size = New System.Drawing.Size(58, 13)
        Me.lblSeptember.TabIndex = 43
        Me.lblSeptember.Text = "September"
        'txtAugust
        Me.txtAugust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAugust.Location = New System.Drawing.Point(171, 206)
        Me.txtAugust.Name = "txtAugust"
        Me.txtAugust.Size = New System.Drawing.Size(80, 20)
        Me.txtAugust.TabIndex = 7
        Me.txtAugust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblAugust
        Me.lblAugust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAugust.AutoSize = True
        Me.lblAugust.Location = New System.Drawing.Point(17, 209)
        Me.lblAugust.Name = "lblAugust"
        Me.lblAugust.Size = New System.Drawing.Size(40, 13)
        Me.lblAugust.TabIndex = 42
        Me.lblAugust.Text = "August"
        'txtJuly
        Me.txtJuly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJuly.Location = New System.Drawing.Point(171, 180)
        Me.txtJuly.Name = "txtJuly"
        Me.txtJuly.Size = New System.Drawing.Size(80, 20)
        Me.txtJuly.TabIndex = 6
        Me.txtJuly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblJuly
        Me.lblJuly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJuly.AutoSize = True
        Me.lblJuly.Location = New System.Drawing.Point(17, 183)
        Me.lblJuly.Name = "lblJuly"
        Me.lblJuly.Size = New System.Drawing.Size(25, 13)
        Me.lblJuly.TabIndex = 41
        Me.lblJuly.Text = "July"
        'txtJune
        Me.txtJune.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJune.Location = New System.Drawing.Point(171, 154)
        Me.txtJune.Name = "txtJune"
        Me.txtJune.Size = New System.Drawing.Size(80, 20)
        Me.txtJune.TabIndex = 5
        Me.txtJune.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblJune
        Me.lblJune.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJune.AutoSize = True
        Me.lblJune.Location = New System.Drawing.Point(17, 157)
        Me.lblJune.Name = "lblJune"
        Me.lblJune.Size = New System.Drawing.Size(30, 13)
        Me.lblJune.TabIndex = 39
        Me.lblJune.Text = "June"
        'txtMay
        Me.txtMay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMay.Location = New System.Drawing.Point(171, 128)
        Me.txtMay.Name = "txtMay"
        Me.txtMay.Size = New System.Drawing.Size(80, 20)
        Me.txtMay.TabIndex = 4
        Me.txtMay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblMay
        Me.lblMay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMay.AutoSize = True
        Me.lblMay.Location = New System.Drawing.Point(17, 131)
        Me.lblMay.Name = "lblMay"
        Me.lblMay.Size = New System.Drawing.Size(27, 13)
        Me.lblMay.TabIndex = 35
        Me.lblMay.Text = "May"
        'txtApril
        Me.txtApril.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApril.Location = New System.Drawing.Point(171, 102)
        Me.txtApril.Name = "txtApril"
        Me.txtApril.Size = New System.Drawing.Size(80, 20)
        Me.txtApril.TabIndex = 3
        Me.txtApril.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblApril
        Me.lblApril.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApril.AutoSize = True
        Me.lblApril.Location = New System.Drawing.Point(17, 105)
        Me.lblApril.Name = "lblApril"
        Me.lblApril.Size = New System.Drawing.Size(27, 13)
        Me.lblApril.TabIndex = 33
        Me.lblApril.Text = "April"
        'txtMarch
        Me.txtMarch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarch.Location = New System.Drawing.Point(171, 76)
        Me.txtMarch.Name = "txtMarch"
        Me.txtMarch.Size = New System.Drawing.Size(80, 20)
        Me.txtMarch.TabIndex = 2
        Me.txtMarch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblMarch
        Me.lblMarch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMarch.AutoSize = True
        Me.lblMarch.Location = New System.Drawing.Point(17, 79)
        Me.lblMarch.Name = "lblMarch"
        Me.lblMarch.Size = New System.Drawing.Size(37, 13)
        Me.lblMarch.TabIndex = 29
        Me.lblMarch.Text = "March"
        'txtFebruary
        Me.txtFebruary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFebruary.Location = New System.Drawing.Point(171, 50)
        Me.txtFebruary.Name = "txtFebruary"
        Me.txtFebruary.Size = New System.Drawing.Size(80, 20)
        Me.txtFebruary.TabIndex = 1
        Me.txtFebruary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblFebruary
        Me.lblFebruary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFebruary.AutoSize = True
        Me.lblFebruary.Location = New System.Drawing.Point(17, 53)
        Me.lblFebruary.Name = "lblFebruary"
        Me.lblFebruary.Size = New System.Drawing.Size(48, 13)
        Me.lblFebruary.TabIndex = 27
        Me.lblFebruary.Text = "February"
        'txtJanuary
        Me.txtJanuary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJanuary.Location = New System.Drawing.Point(171, 24)
        Me.txtJanuary.Name = "txtJanuary"
        Me.txtJanuary.Size = New System.Drawing.Size(80, 20)
        Me.txtJanuary.TabIndex = 0
        Me.txtJanuary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblJanuary
        Me.lblJanuary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJanuary.AutoSize = True
        Me.lblJanuary.Location = New System.Drawing.Point(17, 27)
        Me.lblJanuary.Name = "lblJanuary"
        Me.lblJanuary.Size = New System.Drawing.Size(44, 13)
        Me.lblJanuary.TabIndex = 24
        Me.lblJanuary.Text = "January"
        'grpDailyDueDates
        Me.grpDailyDueDates.Controls.Add(Me.rdoDailyEveryNDays)
        Me.grpDailyDueDates.Controls.Add(Me.rdoDailyOccursOnDaily)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailySaturday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailyFriday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailyThursday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailyWednesday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailyTuesday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailyMonday)
        Me.grpDailyDueDates.Controls.Add(Me.chkDailySunday)
        Me.grpDailyDueDates.Controls.Add(Me.lblDailyDays)
        Me.grpDailyDueDates.Controls.Add(Me.nudDailyEveryNDays)
        Me.grpDailyDueDates.Location = New System.Drawing.Point(291, 28)
        Me.grpDailyDueDates.Name = "grpDailyDueDates"
        Me.grpDailyDueDates.Size = New System.Drawing.Size(267, 226)
        Me.grpDailyDueDates.TabIndex = 8
        Me.grpDailyDueDates.TabStop = False
        Me.grpDailyDueDates.Text = "  Daily due dates are  "
        Me.grpDailyDueDates.Visible = False
        'rdoDailyEveryNDays
        Me.rdoDailyEveryNDays.AutoSize = True
        Me.rdoDailyEveryNDays.Checked = True
        Me.rdoDailyEveryNDays.Location = New System.Drawing.Point(20, 25)
        Me.rdoDailyEveryNDays.Name = "rdoDailyEveryNDays"
        Me.rdoDailyEveryNDays.Size = New System.Drawing.Size(51, 17)
        Me.rdoDailyEveryNDays.TabIndex = 0
        Me.rdoDailyEveryNDays.TabStop = True
        Me.rdoDailyEveryNDays.Text = "every"
        Me.rdoDailyEveryNDays.UseVisualStyleBackColor = True
        'rdoDailyOccursOnDaily
        Me.rdoDailyOccursOnDaily.AutoSize = True
        Me.rdoDailyOccursOnDaily.Location = New System.Drawing.Point(20, 55)
        Me.rdoDailyOccursOnDaily.Name = "rdoDailyOccursOnDaily"
        Me.rdoDailyOccursOnDaily.Size = New System.Drawing.Size(37, 17)
        Me.rdoDailyOccursOnDaily.TabIndex = 2
        Me.rdoDailyOccursOnDaily.Text = "on"
        Me.rdoDailyOccursOnDaily.UseVisualStyleBackColor = True
        'chkDailySaturday
        Me.chkDailySaturday.AutoSize = True
        Me.chkDailySaturday.Location = New System.Drawing.Point(96, 194)
        Me.chkDailySaturday.Name = "chkDailySaturday"
        Me.chkDailySaturday.Size = New System.Drawing.Size(68, 17)
        Me.chkDailySaturday.TabIndex = 9
        Me.chkDailySaturday.Text = "Saturday"
        Me.chkDailySaturday.UseVisualStyleBackColor = True
        'chkDailyFriday
        Me.chkDailyFriday.AutoSize = True
        Me.chkDailyFriday.Location = New System.Drawing.Point(96, 171)
        Me.chkDailyFriday.Name = "chkDailyFriday"
        Me.chkDailyFriday.Size = New System.Drawing.Size(54, 17)
        Me.chkDailyFriday.TabIndex = 8
        Me.chkDailyFriday.Text = "Friday"
        Me.chkDailyFriday.UseVisualStyleBackColor = True
        'chkDailyThursday
        Me.chkDailyThursday.AutoSize = True
        Me.chkDailyThursday.Location = New System.Drawing.Point(96, 148)
        Me.chkDailyThursday.Name = "chkDailyThursday"
        Me.chkDailyThursday.Size = New System.Drawing.Size(70, 17)
        Me.chkDailyThursday.TabIndex = 7
        Me.chkDailyThursday.Text = "Thursday"
        Me.chkDailyThursday.UseVisualStyleBackColor = True
        'chkDailyWednesday
        Me.chkDailyWednesday.AutoSize = True
        Me.chkDailyWednesday.Location = New System.Drawing.Point(96, 125)
        Me.chkDailyWednesday.Name = "chkDailyWednesday"
        Me.chkDailyWednesday.Size = New System.Drawing.Size(83, 17)
        Me.chkDailyWednesday.TabIndex = 6
        Me.chkDailyWednesday.Text = "Wednesday"
        Me.chkDailyWednesday.UseVisualStyleBackColor = True
        'chkDailyTuesday
        Me.chkDailyTuesday.AutoSize = True
        Me.chkDailyTuesday.Location = New System.Drawing.Point(96, 102)
        Me.chkDailyTuesday.Name = "chkDailyTuesday"
        Me.chkDailyTuesday.Size = New System.Drawing.Size(67, 17)
        Me.chkDailyTuesday.TabIndex = 5
        Me.chkDailyTuesday.Text = "Tuesday"
        Me.chkDailyTuesday.UseVisualStyleBackColor = True
        'chkDailyMonday
        Me.chkDailyMonday.AutoSize = True
        Me.chkDailyMonday.Location = New System.Drawing.Point(96, 79)
        Me.chkDailyMonday.Name = "chkDailyMonday"
        Me.chkDailyMonday.Size = New System.Drawing.Size(64, 17)
        Me.chkDailyMonday.TabIndex = 4
        Me.chkDailyMonday.Text = "Monday"
        Me.chkDailyMonday.UseVisualStyleBackColor = True
        'chkDailySunday
        Me.chkDailySunday.AutoSize = True
        Me.chkDailySunday.Location = New System.Drawing.Point(96, 56)
        Me.chkDailySunday.Name = "chkDailySunday"
        Me.chkDailySunday.Size = New System.Drawing.Size(62, 17)
        Me.chkDailySunday.TabIndex = 3
        Me.chkDailySunday.Text = "Sunday"
        Me.chkDailySunday.UseVisualStyleBackColor = True
        'lblDailyDays
        Me.lblDailyDays.AutoSize = True
        Me.lblDailyDays.Location = New System.Drawing.Point(156, 27)
        Me.lblDailyDays.Name = "lblDailyDays"
        Me.lblDailyDays.Size = New System.Drawing.Size(35, 13)
        Me.lblDailyDays.TabIndex = 28
        Me.lblDailyDays.Text = "day(s)"
        'nudDailyEveryNDays
        Me.nudDailyEveryNDays.Location = New System.Drawing.Point(96, 25)
        Me.nudDailyEveryNDays.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDailyEveryNDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDailyEveryNDays.Name = "nudDailyEveryNDays"
        Me.nudDailyEveryNDays.Size = New System.Drawing.Size(54, 20)
        Me.nudDailyEveryNDays.TabIndex = 1
        Me.nudDailyEveryNDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'grpWeeklyDueDates
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklySaturday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklyFriday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklyThursday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklyWednesday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklyTuesday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklyMonday)
        Me.grpWeeklyDueDates.Controls.Add(Me.rdoWeeklySunday)
        Me.grpWeeklyDueDates.Controls.Add(Me.lblWeeklyOn)
        Me.grpWeeklyDueDates.Controls.Add(Me.lblWeeklyWeeks)
        Me.grpWeeklyDueDates.Controls.Add(Me.nudWeeklyEveryNWeeks)
        Me.grpWeeklyDueDates.Controls.Add(Me.lblWeeklyDueEvery)
        Me.grpWeeklyDueDates.Location = New System.Drawing.Point(291, 260)
        Me.grpWeeklyDueDates.Name = "grpWeeklyDueDates"
        Me.grpWeeklyDueDates.Size = New System.Drawing.Size(267, 219)
        Me.grpWeeklyDueDates.TabIndex = 9
        Me.grpWeeklyDueDates.TabStop = False
        Me.grpWeeklyDueDates.Text = "  Weekly due dates are  "
        Me.grpWeeklyDueDates.Visible = False
        'rdoWeeklySaturday
        Me.rdoWeeklySaturday.AutoSize = True
        Me.rdoWeeklySaturday.Location = New System.Drawing.Point(96, 191)
        Me.rdoWeeklySaturday.Name = "rdoWeeklySaturday"
        Me.rdoWeeklySaturday.Size = New System.Drawing.Size(67, 17)
        Me.rdoWeeklySaturday.TabIndex = 7
        Me.rdoWeeklySaturday.Text = "Saturday"
        Me.rdoWeeklySaturday.UseVisualStyleBackColor = True
        'rdoWeeklyFriday
        Me.rdoWeeklyFriday.AutoSize = True
        Me.rdoWeeklyFriday.Location = New System.Drawing.Point(96, 168)
        Me.rdoWeeklyFriday.Name = "rdoWeeklyFriday"
        Me.rdoWeeklyFriday.Size = New System.Drawing.Size(53, 17)
        Me.rdoWeeklyFriday.TabIndex = 6
        Me.rdoWeeklyFriday.Text = "Friday"
        Me.rdoWeeklyFriday.UseVisualStyleBackColor = True
        'rdoWeeklyThursday
        Me.rdoWeeklyThursday.AutoSize = True
        Me.rdoWeeklyThursday.Location = New System.Drawing.Point(96, 145)
        Me.rdoWeeklyThursday.Name = "rdoWeeklyThursday"
        Me.rdoWeeklyThursday.Size = New System.Drawing.Size(69, 17)
        Me.rdoWeeklyThursday.TabIndex = 5
        Me.rdoWeeklyThursday.Text = "Thursday"
        Me.rdoWeeklyThursday.UseVisualStyleBackColor = True
        'rdoWeeklyWednesday
        Me.rdoWeeklyWednesday.AutoSize = True
        Me.rdoWeeklyWednesday.Location = New System.Drawing.Point(96, 122)
        Me.rdoWeeklyWednesday.Name = "rdoWeeklyWednesday"
        Me.rdoWeeklyWednesday.Size = New System.Drawing.Size(82, 17)
        Me.rdoWeeklyWednesday.TabIndex = 4
        Me.rdoWeeklyWednesday.Text = "Wednesday"
        Me.rdoWeeklyWednesday.UseVisualStyleBackColor = True
        'rdoWeeklyTuesday
        Me.rdoWeeklyTuesday.AutoSize = True
        Me.rdoWeeklyTuesday.Location = New System.Drawing.Point(96, 99)
        Me.rdoWeeklyTuesday.Name = "rdoWeeklyTuesday"
        Me.rdoWeeklyTuesday.Size = New System.Drawing.Size(66, 17)
        Me.rdoWeeklyTuesday.TabIndex = 3
        Me.rdoWeeklyTuesday.Text = "Tuesday"
        Me.rdoWeeklyTuesday.UseVisualStyleBackColor = True
        'rdoWeeklyMonday
        Me.rdoWeeklyMonday.AutoSize = True
        Me.rdoWeeklyMonday.Location = New System.Drawing.Point(96, 76)
        Me.rdoWeeklyMonday.Name = "rdoWeeklyMonday"
        Me.rdoWeeklyMonday.Size = New System.Drawing.Size(63, 17)
        Me.rdoWeeklyMonday.TabIndex = 2
        Me.rdoWeeklyMonday.Text = "Monday"
        Me.rdoWeeklyMonday.UseVisualStyleBackColor = True
        'rdoWeeklySunday
        Me.rdoWeeklySunday.AutoSize = True
        Me.rdoWeeklySunday.Checked = True
        Me.rdoWeeklySunday.Location = New System.Drawing.Point(96, 53)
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
        Me.lblWeeklyWeeks.Location = New System.Drawing.Point(156, 27)
        Me.lblWeeklyWeeks.Name = "lblWeeklyWeeks"
        Me.lblWeeklyWeeks.Size = New System.Drawing.Size(44, 13)
        Me.lblWeeklyWeeks.TabIndex = 46
        Me.lblWeeklyWeeks.Text = "week(s)"
        'nudWeeklyEveryNWeeks
        Me.nudWeeklyEveryNWeeks.Location = New System.Drawing.Point(96, 25)
        Me.nudWeeklyEveryNWeeks.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Name = "nudWeeklyEveryNWeeks"
        Me.nudWeeklyEveryNWeeks.Size = New System.Drawing.Size(54, 20)
        Me.nudWeeklyEveryNWeeks.TabIndex = 0
        Me.nudWeeklyEveryNWeeks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblWeeklyDueEvery
        Me.lblWeeklyDueEvery.AutoSize = True
        Me.lblWeeklyDueEvery.Location = New System.Drawing.Point(17, 27)
        Me.lblWeeklyDueEvery.Name = "lblWeeklyDueEvery"
        Me.lblWeeklyDueEvery.Size = New System.Drawing.Size(33, 13)
        Me.lblWeeklyDueEvery.TabIndex = 35
        Me.lblWeeklyDueEvery.Text = "every"
        'cmbCreditCards
        Me.cmbCreditCards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditCards.Enabled = False
        Me.cmbCreditCards.FormattingEnabled = True
        Me.cmbCreditCards.Location = New System.Drawing.Point(102, 114)
        Me.cmbCreditCards.Name = "cmbCreditCards"
        Me.cmbCreditCards.Size = New System.Drawing.Size(160, 21)
        Me.cmbCreditCards.TabIndex = 3
        'lblCreditCard
        Me.lblCreditCard.AutoSize = True
        Me.lblCreditCard.Location = New System.Drawing.Point(15, 118)
        Me.lblCreditCard.Name = "lblCreditCard"
        Me.lblCreditCard.Size = New System.Drawing.Size(58, 13)
        Me.lblCreditCard.TabIndex = 56
        Me.lblCreditCard.Text = "Credit card"
        'cmbHowPaid
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.FormattingEnabled = True
        Me.cmbHowPaid.Location = New System.Drawing.Point(102, 87)
        Me.cmbHowPaid.Name = "cmbHowPaid"
        Me.cmbHowPaid.Size = New System.Drawing.Size(160, 21)
        Me.cmbHowPaid.TabIndex = 2
        'lblHowPaid
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(15, 90)
        Me.lblHowPaid.Name = "lblHowPaid"
        Me.lblHowPaid.Size = New System.Drawing.Size(52, 13)
        Me.lblHowPaid.TabIndex = 55
        Me.lblHowPaid.Text = "How paid"
        'grpMonthlyDaysPayments
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chkLast)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk28th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk27th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk26th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk25th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk24th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk23rd)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk22nd)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk21st)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk20th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk19th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk18th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk17th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk16th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk15th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk14th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk13th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk12th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk11th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk10th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk9th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk8th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk7th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk6th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk5th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk4th)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk3rd)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk2nd)
        Me.grpMonthlyDaysPayments.Controls.Add(Me.chk1st)
        Me.grpMonthlyDaysPayments.Location = New System.Drawing.Point(1110, 28)
        Me.grpMonthlyDaysPayments.Name = "grpMonthlyDaysPayments"
        Me.grpMonthlyDaysPayments.Size = New System.Drawing.Size(267, 167)
        Me.grpMonthlyDaysPayments.TabIndex = 10
        Me.grpMonthlyDaysPayments.TabStop = False
        Me.grpMonthlyDaysPayments.Text = "  Monthly payments are due on the  "
        Me.grpMonthlyDaysPayments.Visible = False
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
        'grpMonthlyPayments
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyDecember)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyNovember)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyOctober)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlySeptember)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyAugust)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyJuly)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyJune)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyMay)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyApril)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyMarch)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyFebruary)
        Me.grpMonthlyPayments.Controls.Add(Me.chkMonthlyJanuary)
        Me.grpMonthlyPayments.Controls.Add(Me.rdoPayPeriodsInSpecificMonths)
        Me.grpMonthlyPayments.Controls.Add(Me.rdoMonthlyEveryMMonths)
        Me.grpMonthlyPayments.Controls.Add(Me.Label17)
        Me.grpMonthlyPayments.Controls.Add(Me.nudMonthlyEveryMMonths)
        Me.grpMonthlyPayments.Location = New System.Drawing.Point(1110, 327)
        Me.grpMonthlyPayments.Name = "grpMonthlyPayments"
        Me.grpMonthlyPayments.Size = New System.Drawing.Size(267, 196)
        Me.grpMonthlyPayments.TabIndex = 13
        Me.grpMonthlyPayments.TabStop = False
        Me.grpMonthlyPayments.Text = "  Monthly payments are due  "
        'chkMonthlyDecember
        Me.chkMonthlyDecember.AutoSize = True
        Me.chkMonthlyDecember.Location = New System.Drawing.Point(140, 169)
        Me.chkMonthlyDecember.Name = "chkMonthlyDecember"
        Me.chkMonthlyDecember.Size = New System.Drawing.Size(75, 17)
        Me.chkMonthlyDecember.TabIndex = 14
        Me.chkMonthlyDecember.Text = "December"
        Me.chkMonthlyDecember.UseVisualStyleBackColor = True
        'chkMonthlyNovember
        Me.chkMonthlyNovember.AutoSize = True
        Me.chkMonthlyNovember.Location = New System.Drawing.Point(140, 146)
        Me.chkMonthlyNovember.Name = "chkMonthlyNovember"
        Me.chkMonthlyNovember.Size = New System.Drawing.Size(75, 17)
        Me.chkMonthlyNovember.TabIndex = 13
        Me.chkMonthlyNovember.Text = "November"
        Me.chkMonthlyNovember.UseVisualStyleBackColor = True
        'chkMonthlyOctober
        Me.chkMonthlyOctober.AutoSize = True
        Me.chkMonthlyOctober.Location = New System.Drawing.Point(140, 123)
        Me.chkMonthlyOctober.Name = "chkMonthlyOctober"
        Me.chkMonthlyOctober.Size = New System.Drawing.Size(64, 17)
        Me.chkMonthlyOctober.TabIndex = 12
        Me.chkMonthlyOctober.Text = "October"
        Me.chkMonthlyOctober.UseVisualStyleBackColor = True
        'chkMonthlySeptember
        Me.chkMonthlySeptember.AutoSize = True
        Me.chkMonthlySeptember.Location = New System.Drawing.Point(140, 100)
        Me.chkMonthlySeptember.Name = "chkMonthlySeptember"
        Me.chkMonthlySeptember.Size = New System.Drawing.Size(77, 17)
        Me.chkMonthlySeptember.TabIndex = 11
        Me.chkMonthlySeptember.Text = "September"
        Me.chkMonthlySeptember.UseVisualStyleBackColor = True
        'chkMonthlyAugust
        Me.chkMonthlyAugust.AutoSize = True
        Me.chkMonthlyAugust.Location = New System.Drawing.Point(140, 77)
        Me.chkMonthlyAugust.Name = "chkMonthlyAugust"
        Me.chkMonthlyAugust.Size = New System.Drawing.Size(59, 17)
        Me.chkMonthlyAugust.TabIndex = 10
        Me.chkMonthlyAugust.Text = "August"
        Me.chkMonthlyAugust.UseVisualStyleBackColor = True
        'chkMonthlyJuly
        Me.chkMonthlyJuly.AutoSize = True
        Me.chkMonthlyJuly.Location = New System.Drawing.Point(140, 54)
        Me.chkMonthlyJuly.Name = "chkMonthlyJuly"
        Me.chkMonthlyJuly.Size = New System.Drawing.Size(44, 17)
        Me.chkMonthlyJuly.TabIndex = 9
        Me.chkMonthlyJuly.Text = "July"
        Me.chkMonthlyJuly.UseVisualStyleBackColor = True
        'chkMonthlyJune
        Me.chkMonthlyJune.AutoSize = True
        Me.chkMonthlyJune.Location = New System.Drawing.Point(71, 169)
        Me.chkMonthlyJune.Name = "chkMonthlyJune"
        Me.chkMonthlyJune.Size = New System.Drawing.Size(49, 17)
        Me.chkMonthlyJune.TabIndex = 8
        Me.chkMonthlyJune.Text = "June"
        Me.chkMonthlyJune.UseVisualStyleBackColor = True
        'chkMonthlyMay
        Me.chkMonthlyMay.AutoSize = True
        Me.chkMonthlyMay.Location = New System.Drawing.Point(71, 146)
        Me.chkMonthlyMay.Name = "chkMonthlyMay"
        Me.chkMonthlyMay.Size = New System.Drawing.Size(46, 17)
        Me.chkMonthlyMay.TabIndex = 7
        Me.chkMonthlyMay.Text = "May"
        Me.chkMonthlyMay.UseVisualStyleBackColor = True
        'chkMonthlyApril
        Me.chkMonthlyApril.AutoSize = True
        Me.chkMonthlyApril.Location = New System.Drawing.Point(71, 123)
        Me.chkMonthlyApril.Name = "chkMonthlyApril"
        Me.chkMonthlyApril.Size = New System.Drawing.Size(46, 17)
        Me.chkMonthlyApril.TabIndex = 6
        Me.chkMonthlyApril.Text = "April"
        Me.chkMonthlyApril.UseVisualStyleBackColor = True
        'chkMonthlyMarch
        Me.chkMonthlyMarch.AutoSize = True
        Me.chkMonthlyMarch.Location = New System.Drawing.Point(71, 100)
        Me.chkMonthlyMarch.Name = "chkMonthlyMarch"
        Me.chkMonthlyMarch.Size = New System.Drawing.Size(56, 17)
        Me.chkMonthlyMarch.TabIndex = 5
        Me.chkMonthlyMarch.Text = "March"
        Me.chkMonthlyMarch.UseVisualStyleBackColor = True
        'chkMonthlyFebruary
        Me.chkMonthlyFebruary.AutoSize = True
        Me.chkMonthlyFebruary.Location = New System.Drawing.Point(71, 77)
        Me.chkMonthlyFebruary.Name = "chkMonthlyFebruary"
        Me.chkMonthlyFebruary.Size = New System.Drawing.Size(67, 17)
        Me.chkMonthlyFebruary.TabIndex = 4
        Me.chkMonthlyFebruary.Text = "February"
        Me.chkMonthlyFebruary.UseVisualStyleBackColor = True
        'chkMonthlyJanuary
        Me.chkMonthlyJanuary.AutoSize = True
        Me.chkMonthlyJanuary.Location = New System.Drawing.Point(71, 54)
        Me.chkMonthlyJanuary.Name = "chkMonthlyJanuary"
        Me.chkMonthlyJanuary.Size = New System.Drawing.Size(63, 17)
        Me.chkMonthlyJanuary.TabIndex = 3
        Me.chkMonthlyJanuary.Text = "January"
        Me.chkMonthlyJanuary.UseVisualStyleBackColor = True
        'rdoPayPeriodsInSpecificMonths
        Me.rdoPayPeriodsInSpecificMonths.AutoSize = True
        Me.rdoPayPeriodsInSpecificMonths.Location = New System.Drawing.Point(17, 53)
        Me.rdoPayPeriodsInSpecificMonths.Name = "rdoPayPeriodsInSpecificMonths"
        Me.rdoPayPeriodsInSpecificMonths.Size = New System.Drawing.Size(33, 17)
        Me.rdoPayPeriodsInSpecificMonths.TabIndex = 2
        Me.rdoPayPeriodsInSpecificMonths.Text = "in"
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
        'grpPaymentLifespan
        Me.grpPaymentLifespan.Controls.Add(Me.dtpStopDate)
        Me.grpPaymentLifespan.Controls.Add(Me.rdoStopDate)
        Me.grpPaymentLifespan.Controls.Add(Me.lblTimes)
        Me.grpPaymentLifespan.Controls.Add(Me.nudOccursNTimes)
        Me.grpPaymentLifespan.Controls.Add(Me.rdoOccursNTimes)
        Me.grpPaymentLifespan.Controls.Add(Me.rdoNoEndDate)
        Me.grpPaymentLifespan.Location = New System.Drawing.Point(837, 91)
        Me.grpPaymentLifespan.Name = "grpPaymentLifespan"
        Me.grpPaymentLifespan.Size = New System.Drawing.Size(267, 113)
        Me.grpPaymentLifespan.TabIndex = 18
        Me.grpPaymentLifespan.TabStop = False
        Me.grpPaymentLifespan.Text = "  Payments will last  "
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
        'grpMonthlyWorkdayPayments
        Me.grpMonthlyWorkdayPayments.Controls.Add(Me.cmbMonthlyWorkdayInMonth)
        Me.grpMonthlyWorkdayPayments.Controls.Add(Me.lblMonthlyWorkdayDueOn)
        Me.grpMonthlyWorkdayPayments.Controls.Add(Me.lblMonthlyWorkdayWorkday)
        Me.grpMonthlyWorkdayPayments.Location = New System.Drawing.Point(1110, 201)
        Me.grpMonthlyWorkdayPayments.Name = "grpMonthlyWorkdayPayments"
        Me.grpMonthlyWorkdayPayments.Size = New System.Drawing.Size(267, 57)
        Me.grpMonthlyWorkdayPayments.TabIndex = 11
        Me.grpMonthlyWorkdayPayments.TabStop = False
        Me.grpMonthlyWorkdayPayments.Text = "  Monthly workday payments  "
        Me.grpMonthlyWorkdayPayments.Visible = False
        'cmbMonthlyWorkdayInMonth
        Me.cmbMonthlyWorkdayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyWorkdayInMonth.FormattingEnabled = True
        Me.cmbMonthlyWorkdayInMonth.Location = New System.Drawing.Point(100, 24)
        Me.cmbMonthlyWorkdayInMonth.Name = "cmbMonthlyWorkdayInMonth"
        Me.cmbMonthlyWorkdayInMonth.Size = New System.Drawing.Size(77, 22)
        Me.cmbMonthlyWorkdayInMonth.TabIndex = 0
        'lblMonthlyWorkdayDueOn
        Me.lblMonthlyWorkdayDueOn.AutoSize = True
        Me.lblMonthlyWorkdayDueOn.Location = New System.Drawing.Point(17, 27)
        Me.lblMonthlyWorkdayDueOn.Name = "lblMonthlyWorkdayDueOn"
        Me.lblMonthlyWorkdayDueOn.Size = New System.Drawing.Size(76, 13)
        Me.lblMonthlyWorkdayDueOn.TabIndex = 35
        Me.lblMonthlyWorkdayDueOn.Text = "are due on the"
        'lblMonthlyWorkdayWorkday
        Me.lblMonthlyWorkdayWorkday.AutoSize = True
        Me.lblMonthlyWorkdayWorkday.Location = New System.Drawing.Point(183, 27)
        Me.lblMonthlyWorkdayWorkday.Name = "lblMonthlyWorkdayWorkday"
        Me.lblMonthlyWorkdayWorkday.Size = New System.Drawing.Size(47, 13)
        Me.lblMonthlyWorkdayWorkday.TabIndex = 28
        Me.lblMonthlyWorkdayWorkday.Text = "workday"
        'grpMonthlyWeekdayPayments
        Me.grpMonthlyWeekdayPayments.Controls.Add(Me.cmbMonthlyDayOfWeek)
        Me.grpMonthlyWeekdayPayments.Controls.Add(Me.cmbMonthlyWeekInTheMonth)
        Me.grpMonthlyWeekdayPayments.Controls.Add(Me.lblMonthlyWeekdayEndOn)
        Me.grpMonthlyWeekdayPayments.Location = New System.Drawing.Point(1110, 264)
        Me.grpMonthlyWeekdayPayments.Name = "grpMonthlyWeekdayPayments"
        Me.grpMonthlyWeekdayPayments.Size = New System.Drawing.Size(267, 57)
        Me.grpMonthlyWeekdayPayments.TabIndex = 12
        Me.grpMonthlyWeekdayPayments.TabStop = False
        Me.grpMonthlyWeekdayPayments.Text = "  Monthly weekday payments"
        Me.grpMonthlyWeekdayPayments.Visible = False
        'cmbMonthlyDayOfWeek
        Me.cmbMonthlyDayOfWeek.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyDayOfWeek.FormattingEnabled = True
        Me.cmbMonthlyDayOfWeek.Location = New System.Drawing.Point(163, 24)
        Me.cmbMonthlyDayOfWeek.Name = "cmbMonthlyDayOfWeek"
        Me.cmbMonthlyDayOfWeek.Size = New System.Drawing.Size(98, 22)
        Me.cmbMonthlyDayOfWeek.TabIndex = 1
        'cmbMonthlyWeekInTheMonth
        Me.cmbMonthlyWeekInTheMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonthlyWeekInTheMonth.FormattingEnabled = True
        Me.cmbMonthlyWeekInTheMonth.Location = New System.Drawing.Point(96, 24)
        Me.cmbMonthlyWeekInTheMonth.Name = "cmbMonthlyWeekInTheMonth"
        Me.cmbMonthlyWeekInTheMonth.Size = New System.Drawing.Size(61, 22)
        Me.cmbMonthlyWeekInTheMonth.TabIndex = 0
        'lblMonthlyWeekdayEndOn
        Me.lblMonthlyWeekdayEndOn.AutoSize = True
        Me.lblMonthlyWeekdayEndOn.Location = New System.Drawing.Point(17, 27)
        Me.lblMonthlyWeekdayEndOn.Name = "lblMonthlyWeekdayEndOn"
        Me.lblMonthlyWeekdayEndOn.Size = New System.Drawing.Size(76, 13)
        Me.lblMonthlyWeekdayEndOn.TabIndex = 35
        Me.lblMonthlyWeekdayEndOn.Text = "are due on the"
        'grpYearlyPayments
        Me.grpYearlyPayments.Controls.Add(Me.cmbYearlyDayOfWeek)
        Me.grpYearlyPayments.Controls.Add(Me.lblYearlyWorkdayInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.lblYearlyDayInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.cmbYearlyWeekInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.cmbYearlyWorkdayInMonth)
        Me.grpYearlyPayments.Controls.Add(Me.cmbYearlyDayInMonth)
        Me.grpYearlyPayments.Controls.Add(Me.rdoYearlyWeekdayInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.rdoYearlyWorkdayInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.rdoYearlyDayInTheMonth)
        Me.grpYearlyPayments.Controls.Add(Me.lblOnThe)
        Me.grpYearlyPayments.Controls.Add(Me.lblYearlyEvery)
        Me.grpYearlyPayments.Controls.Add(Me.lblYearlyYears)
        Me.grpYearlyPayments.Controls.Add(Me.nudYearlyEveryYYears)
        Me.grpYearlyPayments.Controls.Add(Me.cmbYearlyMonth)
        Me.grpYearlyPayments.Controls.Add(Me.lblYearlyIn)
        Me.grpYearlyPayments.Location = New System.Drawing.Point(291, 485)
        Me.grpYearlyPayments.Name = "grpYearlyPayments"
        Me.grpYearlyPayments.Size = New System.Drawing.Size(267, 147)
        Me.grpYearlyPayments.TabIndex = 14
        Me.grpYearlyPayments.TabStop = False
        Me.grpYearlyPayments.Text = "  Yearly payments are due  "
        'cmbYearlyDayOfWeek
        Me.cmbYearlyDayOfWeek.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayOfWeek.FormattingEnabled = True
        Me.cmbYearlyDayOfWeek.Location = New System.Drawing.Point(148, 111)
        Me.cmbYearlyDayOfWeek.Name = "cmbYearlyDayOfWeek"
        Me.cmbYearlyDayOfWeek.Size = New System.Drawing.Size(98, 22)
        Me.cmbYearlyDayOfWeek.TabIndex = 8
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
        Me.cmbYearlyWeekInTheMonth.TabIndex = 7
        'cmbYearlyWorkdayInMonth
        Me.cmbYearlyWorkdayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyWorkdayInMonth.FormattingEnabled = True
        Me.cmbYearlyWorkdayInMonth.Location = New System.Drawing.Point(75, 84)
        Me.cmbYearlyWorkdayInMonth.Name = "cmbYearlyWorkdayInMonth"
        Me.cmbYearlyWorkdayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyWorkdayInMonth.TabIndex = 5
        'cmbYearlyDayInMonth
        Me.cmbYearlyDayInMonth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYearlyDayInMonth.FormattingEnabled = True
        Me.cmbYearlyDayInMonth.Location = New System.Drawing.Point(75, 56)
        Me.cmbYearlyDayInMonth.Name = "cmbYearlyDayInMonth"
        Me.cmbYearlyDayInMonth.Size = New System.Drawing.Size(67, 22)
        Me.cmbYearlyDayInMonth.TabIndex = 3
        'rdoYearlyWeekdayInTheMonth
        Me.rdoYearlyWeekdayInTheMonth.AutoSize = True
        Me.rdoYearlyWeekdayInTheMonth.Location = New System.Drawing.Point(55, 114)
        Me.rdoYearlyWeekdayInTheMonth.Name = "rdoYearlyWeekdayInTheMonth"
        Me.rdoYearlyWeekdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWeekdayInTheMonth.TabIndex = 6
        Me.rdoYearlyWeekdayInTheMonth.UseVisualStyleBackColor = True
        'rdoYearlyWorkdayInTheMonth
        Me.rdoYearlyWorkdayInTheMonth.AutoSize = True
        Me.rdoYearlyWorkdayInTheMonth.Location = New System.Drawing.Point(55, 87)
        Me.rdoYearlyWorkdayInTheMonth.Name = "rdoYearlyWorkdayInTheMonth"
        Me.rdoYearlyWorkdayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyWorkdayInTheMonth.TabIndex = 4
        Me.rdoYearlyWorkdayInTheMonth.UseVisualStyleBackColor = True
        'rdoYearlyDayInTheMonth
        Me.rdoYearlyDayInTheMonth.AutoSize = True
        Me.rdoYearlyDayInTheMonth.Checked = True
        Me.rdoYearlyDayInTheMonth.Location = New System.Drawing.Point(55, 59)
        Me.rdoYearlyDayInTheMonth.Name = "rdoYearlyDayInTheMonth"
        Me.rdoYearlyDayInTheMonth.Size = New System.Drawing.Size(14, 13)
        Me.rdoYearlyDayInTheMonth.TabIndex = 2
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
        Me.nudYearlyEveryYYears.TabIndex = 1
        Me.nudYearlyEveryYYears.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'cmbYearlyMonth
        Me.cmbYearlyMonth.FormattingEnabled = True
        Me.cmbYearlyMonth.Location = New System.Drawing.Point(35, 24)
        Me.cmbYearlyMonth.Name = "cmbYearlyMonth"
        Me.cmbYearlyMonth.Size = New System.Drawing.Size(91, 21)
        Me.cmbYearlyMonth.TabIndex = 0
        'lblYearlyIn
        Me.lblYearlyIn.AutoSize = True
        Me.lblYearlyIn.Location = New System.Drawing.Point(17, 27)
        Me.lblYearlyIn.Name = "lblYearlyIn"
        Me.lblYearlyIn.Size = New System.Drawing.Size(15, 13)
        Me.lblYearlyIn.TabIndex = 66
        Me.lblYearlyIn.Text = "in"
        'grpPaymentHolidays
        Me.grpPaymentHolidays.Controls.Add(Me.picSelectAllHolidays)
        Me.grpPaymentHolidays.Controls.Add(Me.picUnselectAllHolidays)
        Me.grpPaymentHolidays.Controls.Add(Me.picEditHolidays)
        Me.grpPaymentHolidays.Controls.Add(Me.clbHolidays)
        Me.grpPaymentHolidays.Location = New System.Drawing.Point(837, 210)
        Me.grpPaymentHolidays.Name = "grpPaymentHolidays"
        Me.grpPaymentHolidays.Size = New System.Drawing.Size(267, 235)
        Me.grpPaymentHolidays.TabIndex = 19
        Me.grpPaymentHolidays.TabStop = False
        Me.grpPaymentHolidays.Text = "  Payments due on these holidays are rescheduled  "
        'picSelectAllHolidays
        Me.picSelectAllHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSelectAllHolidays.Image = CType(resources.GetObject("picSelectAllHolidays.Image"), System.Drawing.Image)
        Me.picSelectAllHolidays.Location = New System.Drawing.Point(245, 54)
        Me.picSelectAllHolidays.Name = "picSelectAllHolidays"
        Me.picSelectAllHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picSelectAllHolidays.TabIndex = 30
        Me.picSelectAllHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSelectAllHolidays, "Check all")
        'picUnselectAllHolidays
        Me.picUnselectAllHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUnselectAllHolidays.Image = CType(resources.GetObject("picUnselectAllHolidays.Image"), System.Drawing.Image)
        Me.picUnselectAllHolidays.Location = New System.Drawing.Point(245, 76)
        Me.picUnselectAllHolidays.Name = "picUnselectAllHolidays"
        Me.picUnselectAllHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picUnselectAllHolidays.TabIndex = 29
        Me.picUnselectAllHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUnselectAllHolidays, "Uncheck all")
        'picEditHolidays
        Me.picEditHolidays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditHolidays.Image = CType(resources.GetObject("picEditHolidays.Image"), System.Drawing.Image)
        Me.picEditHolidays.Location = New System.Drawing.Point(245, 22)
        Me.picEditHolidays.Name = "picEditHolidays"
        Me.picEditHolidays.Size = New System.Drawing.Size(16, 16)
        Me.picEditHolidays.TabIndex = 28
        Me.picEditHolidays.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditHolidays, "Edit")
        'clbHolidays
        Me.clbHolidays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbHolidays.FormattingEnabled = True
        Me.clbHolidays.Location = New System.Drawing.Point(17, 22)
        Me.clbHolidays.Name = "clbHolidays"
        Me.clbHolidays.Size = New System.Drawing.Size(222, 195)
        Me.clbHolidays.TabIndex = 0
        'grpPaymentsOnWeekends
        Me.grpPaymentsOnWeekends.Controls.Add(Me.cmbOccursOnWeekend)
        Me.grpPaymentsOnWeekends.Controls.Add(Me.lblHappenOn)
        Me.grpPaymentsOnWeekends.Location = New System.Drawing.Point(837, 451)
        Me.grpPaymentsOnWeekends.Name = "grpPaymentsOnWeekends"
        Me.grpPaymentsOnWeekends.Size = New System.Drawing.Size(267, 59)
        Me.grpPaymentsOnWeekends.TabIndex = 20
        Me.grpPaymentsOnWeekends.TabStop = False
        Me.grpPaymentsOnWeekends.Text = "  Payments due on a weekend or checked holiday  "
        'cmbOccursOnWeekend
        Me.cmbOccursOnWeekend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOccursOnWeekend.FormattingEnabled = True
        Me.cmbOccursOnWeekend.Items.AddRange(New Object() {"that day", "the workday before", "the workday after"})
        Me.cmbOccursOnWeekend.Location = New System.Drawing.Point(92, 24)
        Me.cmbOccursOnWeekend.Name = "cmbOccursOnWeekend"
        Me.cmbOccursOnWeekend.Size = New System.Drawing.Size(137, 21)
        Me.cmbOccursOnWeekend.TabIndex = 0
        'lblHappenOn
        Me.lblHappenOn.AutoSize = True
        Me.lblHappenOn.Location = New System.Drawing.Point(17, 27)
        Me.lblHappenOn.Name = "lblHappenOn"
        Me.lblHappenOn.Size = New System.Drawing.Size(69, 13)
        Me.lblHappenOn.TabIndex = 36
        Me.lblHappenOn.Text = "are moved to"
        'chkShowAlways
        Me.chkShowAlways.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAlways.AutoSize = True
        Me.chkShowAlways.Location = New System.Drawing.Point(713, 559)
        Me.chkShowAlways.Name = "chkShowAlways"
        Me.chkShowAlways.Size = New System.Drawing.Size(164, 17)
        Me.chkShowAlways.TabIndex = 22
        Me.chkShowAlways.Text = "When included, always show"
        Me.chkShowAlways.UseVisualStyleBackColor = True
        'chkActive
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(598, 559)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(109, 17)
        Me.chkActive.TabIndex = 21
        Me.chkActive.Text = "Include in Cash Plan"
        Me.chkActive.UseVisualStyleBackColor = True
        'btnAgain
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(883, 554)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(134, 24)
        Me.btnAgain.TabIndex = 23
        Me.btnAgain.Text = "Save && Add Another"
        Me.btnAgain.UseVisualStyleBackColor = False
        'btnDone
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.Location = New System.Drawing.Point(1023, 554)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(88, 24)
        Me.btnDone.TabIndex = 24
        Me.btnDone.Text = "Save && Exit"
        Me.btnDone.UseVisualStyleBackColor = False
        'chkSelect
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Enabled = False
        Me.chkSelect.Location = New System.Drawing.Point(102, 141)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(174, 17)
        Me.chkSelect.TabIndex = 4
        Me.chkSelect.Text = "I'll select a card when I pay bills"
        Me.chkSelect.UseVisualStyleBackColor = True
        'grpLeadTime
        Me.grpLeadTime.Controls.Add(Me.lblDays)
        Me.grpLeadTime.Controls.Add(Me.nudPaymentLeadTime)
        Me.grpLeadTime.Location = New System.Drawing.Point(18, 460)
        Me.grpLeadTime.Name = "grpLeadTime"
        Me.grpLeadTime.Size = New System.Drawing.Size(267, 59)
        Me.grpLeadTime.TabIndex = 7
        Me.grpLeadTime.TabStop = False
        Me.grpLeadTime.Text = "  Add a payment lead time of  "
        'lblDays
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(77, 29)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(79, 13)
        Me.lblDays.TabIndex = 61
        Me.lblDays.Text = "business day(s)"
        'nudPaymentLeadTime
        Me.nudPaymentLeadTime.Location = New System.Drawing.Point(17, 27)
        Me.nudPaymentLeadTime.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudPaymentLeadTime.Name = "nudPaymentLeadTime"
        Me.nudPaymentLeadTime.Size = New System.Drawing.Size(54, 20)
        Me.nudPaymentLeadTime.TabIndex = 0
        'picEditCategory
        Me.picEditCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditCategory.Image = CType(resources.GetObject("picEditCategory.Image"), System.Drawing.Image)
        Me.picEditCategory.Location = New System.Drawing.Point(268, 60)
        Me.picEditCategory.Name = "picEditCategory"
        Me.picEditCategory.Size = New System.Drawing.Size(16, 16)
        Me.picEditCategory.TabIndex = 57
        Me.picEditCategory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditCategory, "Edit outgo categories")
        'picClearCreditCard
        Me.picClearCreditCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClearCreditCard.Image = CType(resources.GetObject("picClearCreditCard.Image"), System.Drawing.Image)
        Me.picClearCreditCard.Location = New System.Drawing.Point(268, 114)
        Me.picClearCreditCard.Name = "picClearCreditCard"
        Me.picClearCreditCard.Size = New System.Drawing.Size(16, 16)
        Me.picClearCreditCard.TabIndex = 58
        Me.picClearCreditCard.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClearCreditCard, "Clear credit card")
        'picHistory
        Me.picHistory.BackColor = System.Drawing.Color.PeachPuff
        Me.picHistory.Image = CType(resources.GetObject("picHistory.Image"), System.Drawing.Image)
        Me.picHistory.Location = New System.Drawing.Point(799, 6)
        Me.picHistory.Name = "picHistory"
        Me.picHistory.Size = New System.Drawing.Size(16, 16)
        Me.picHistory.TabIndex = 68
        Me.picHistory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHistory, "Display payment history")
        'lblNameColumn
        Me.lblNameColumn.BackColor = System.Drawing.Color.LightGray
        Me.lblNameColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameColumn.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblNameColumn.Location = New System.Drawing.Point(18, 3)
        Me.lblNameColumn.Name = "lblNameColumn"
        Me.lblNameColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblNameColumn.TabIndex = 61
        Me.lblNameColumn.Text = "Description"
        Me.lblNameColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblPaymentColumn
        Me.lblPaymentColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblPaymentColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentColumn.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblPaymentColumn.Location = New System.Drawing.Point(564, 3)
        Me.lblPaymentColumn.Name = "lblPaymentColumn"
        Me.lblPaymentColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblPaymentColumn.TabIndex = 63
        Me.lblPaymentColumn.Text = "Payment amount"
        Me.lblPaymentColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblWhenDueColumn
        Me.lblWhenDueColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblWhenDueColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhenDueColumn.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblWhenDueColumn.Location = New System.Drawing.Point(291, 3)
        Me.lblWhenDueColumn.Name = "lblWhenDueColumn"
        Me.lblWhenDueColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblWhenDueColumn.TabIndex = 65
        Me.lblWhenDueColumn.Text = "When payments are due"
        Me.lblWhenDueColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblScheduleColumn
        Me.lblScheduleColumn.BackColor = System.Drawing.Color.PeachPuff
        Me.lblScheduleColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScheduleColumn.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblScheduleColumn.Location = New System.Drawing.Point(837, 3)
        Me.lblScheduleColumn.Name = "lblScheduleColumn"
        Me.lblScheduleColumn.Size = New System.Drawing.Size(267, 22)
        Me.lblScheduleColumn.TabIndex = 67
        Me.lblScheduleColumn.Text = "Payment schedule"
        Me.lblScheduleColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'F_Bill
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1123, 590)
        Me.Controls.Add(Me.picHistory)
        Me.Controls.Add(Me.lblScheduleColumn)
        Me.Controls.Add(Me.lblWhenDueColumn)
        Me.Controls.Add(Me.lblPaymentColumn)
        Me.Controls.Add(Me.lblNameColumn)
        Me.Controls.Add(Me.picClearCreditCard)
        Me.Controls.Add(Me.picEditCategory)
        Me.Controls.Add(Me.grpLeadTime)
        Me.Controls.Add(Me.chkSelect)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.chkShowAlways)
        Me.Controls.Add(Me.grpPaymentsOnWeekends)
        Me.Controls.Add(Me.grpPaymentHolidays)
        Me.Controls.Add(Me.grpYearlyPayments)
        Me.Controls.Add(Me.grpMonthlyWeekdayPayments)
        Me.Controls.Add(Me.grpMonthlyWorkdayPayments)
        Me.Controls.Add(Me.grpPaymentLifespan)
        Me.Controls.Add(Me.grpMonthlyPayments)
        Me.Controls.Add(Me.grpMonthlyDaysPayments)
        Me.Controls.Add(Me.cmbCreditCards)
        Me.Controls.Add(Me.lblCreditCard)
        Me.Controls.Add(Me.cmbHowPaid)
        Me.Controls.Add(Me.lblHowPaid)
        Me.Controls.Add(Me.grpWeeklyDueDates)
        Me.Controls.Add(Me.grpDailyDueDates)
        Me.Controls.Add(Me.grpPatternPayments)
        Me.Controls.Add(Me.grpPaymentIsDue)
        Me.Controls.Add(Me.grpNormalPaymentAmount)
        Me.Controls.Add(Me.grpPayments)
        Me.Controls.Add(Me.grpPaymentStart)
        Me.Controls.Add(Me.lblOutgoCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1126, 629)
        Me.Name = "F_Bill"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bill"
        Me.grpPaymentStart.ResumeLayout(False)
        Me.grpPaymentStart.PerformLayout()
        Me.grpPayments.ResumeLayout(False)
        Me.grpPayments.PerformLayout()
        Me.grpNormalPaymentAmount.ResumeLayout(False)
        Me.grpNormalPaymentAmount.PerformLayout()
        Me.grpPaymentIsDue.ResumeLayout(False)
        Me.grpPaymentIsDue.PerformLayout()
        Me.grpPatternPayments.ResumeLayout(False)
        Me.grpPatternPayments.PerformLayout()
        CType(Me.picClearPeriodicPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDailyDueDates.ResumeLayout(False)
        Me.grpDailyDueDates.PerformLayout()
        CType(Me.nudDailyEveryNDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWeeklyDueDates.ResumeLayout(False)
        Me.grpWeeklyDueDates.PerformLayout()
        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMonthlyDaysPayments.ResumeLayout(False)
        Me.grpMonthlyDaysPayments.PerformLayout()
        Me.grpMonthlyPayments.ResumeLayout(False)
        Me.grpMonthlyPayments.PerformLayout()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaymentLifespan.ResumeLayout(False)
        Me.grpPaymentLifespan.PerformLayout()
        CType(Me.nudOccursNTimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMonthlyWorkdayPayments.ResumeLayout(False)
        Me.grpMonthlyWorkdayPayments.PerformLayout()
        Me.grpMonthlyWeekdayPayments.ResumeLayout(False)
        Me.grpMonthlyWeekdayPayments.PerformLayout()
        Me.grpYearlyPayments.ResumeLayout(False)
        Me.grpYearlyPayments.PerformLayout()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaymentHolidays.ResumeLayout(False)
        CType(Me.picSelectAllHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnselectAllHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaymentsOnWeekends.ResumeLayout(False)
        Me.grpPaymentsOnWeekends.PerformLayout()
        Me.grpLeadTime.ResumeLayout(False)
        Me.grpLeadTime.PerformLayout()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClearCreditCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
