' Shows a month calendar whose layout and display options live in LocalINIValues, restoring them
' on load and saving them when the window closes. Each settings menu handler changes one value,
' calls WriteINI at once and reapplies the value to mcaCalendar. Each drop-down opening handler
' marks the stored choice as checked and disabled by comparing item text with the setting.
' Changing the calendar's dimensions resizes the control, and its Resize handler then sizes the
' form around it with fixed margins.
Option Explicit On
Option Infer Off

Public Class F_Calendar

#Region " Form Events "

    Private Sub F_Reference_Calendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The window state is saved first. The bounds are saved only when the form is not
        ' maximized, so a maximized form keeps its earlier stored bounds for its next normal size.
        With LocalINIValues
            .RefCalWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized form is set to Normal before its bounds are read, so the stored Top,
                ' Left, Height and Width are its normal-state values.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                ' A minimized or normal window is stored as Normal, so only a maximized form
                ' reopens in a state other than Normal.
                .RefCalWindowState = FormWindowState.Normal
                .RefCalTop = Me.Top
                .RefCalLeft = Me.Left
                .RefCalHeight = Me.Height
                .RefCalWidth = Me.Width
            End If
            .WriteINI()
        End With

    End Sub

    ''' <summary>
    ''' Escape closes the form, which runs FormClosing and saves the settings.
    ''' </summary>
    Private Sub F_Reference_Calendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub F_Reference_Calendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sd As New C_DateProperties
        Dim i As Integer
        Dim miDay As ToolStripMenuItem


        With LocalINIValues
            'Set form position
            If .RefCalTop = -1 AndAlso .RefCalLeft = -1 AndAlso .RefCalHeight = -1 AndAlso .RefCalWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .RefCalHeight
                Me.Width = .RefCalWidth
                ' With a negative Top or Left, the saved size is kept but the form is centered in
                ' Normal state instead of being placed at that position.
                If .RefCalTop < 0 OrElse .RefCalLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .RefCalTop
                    Me.Left = .RefCalLeft
                    ' The saved state is applied after the bounds, so a form saved as Maximized
                    ' opens maximized over the restored normal bounds.
                    Me.WindowState = .RefCalWindowState
                End If
            End If

            With mcaCalendar
                ' FirstColumn holds the numeric Day value written by mnuCalendar_FirstDay_Click,
                ' so casting it back to Day restores the same value.
                .FirstDayOfWeek = CType(LocalINIValues.FirstColumn, Day)
                .ShowWeekNumbers = LocalINIValues.ShowWeekNbrs
                SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
            End With

            'Calendar Properties
            With mcaCalendar
                ' 18250 is 50 × 365 days, just under the 18262.5 in the note.
                .MaxSelectionCount = 18250    ' 50 Years = 18.262,5 Days (365 Days  a Year, 1/4 for leap years)
                .Dock = DockStyle.Top
                .ShowToday = LocalINIValues.ShowTodaysDate
            End With

            'Set menu items
            For i = 1 To 7
                miDay = New ToolStripMenuItem
                With miDay
                    ' The text is "&", the index, a space and the weekday name, so the digit
                    ' becomes the access key. Characters from index 3 on must match a Day member
                    ' name, because the FirstColumn handlers parse them with Enum.Parse.
                    .Text = String.Concat("&", i.ToString, " ", sd.WeekdayName(i))
                    .Tag = i.ToString
                    ' These items are created at run time, so the click handler is wired with
                    ' AddHandler instead of Handles.
                    AddHandler .Click, AddressOf mnuCalendar_FirstDay_Click
                End With
                mnuCalendar_Settings_FirstColumn.DropDownItems.Add(miDay)
            Next i
        End With

    End Sub

    Private Sub F_Calendar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub

#End Region

#Region " Toolbar Menu Events "

#Region " Settings "

    Private Sub mnuCalendar_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings.DropDownOpening
        ' This syncs the check mark with the stored setting each time the menu opens.
        mnuCalendar_Settings_ShowWeekNumbers.Checked = LocalINIValues.ShowWeekNbrs
    End Sub

    Private Sub mnuCalendar_Columns_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Columns.DropDownOpening
        Dim sColumn As String = LocalINIValues.CalendarColumns.ToString

        For Each mi As ToolStripMenuItem In mnuCalendar_Settings_Columns.DropDownItems
            ' The whole item text must equal the stored count, for example "3" when
            ' CalendarColumns is 3. The matching item is disabled so the current value cannot be
            ' chosen again.
            If mi.Text = sColumn Then
                mi.Enabled = False
                mi.Checked = True
            Else
                mi.Enabled = True
                mi.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_Columns_n_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Columns_1.Click, _
                                                                                                                mnuCalendar_Settings_Columns_2.Click, _
                                                                                                                mnuCalendar_Settings_Columns_3.Click, _
                                                                                                                mnuCalendar_Settings_Columns_4.Click
        With DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
            ' Only the first character of the text is converted, so an item text of "2" gives 2
            ' columns.
            LocalINIValues.CalendarColumns = Convert.ToInt16(.Text.Substring(0, 1))
            LocalINIValues.WriteINI()
            ' Applying the dimensions resizes the calendar, which raises mcaCalendar_Resize and
            ' refits the form.
            SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
        End With
    End Sub

    Private Sub mnuCalendar_Dimensions_Rows_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Rows.DropDownOpening
        Dim sRows As String = LocalINIValues.CalendarRows.ToString

        For Each mi As ToolStripMenuItem In mnuCalendar_Settings_Rows.DropDownItems
            ' This matches the stored row count the same way the Columns drop-down matches
            ' columns.
            If mi.Text = sRows Then
                mi.Enabled = False
                mi.Checked = True
            Else
                mi.Enabled = True
                mi.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_Dimensions_Rows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Rows_1.Click, _
                                                                                                                mnuCalendar_Settings_Rows_2.Click, _
                                                                                                                mnuCalendar_Settings_Rows_3.Click

        With DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
            ' The row count is taken from the first character of the clicked item's text.
            LocalINIValues.CalendarRows = Convert.ToInt16(.Text.Substring(0, 1))
            LocalINIValues.WriteINI()
            SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
        End With
    End Sub

    Private Sub mnuCalendar_FirstColumn_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_FirstColumn.DropDownOpening
        Dim iWeekDay As Integer

        For Each mi As ToolStripMenuItem In mnuCalendar_Settings_FirstColumn.DropDownItems
            ' Substring(3) skips the "&", the digit and the space. The parsed Day value is then
            ' compared numerically with FirstColumn.
            iWeekDay = CInt([Enum].Parse(GetType(System.Windows.Forms.Day), mi.Text.Substring(3)))
            If iWeekDay = CInt(LocalINIValues.FirstColumn) Then
                mi.Enabled = False
                mi.Checked = True
            Else
                mi.Enabled = True
                mi.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_FirstDay_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim first As Day

        With DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
            ' The weekday name is parsed back to a Day value, so the index in the text plays no
            ' part here.
            first = CType(CInt([Enum].Parse(GetType(System.Windows.Forms.Day), .Text.Substring(3))), Day)
            mcaCalendar.FirstDayOfWeek = first
            ' The Day value is stored by a plain numeric cast to DayOfWeek, which the cast in the
            ' Load handler reverses.
            LocalINIValues.FirstColumn = CType(first, DayOfWeek)
            LocalINIValues.WriteINI()
        End With
    End Sub

    Private Sub mnuCalendar_ShowWeekNumbers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_ShowWeekNumbers.Click
        ' This toggles, saves and applies the setting in one step; the check mark is refreshed the
        ' next time the menu opens.
        LocalINIValues.ShowWeekNbrs = Not LocalINIValues.ShowWeekNbrs
        LocalINIValues.WriteINI()
        mcaCalendar.ShowWeekNumbers = LocalINIValues.ShowWeekNbrs
    End Sub

#End Region

    Private Sub mnuCalendar_CopySelectedDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalendar_CopySelectedDate.Click
        ' SelectionStart is a Date, so this test passes for any selection, and the first selected
        ' day is copied as a short date.
        If IsDate(mcaCalendar.SelectionStart) Then
            Dim csm As New C_StringMethods
            csm.CopyToClipboard(mcaCalendar.SelectionStart.ToShortDateString, "")
        End If
    End Sub

    Private Sub mnuCalendar_GoToToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalendar_GoToToday.Click
        ' Setting both ends of the selection to TodayDate leaves a single-day selection on today.
        mcaCalendar.SelectionStart = mcaCalendar.TodayDate
        mcaCalendar.SelectionEnd = mcaCalendar.TodayDate
    End Sub

#End Region

#Region " Own Procedures "

    Private Sub mcaCalendar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcaCalendar.Resize
        ' The form's size is the calendar's size plus these margins. The width margin is 6 for one
        ' column and 5 otherwise. The height margin comes from the rows and columns table and
        ' stays 50 for combinations not listed. For example, 2 columns and 3 rows add 5 to the
        ' width and 43 to the height.
        Dim iWidth As Integer = 5
        Dim iHeight As Integer = 50

        Select Case LocalINIValues.CalendarColumns
            Case 1
                iWidth = 6
        End Select

        Select Case LocalINIValues.CalendarRows
            Case 1
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        iHeight = 53
                    Case 2
                        iHeight = 57
                    Case 3
                        iHeight = 62
                    Case 4
                        iHeight = 67
                End Select
            Case 2
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        iHeight = 46
                    Case 2
                        iHeight = 50
                    Case 3
                        iHeight = 55
                    Case 4
                        iHeight = 60
                End Select
            Case 3
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        iHeight = 39
                    Case 2
                        iHeight = 43
                    Case 3
                        iHeight = 49
                    Case 4
                        iHeight = 53
                End Select
        End Select

        Me.Width = mcaCalendar.Width + iWidth
        Me.Height = mcaCalendar.Height + iHeight

        ' While the form is minimized, the stored dimensions are applied again to the calendar
        ' after the form has been resized.
        If Me.WindowState = FormWindowState.Minimized Then
            SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
        End If

    End Sub

    Private Sub SetCalendarDimensions(ByVal Cols As Short, ByVal Rows As Short)
        ' The width of the Size is the number of columns and the height is the number of rows.
        mcaCalendar.CalendarDimensions = New System.Drawing.Size(Cols, Rows)
    End Sub

#End Region

End Class
