''' <summary>
''' Fills the pattern controls shared by the income, bill and credit card forms. Combo items are
''' C_ComboboxItemWithTag, and their tags are what C_Build_Monthly_Pattern and
''' C_Build_Yearly_Pattern read back. The forms select items by index when showing a stored
''' pattern, so the order below is part of the contract: value N sits at index N - 1 and the
''' "Last" item (tag 0) is the last one; weekdays run Sunday to Saturday with tags 3 to 9
''' (OrdinalSelection), so the index is the tag minus 3; months run January to December with tags 1
''' to 12.
''' </summary>
Public Class C_Populate_Pattern_Tabs
    ''' <summary>
    ''' Days run only to the 28th, so every month holds the chosen day; later days are "Last".
    ''' </summary>
    Private Const miDAYS_IN_LIST As Integer = 28
    ''' <summary>
    ''' February always has exactly 20 workdays, the fewest of any month.
    ''' </summary>
    Private Const miWORKDAYS_IN_LIST As Integer = 20
    ''' <summary>
    ''' Every month holds at least four of each weekday.
    ''' </summary>
    Private Const miWEEKS_IN_LIST As Integer = 4
    Private Const mtLAST As String = "Last"

    ''' <summary>
    ''' The items are the C_Holiday objects themselves, in list order, shown by Name; the forms cast
    ''' them back to read Key.
    ''' </summary>
    Public Sub PopulateHolidays(ByVal HolidayList As CheckedListBox)
        Dim loHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
        loHolidays.SortByListOrder()
        HolidayList.BeginUpdate()
        HolidayList.Items.Clear()
        HolidayList.DisplayMember = "Name"
        For Each loHoliday As C_Holiday In loHolidays.Items
            HolidayList.Items.Add(loHoliday)
        Next
        HolidayList.EndUpdate()
    End Sub

    ''' <summary>
    ''' The Nth day combo: 1st to 28th (tags 1 to 28), then Last (tag 0).
    ''' </summary>
    Public Sub PopulateNthDayCombobox(ByVal DayCombo As ComboBox)
        FillNthCombobox(DayCombo, miDAYS_IN_LIST)
    End Sub

    ''' <summary>
    ''' Names the weekday radio buttons, in tab order from Sunday, after the current culture's days.
    ''' </summary>
    Public Sub PopulateWeeklyGroupbox(ByVal WeeklyGroup As GroupBox)
        Dim ltDayNames() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames
        Dim liDay As Integer = -1
        For Each loRadio As RadioButton In WeeklyGroup.Controls.OfType(Of RadioButton)().OrderBy(Function(rBtn) rBtn.TabIndex)
            liDay += 1
            loRadio.Text = ltDayNames(liDay)
        Next
    End Sub

    ''' <summary>
    ''' Workday and week-in-month combos, the day-of-week combo, and the names of the twelve month
    ''' check boxes in the months group (tab order, January first).
    ''' </summary>
    Public Sub PopulateMonthlyColumn(ByVal cmbWorkdayInMonth As ComboBox, ByVal cmbWeekInTheMonth As ComboBox, ByVal cmbDayOfWeek As ComboBox, ByVal grpMonths As GroupBox)
        FillNthCombobox(cmbWorkdayInMonth, miWORKDAYS_IN_LIST)
        FillNthCombobox(cmbWeekInTheMonth, miWEEKS_IN_LIST)
        FillDayOfWeekCombobox(cmbDayOfWeek)

        Dim loDateProperties As New C_DateProperties
        Dim liMonth As Integer = 0
        For Each loCheckBox As CheckBox In grpMonths.Controls.OfType(Of CheckBox)().OrderBy(Function(cBox) cBox.TabIndex)
            liMonth += 1
            loCheckBox.Text = loDateProperties.MonthName(liMonth)
        Next
    End Sub

    Public Sub PopulateYearlyTab(ByVal cmbDayInMonth As ComboBox, ByVal cmbWorkdayInMonth As ComboBox, ByVal cmbWeekInTheMonth As ComboBox, ByVal cmbDayOfWeek As ComboBox, ByVal cmbMonth As ComboBox)
        FillNthCombobox(cmbDayInMonth, miDAYS_IN_LIST)
        FillNthCombobox(cmbWorkdayInMonth, miWORKDAYS_IN_LIST)
        FillNthCombobox(cmbWeekInTheMonth, miWEEKS_IN_LIST)
        FillDayOfWeekCombobox(cmbDayOfWeek)

        Dim loComboboxMethods As New C_ComboboxMethods
        Dim loDateProperties As New C_DateProperties
        cmbMonth.BeginUpdate()
        cmbMonth.Items.Clear()
        cmbMonth.DisplayMember = "DisplayText"
        For liMonth As Integer = 1 To 12
            loComboboxMethods.AddComboboxItem(cmbMonth, loDateProperties.MonthName(liMonth), liMonth.ToString)
        Next
        cmbMonth.SelectedIndex = 0
        cmbMonth.EndUpdate()
    End Sub

    Private Sub FillDayOfWeekCombobox(ByVal DayOfWeekCombo As ComboBox)
        Dim loComboboxMethods As New C_ComboboxMethods
        Dim ltDayNames() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames
        DayOfWeekCombo.BeginUpdate()
        DayOfWeekCombo.Items.Clear()
        DayOfWeekCombo.DisplayMember = "DisplayText"
        For liDay As Integer = 0 To 6
            loComboboxMethods.AddComboboxItem(DayOfWeekCombo, ltDayNames(liDay), (liDay + CInt(M_Enums.OrdinalSelection.Sunday)).ToString)
        Next
        DayOfWeekCombo.SelectedIndex = 0
        DayOfWeekCombo.EndUpdate()
    End Sub

    Private Sub FillNthCombobox(ByVal NthCombo As ComboBox, ByVal Count As Integer)
        Dim loComboboxMethods As New C_ComboboxMethods
        Dim loDateProperties As New C_DateProperties
        NthCombo.BeginUpdate()
        NthCombo.Items.Clear()
        NthCombo.DisplayMember = "DisplayText"
        For liNth As Integer = 1 To Count
            loComboboxMethods.AddComboboxItem(NthCombo, loDateProperties.OrdinalNumber(liNth), liNth.ToString)
        Next
        loComboboxMethods.AddComboboxItem(NthCombo, mtLAST, "0")
        NthCombo.SelectedIndex = 0
        NthCombo.EndUpdate()
    End Sub
End Class
