Public Class F_WeeklySchedule

    'the date currently shown in the week selector
    Private maCurrentDate As Date = Now
    'array of datetimes representing the dates of the week the schedule is
    '  being modified for
    Private maWeekDates(6) As Date
    'if one or more changes have been made
    Private mbChangesMade As Boolean = False
    'if data is changed but not saved
    Private mbDataChanged As Boolean
    'temporary flag to ignore date-change when form closes if changes are not saved
    Private mbIgnoreChange As Boolean = False
    'decimal array representing number of hours of work scheduled for each day
    Private mcHoursPerDay() As Decimal = {}
    'the schedule index to be modified
    Private miScheduleIndex As Integer = 0
    'list of labels on the form having dates
    Private moDayDates As New List(Of Label)
    'list of labels on the form representing days of the week
    Private moDayNames As New List(Of Label)
    'the income for which the schedule is applied
    Private moIC As C_Income
    'lists of numericup-downs on the form
    Private moOvertimeHours As New List(Of NumericUpDown)
    Private moOvertimeMultipliers As New List(Of NumericUpDown)
    Private moRegularHours As New List(Of NumericUpDown)
    'dates for beginning and ending of the week being reviewed/changed
    Private moSaturdayDate As New C_Date
    Private moSundayDate As New C_Date
    'string representing the income of which the schedule will be changed
    Private mtIncomeKey As String = String.Empty
    'string representing the name of the income
    Private mtName As String = String.Empty
    '
    '
    '
    ''' <summary>
    ''' whether or not a change has been made
    ''' </summary>
    Public ReadOnly Property ChangesMade As Boolean
        Get
            ' This is set only by a successful save and is never cleared by a later reset.
            ChangesMade = mbChangesMade
        End Get
    End Property
    '
    ''' <summary>
    ''' sets the index of the income to be changed
    ''' </summary>
    Public WriteOnly Property IncomeKey As String
        Set(ByVal NewValue As String)
            mtIncomeKey = NewValue
        End Set
    End Property
    '
    ''' <summary>
    ''' sets the name of the income to be updated
    ''' </summary>
    Public WriteOnly Property IncomeName As String
        Set(ByVal NewValue As String)
            mtName = NewValue
        End Set
    End Property
    '
    '
    '
    Private Sub F_WeeklySchedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'check for changes not saved
        Dim loFM As New C_FormMethods
        ' Continuing saves before closing, and cancelling keeps the form open with its edits.
        Select Case loFM.KeepChangedData(Me, mbDataChanged, "")
            Case M_Enums.YesNCancel.Yes           'continuing
                SaveSchedule()
            Case M_Enums.YesNCancel.Cancel           'cancelling
                e.Cancel = True
        End Select
        '
    End Sub
    ''' <summary>
    ''' The form's KeyPreview is on, so Esc reaches this handler from any control. The close still
    ''' goes through the unsaved-changes check.
    ''' </summary>
    Private Sub F_WeeklySchedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            'Esc (Exit)
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub
    Private Sub F_WeeklySchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'get the income information
        Dim loICs As New C_Incomes(gtApp_Incomes_Path)
        moIC = loICs.ItemByKey(mtIncomeKey)
        mcHoursPerDay = moIC.HoursPerDay
        loICs = Nothing
        '
        'List the Labels for days of the week and the corresponding dates of this week
        ' on this form
        For Each labl As Label In (From lbl In Controls.OfType(Of Label)() Order By lbl.TabIndex)
            Select Case labl.TabIndex
                Case 24 To 30
                    moDayDates.Add(labl)
                Case 33 To 39
                    moDayNames.Add(labl)
            End Select
            '
        Next
        'List the Numeric Updowns for this form by days of the week, indexing as follows
        ' 0. Sunday, 3. Monday, 6. Tuesday, 9. Wednesday, 12. Thursday, 15. Friday and 18. Saturday.
        Dim loNUDs = From numupdwn In Controls.OfType(Of NumericUpDown)() Order By numupdwn.TabIndex
        ' The 21 spinners are ordered by TabIndex 3 to 23, and every group of three must be
        ' regular, overtime, then multiplier for one day. A count that is not a multiple of 3
        ' would index past the end.
        For liCtr As Integer = 0 To loNUDs.Count - 1 Step 3
            moRegularHours.Add(loNUDs(liCtr))
            moOvertimeHours.Add(loNUDs(liCtr + 1))
            moOvertimeMultipliers.Add(loNUDs(liCtr + 2))
        Next
        '
        'set the income name in the form
        lblName.Text = mtName
        '
        'populate the day names
        PopulateDayNames()
        '
        'populate the schedule
        PopulateSchedule()
    End Sub
    Private Sub F_WeeklySchedule_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Both flags are cleared once loading is complete, so opening and closing without edits
        ' neither prompts nor reports a change.
        mbChangesMade = False
        mbDataChanged = False
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        JumpAWeek(1)
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        JumpAWeek(-1)
    End Sub
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        'reset the schedule
        ResetSchedule()
    End Sub
    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        'save the data and prepare to enter another change
        SaveSchedule()
        'put the cursor in the week date field
        dtpWeekStartDate.Focus()
    End Sub
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        'save the data and exit the form
        SaveSchedule()
        Me.Close()
    End Sub
    Private Sub dtpWeekStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpWeekStartDate.ValueChanged
        If Not mbIgnoreChange Then
            Dim loDP As New C_DateProperties
            ' A date still inside the shown Sunday-to-Saturday week needs no prompt or reload, so
            ' only the remembered date moves.
            If loDP.DateWithinRange(dtpWeekStartDate.Value, moSundayDate.BaseDate, moSaturdayDate.BaseDate) Then
                maCurrentDate = dtpWeekStartDate.Value
                Exit Sub
            End If
            Select Case New C_FormMethods().KeepChangedData(Me, mbDataChanged, "")
                Case M_Enums.YesNCancel.Yes          'continue
                    ' This must run before PopulateSchedule, because SaveSchedule writes to
                    ' moSundayDate and miScheduleIndex, which still describe the week being left.
                    SaveSchedule()
                Case M_Enums.YesNCancel.Cancel          'cancel
                    ' Setting Value again raises this handler, so the flag stops the restore from
                    ' prompting a second time.
                    mbIgnoreChange = True
                    dtpWeekStartDate.Value = maCurrentDate
                    mbIgnoreChange = False
                    Exit Sub
            End Select
            ' Other answers from KeepChangedData drop the edits and load the newly chosen week.
            PopulateSchedule()
            maCurrentDate = dtpWeekStartDate.Value
        End If
    End Sub

    Private Sub Numeric_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRegularHours_Sun.ValueChanged, nudOvertimeMultiplier_Sun.ValueChanged, nudOvertime_Sun.ValueChanged, nudRegularHours_Mon.ValueChanged, nudOvertimeMultiplier_Mon.ValueChanged, nudOvertime_Mon.ValueChanged, nudRegularHours_Tue.ValueChanged, nudOvertimeMultiplier_Tue.ValueChanged, nudOvertime_Tue.ValueChanged, nudRegularHours_Wed.ValueChanged, nudOvertimeMultiplier_Wed.ValueChanged, nudOvertime_Wed.ValueChanged, nudRegularHours_Thu.ValueChanged, nudOvertimeMultiplier_Thu.ValueChanged, nudOvertime_Thu.ValueChanged, nudRegularHours_Fri.ValueChanged, nudOvertimeMultiplier_Fri.ValueChanged, nudOvertime_Fri.ValueChanged, nudRegularHours_Sat.ValueChanged, nudOvertimeMultiplier_Sat.ValueChanged, nudOvertime_Sat.ValueChanged
        mbDataChanged = True
    End Sub

    Private Sub picCalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCalendar.Click
        Dim loFM As New C_FormMethods
        loFM.OpenReferenceCalendar(Me)
    End Sub
    '
    '
    '
    Private Sub JumpAWeek(ByVal Increment As Integer)
        Dim loDate As New C_Date
        loDate.BaseDate = dtpWeekStartDate.Value
        loDate.AddWeeks(Increment)
        ' Setting Value raises dtpWeekStartDate_ValueChanged, which handles the save prompt and
        ' the reload.
        dtpWeekStartDate.Value = loDate.BaseDate
        dtpWeekStartDate.Focus()
    End Sub
    Private Sub PopulateDayNames()
        'this sub populates the labels for the days of the week with the
        ' day names of the current culture, starting on Sunday
        Dim laDayNames() As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames
        Dim liDayIndex As Integer = -1
        For Each labl As Label In moDayNames
            liDayIndex += 1
            labl.Text = laDayNames(liDayIndex)
        Next
    End Sub
    Private Sub PopulateSchedule()
        'this sub populates the schedule for the 7 days of the specified
        ' work-week.  basically you could start the week on any day, if you
        ' wanted to, but for this example, the week starts on Sunday and
        ' ends on Saturday.
        Dim tbExclude As Boolean = True
        'determine Sunday of this Work Week
        moSundayDate.BaseDate = dtpWeekStartDate.Value
        moSundayDate.SwitchToDay(DayOfWeek.Sunday, False)
        'populate the dates
        Dim loDate As New C_Date
        loDate.BaseDate = moSundayDate.BaseDate
        Dim liIndx As Integer = -1
        For Each labl As Label In moDayDates
            labl.Text = loDate.BaseDate.ToShortDateString
            liIndx += 1
            maWeekDates(liIndx) = loDate.BaseDate
            loDate.AddDays(1)
        Next
        'datetime of the following saturday
        moSaturdayDate.BaseDate = loDate.BaseDate
        moSaturdayDate.AddDays(-1)
        '
        'see if an existing schedule is available to work with
        Dim loWSs As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' Stored weeks are keyed by income key plus the Sunday sort date. A result of -1 means
        ' nothing is stored and the default schedule is shown.
        Dim liWS As Integer = loWSs.IndexOfIncomeAndWeek(mtIncomeKey, moSundayDate.SortDateString)
        If liWS > -1 Then
            'use the schedule
            Dim loHP As New C_Get_HolidaysNotPaid(moIC, moSundayDate.BaseDate, moSaturdayDate.BaseDate)
            With loWSs.Item(liWS)
                Dim liIndxNum As Integer = -1
                ' Stored entries map by position to maWeekDates, so there must be at most seven,
                ' in Sunday-to-Saturday order.
                For Each lowkhrs As C_Weeks_Hours In .WeeksHours
                    liIndxNum += 1
                    Dim lbUnpaid As Boolean = loHP.DateIsUnpaidHoliday(maWeekDates(liIndxNum))
                    Select Case lbUnpaid
                        Case True   'Unpaid Holiday
                            If lbUnpaid = tbExclude Then
                                ' On an unpaid holiday the regular-hours box is hidden and zeroed,
                                ' but overtime is still loaded.
                                moRegularHours(liIndxNum).Visible = False
                                moRegularHours(liIndxNum).Value = 0
                            End If
                        Case Else
                            moRegularHours(liIndxNum).Visible = True
                            ' NumericUpDown throws if a stored value is outside its range: hours
                            ' must be 0 to 24, and the multiplier 0.25 to 24.
                            moRegularHours(liIndxNum).Value = lowkhrs.RegularHours
                    End Select
                    moOvertimeHours(liIndxNum).Value = lowkhrs.OvertimeHours
                    moOvertimeMultipliers(liIndxNum).Value = lowkhrs.OvertimeMultiplier
                    '
                Next
            End With
        Else
            'use the default schedule
            ResetSchedule()
        End If
        ' Filling the spinners raises Numeric_ValueChanged, so the flag is cleared only after the
        ' fill.
        mbDataChanged = False
        miScheduleIndex = liWS
    End Sub
    Private Sub ResetSchedule()
        Dim tbExclude As Boolean = True
        Dim loHP As New C_Get_HolidaysNotPaid(moIC, moSundayDate.BaseDate, moSaturdayDate.BaseDate)
        For liIndx As Integer = 0 To moRegularHours.Count - 1
            Dim lbUnpaid As Boolean = loHP.DateIsUnpaidHoliday(maWeekDates(liIndx))
            Select Case lbUnpaid
                Case True   'Unpaid Holiday
                    If lbUnpaid = tbExclude Then
                        moRegularHours(liIndx).Visible = False
                        moRegularHours(liIndx).Value = 0
                    End If
                Case Else
                    moRegularHours(liIndx).Visible = True
                    ' mcHoursPerDay needs at least seven entries, starting with Sunday.
                    moRegularHours(liIndx).Value = mcHoursPerDay(liIndx)
            End Select
            moOvertimeHours(liIndx).Value = 0
            ' 1 is within the multiplier's 0.25 minimum and means no overtime premium.
            moOvertimeMultipliers(liIndx).Value = 1
        Next
        ' Resetting a stored week counts as a change to save. For a week with no stored record,
        ' the defaults are what would be shown anyway, so nothing is marked.
        If miScheduleIndex > -1 Then
            mbDataChanged = True
        Else
            mbDataChanged = False
        End If
        dtpWeekStartDate.Focus()
    End Sub
    Private Sub SaveSchedule()
        If mbDataChanged Then
            Dim loWSs As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
            Dim loWS As C_WeeklySchedule
            ' With no stored record a new one is keyed to this income and week's Sunday. Otherwise
            ' the stored record's hours are replaced.
            If miScheduleIndex <= -1 Then
                loWS = New C_WeeklySchedule
                loWS.IncomeKey = mtIncomeKey
                loWS.WeekStartSortDate = moSundayDate.SortDateString
            Else
                loWS = loWSs.Item(miScheduleIndex)
            End If
            With loWS
                Dim lowkhrsList As New List(Of C_Weeks_Hours)
                For liIndx As Integer = 0 To moRegularHours.Count - 1
                    Dim lowkhrs As New C_Weeks_Hours
                    ' Hidden unpaid-holiday days are saved with 0 regular hours.
                    lowkhrs.RegularHours = moRegularHours(liIndx).Value
                    lowkhrs.OvertimeHours = moOvertimeHours(liIndx).Value
                    lowkhrs.OvertimeMultiplier = moOvertimeMultipliers(liIndx).Value
                    lowkhrsList.Add(lowkhrs)
                    lowkhrs = Nothing
                Next
                .WeeksHours = lowkhrsList
            End With
            If miScheduleIndex <= -1 Then
                loWSs.Add(loWS)
            Else
                loWSs.Item(miScheduleIndex) = loWS
            End If
            loWSs.Save()
            miScheduleIndex = loWSs.Items.IndexOf(loWS)
            mbChangesMade = True
            ' Clearing this lets the close from btnDone pass the FormClosing check with nothing
            ' pending.
            mbDataChanged = False
        End If
    End Sub
End Class
