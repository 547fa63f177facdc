Public Class F_Holiday

    Private mbInfoChanged As Boolean = False
    'these are set externally
    Private meMode As EventMode = EventMode.NewEvent
    Private moNT As New C_NumericTextbox
    Private mtEditKey As String = String.Empty

#Region " form methods "

    'this is called when the form is closing
    Private Sub F_Holiday_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'F_Holiday_FormClosing
        'allow user to save
        Dim [oF] As New C_FormMethods
        ' 0 means save, 1 means leave without saving, and 2 means return to the form.
        Select Case [oF].KeepChangedData(Me, mbInfoChanged, "")
            Case 0
                'make sure can be saved
                If Not SavedOK() Then
                    'not ok so stay on form
                    e.Cancel = True
                End If
            Case 1
                'don't save, just leave
            Case 2
                'get back on form
                txtName.Focus()
                e.Cancel = True
        End Select

    End Sub

    Private Sub F_Holiday_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'F_Holiday_KeyDown
        'trap control keys
        If e.Control = True Then
            'control keys
            Select Case e.KeyCode
                Case Keys.V
                    ' Paste is blocked only in the year box, which must hold digits for
                    ' NextObservanceYear.
                    If Me.ActiveControl.Name = "txtNextObservance" Then
                        'get rid of paste
                        e.SuppressKeyPress = True
                    End If
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    ' Close still raises FormClosing, so pending changes are offered for saving
                    ' even on Escape.
                    Me.Close()
            End Select
        End If

    End Sub

    Private Sub F_Holiday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'F_Holiday_Load
        Select Case meMode
            Case EventMode.NewEvent
                'change banner - showdialog doesn't use text when creating form
                Me.Text = "New " & Me.Text
            Case EventMode.EditEvent
                'change banner - showdialog doesn't use text when creating form
                Me.Text = "Edit " & Me.Text
        End Select

        'set up yearly settings
        PopulateYearlyTab()

        'if editing, populate the form
        If meMode = EventMode.EditEvent Then
            ' An empty key in edit mode leaves the form with its default settings.
            If mtEditKey.Length > 0 Then
                Dim oEvents As New C_Holidays(gtApp_Holiday_Events_Path)
                Dim oEvTemp As C_Holiday
                ' ItemByKey is assumed to find the key. Its result is used without a check.
                oEvTemp = oEvents.ItemByKey(mtEditKey)
                txtName.Text = oEvTemp.Name
                'get yearly object
                Dim oYr As C_YearlyPattern = oEvTemp.Pattern
                'setup yearly pattern
                Select Case oYr.TypeOfPattern
                    Case TypeOfYearlyPattern.NthDay
                        rdoYearlyDayInTheMonth.Checked = True
                        'if the day is saved as the last day of the month
                        If oYr.NthValue = 0 Then
                            'choose last
                            cmbYearlyDayInMonth.SelectedIndex = cmbYearlyDayInMonth.Items.Count - 1
                        Else
                            'not stored as last of the month
                            cmbYearlyDayInMonth.SelectedIndex = oYr.NthValue - 1
                        End If
                    Case TypeOfYearlyPattern.NthWorkday
                        rdoYearlyWorkdayInTheMonth.Checked = True
                        'if the day is saved as the last day of the month
                        If oYr.NthValue = 0 Then
                            'choose last
                            cmbYearlyWorkdayInMonth.SelectedIndex = cmbYearlyWorkdayInMonth.Items.Count - 1
                        Else
                            'not stored as last of the month
                            cmbYearlyWorkdayInMonth.SelectedIndex = oYr.NthValue - 1
                        End If
                    Case TypeOfYearlyPattern.Ordinal
                        rdoYearlyWeekdayInTheMonth.Checked = True
                        If oYr.NthValue = 0 Then
                            'choose last
                            cmbYearlyWeekInTheMonth.SelectedIndex = cmbYearlyWeekInTheMonth.Items.Count - 1
                        Else
                            'not stored as last of the month
                            cmbYearlyWeekInTheMonth.SelectedIndex = oYr.NthValue - 1
                        End If
                        ' Weekday items are stored with values 3 to 9 (see PopulateYearlyTab), so
                        ' the list index is the stored value minus 3. For example, a stored 3
                        ' selects index 0, the first weekday.
                        cmbYearlyDayOfWeek.SelectedIndex = oYr.OrdinalSelectionPattern - 3
                End Select
                ' Month items hold values 1 to 12 in list order, so the index is the month minus
                ' 1.
                cmbYearlyMonth.SelectedIndex = oYr.SelectedMonth - 1
                nudLastsFor.Value = oEvTemp.NumberDays
                ' This must run before the next observance text is set. Setting it to 1 or less
                ' clears and disables txtNextObservance through its ValueChanged handler.
                nudYearlyEveryYYears.Value = oYr.EveryYYears

                ' With every 1 year, the observance year is not loaded. The box stays empty and
                ' disabled.
                If oYr.EveryYYears > 1 Then
                    txtNextObservance.Text = oEvTemp.NextObservance
                End If

                ' The checkbox shows the inverse of ObserveOnWeekend. Saving and testing both
                ' invert it back.
                chkOnWeekendsAddWeekday.Checked = Not oEvTemp.ObserveOnWeekend

                oEvents = Nothing
                oEvTemp = Nothing
                oYr = Nothing
            End If
        End If

        txtName.Focus()

    End Sub

    Private Sub F_Holiday_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'F_Holiday_Shown
        'used to set changed flag
        mbInfoChanged = False

    End Sub

    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
        'btnTest_Click
        Dim oPt As New C_Pattern_Interpreter

        'build the pattern object
        Dim oP As C_YearlyPattern = YearlyPattern()

        If oP.AnError Then
            Dim oError As New C_DisplayError(oP.ErrorMsg, "Error", False)
        Else
            'get the year from the user
            Dim iNextObservance As Integer = 0
            If NextObservanceYear(iNextObservance) Then

                'test it
                Call oPt.InterpretYearly(oP, True, CInt(nudLastsFor.Value), Not chkOnWeekendsAddWeekday.Checked, goCurrentDate.BaseDate.Year, iNextObservance)
                MessageBox.Show(oPt.HappensOn, "Happens on...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                txtName.Focus()
            End If
        End If
    End Sub

#End Region

#Region " controls "

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'btnOK_Click
        'make sure can save
        If mbInfoChanged Then
            'info on form has changed
            If SavedOK() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                ' SavedOK has cleared mbInfoChanged, so the FormClosing check sees no pending
                ' changes.
                Me.Close()
            End If
        Else
            'info on form has not changed - just leave
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged, cmbYearlyDayInMonth.SelectedIndexChanged, cmbYearlyDayOfWeek.SelectedIndexChanged, cmbYearlyMonth.SelectedIndexChanged, cmbYearlyWeekInTheMonth.SelectedIndexChanged, cmbYearlyWorkdayInMonth.SelectedIndexChanged, nudLastsFor.ValueChanged, rdoYearlyDayInTheMonth.CheckedChanged, rdoYearlyWeekdayInTheMonth.CheckedChanged, rdoYearlyWorkdayInTheMonth.CheckedChanged, chkOnWeekendsAddWeekday.CheckedChanged, txtNextObservance.TextChanged
        'ControlChanged
        mbInfoChanged = True
    End Sub

    Private Sub nudYearlyEveryYYears_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYearlyEveryYYears.ValueChanged

        'nudYearlyEveryYYears_ValueChanged
        'if the value of the years is 1, then happens every one year
        'there is no need to add next observance
        If nudYearlyEveryYYears.Value <= 1 Then
            txtNextObservance.Text = String.Empty
            ' While disabled, the box is ignored, and NextObservanceYear uses the current year.
            txtNextObservance.Enabled = False
        Else
            txtNextObservance.Enabled = True
        End If

        ' This control is not in the ControlChanged list, so it sets the change flag itself.
        mbInfoChanged = True

    End Sub

    ''' <summary>
    ''' All text is selected on entry, so typing replaces the name or the four-digit year.
    ''' </summary>
    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus, txtNextObservance.GotFocus

        'TextboxGotFocus
        CType(sender, TextBox).SelectAll()

    End Sub

    Private Sub txtNextObservance_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNextObservance.KeyDown

        'txtNextObservance_KeyDown
        Call moNT.ValidateKeystroke(txtNextObservance, e, False, False)

    End Sub

#End Region

#Region " properties "

    'these properties are used by the caller to set up as its being called
    Public WriteOnly Property EditKey() As String
        Set(ByVal value As String)
            ' Mode and EditKey are read in Load, so they must be set before the form is shown.
            mtEditKey = value
        End Set
    End Property
    Public WriteOnly Property Mode() As EventMode
        Set(ByVal value As EventMode)
            meMode = value
        End Set
    End Property

#End Region

#Region " private methods "

    Private Function NextObservanceYear(ByRef NextObservance As Integer) As Boolean

        'NextObservance_Year
        'find out what the next observance is

        'get the current year from the formula sheet
        Dim iCurrentYear As Integer = goCurrentDate.BaseDate.Year

        ' A four-digit start year is required only when the holiday recurs less often than yearly.
        If nudYearlyEveryYYears.Value > 1 Then
            'need the next year form
            If txtNextObservance.TextLength < 4 Then
                'oops, not four characters
                Dim oError As New C_DisplayError("The year of the next observance is required", "Error", False)
                txtNextObservance.Focus()
                Return False
            End If

            'if the next observance is greater than the frequency, must happen first in that year
            Dim iEvery As Integer = nudYearlyEveryYYears.Value
            ' iEvery is at least 2 here, so iEarliest always ends up as the current year. The
            ' accepted range is the current year to the current year plus iEvery. For example,
            ' every 3 years allows the current year through 3 years later.
            Dim iEarliest As Integer = iCurrentYear - iEvery
            If iEarliest < iCurrentYear Then
                iEarliest = iCurrentYear
            End If

            Dim iLatest As Integer = iCurrentYear + iEvery
            ' The text is four characters at this point, because MaxLength is 4 and shorter text
            ' was rejected above. Text that is not a number is rejected with the same message
            ' as a year out of range.
            Dim iNextObserved As Integer
            If Not Integer.TryParse(txtNextObservance.Text, iNextObserved) OrElse iNextObserved > iLatest OrElse iNextObserved < iEarliest Then
                'bad year
                Dim oError As New C_DisplayError("The year of the next observance must be " & iEarliest.ToString & "-" & iLatest.ToString, "Error", False)
                txtNextObservance.Focus()
                Return False
            Else
                NextObservance = iNextObserved
            End If
        Else
            'every Y years = 1 so must start this year, whatever the year is
            NextObservance = iCurrentYear
        End If

        Return True

    End Function

    Private Sub PopulateYearlyTab()

        'PopulateYearlyTab

        'a monthly event can be
        'the d day of every m months
        'the last day of the m of every n months
        'the nth weekday of every m months
        'the last weekday of every m months
        'this is the same as the last weekday of the m month

        'used for dates
        Dim oD As New C_DateProperties
        'used for comboboxes
        Dim oC As New C_ComboboxMethods

        cmbYearlyDayInMonth.Items.Clear()
        cmbYearlyDayInMonth.DisplayMember = "DisplayText"

        'monthly pattern
        'every t.f of every n months
        '                    (e.g. the first saturday of every 6 months)
        For iDay As Integer = 1 To 28
            ' Only days 1 to 28 are offered because every month has them. Days 29 to 31 are
            ' reachable only through "Last", which is stored as 0.
            Call oC.AddComboboxItem(cmbYearlyDayInMonth, oD.OrdinalNumber(iDay), iDay.ToString)
        Next iDay
        'add last day of the month
        Call oC.AddComboboxItem(cmbYearlyDayInMonth, "Last", "0")
        cmbYearlyDayInMonth.SelectedIndex = 0

        'every t.f workday of every n months
        '                    (e.g. the first workday of every 6 months)
        cmbYearlyWorkdayInMonth.Items.Clear()
        cmbYearlyWorkdayInMonth.DisplayMember = "DisplayText"
        ' Workdays are offered from 1 to 20, plus "Last" stored as 0.
        For iDay As Integer = 1 To 20
            Call oC.AddComboboxItem(cmbYearlyWorkdayInMonth, oD.OrdinalNumber(iDay), iDay.ToString)
        Next iDay
        'add last workday of the month
        Call oC.AddComboboxItem(cmbYearlyWorkdayInMonth, "Last", "0")
        cmbYearlyWorkdayInMonth.SelectedIndex = 0

        'pattern for t.f w.d of every n months
        cmbYearlyWeekInTheMonth.Items.Clear()
        cmbYearlyWeekInTheMonth.DisplayMember = "DisplayText"
        ' Weeks are offered from 1 to 4. A fifth occurrence is only reachable through "Last",
        ' stored as 0.
        For iWeek As Integer = 1 To 4
            Call oC.AddComboboxItem(cmbYearlyWeekInTheMonth, oD.OrdinalNumber(iWeek), iWeek.ToString)
        Next iWeek
        'add last weekday of the month
        Call oC.AddComboboxItem(cmbYearlyWeekInTheMonth, "Last", "0")
        cmbYearlyWeekInTheMonth.SelectedIndex = 0

        'now the weekdays
        cmbYearlyDayOfWeek.Items.Clear()
        cmbYearlyDayOfWeek.DisplayMember = "DisplayText"
        For iDay As Integer = 1 To 7
            ' Each weekday's value is offset by 2: the first weekday is stored as "3". The edit
            ' path in Load subtracts 3 to find the list index, so both must change together.
            Call oC.AddComboboxItem(cmbYearlyDayOfWeek, oD.WeekdayName(iDay), (iDay + 2).ToString)
        Next iDay
        cmbYearlyDayOfWeek.SelectedIndex = 0

        'finally the months
        'monthly pattern for every t month
        '                    (e.g. every third month)
        Dim tN() As String = oD.MonthNames(1)
        cmbYearlyMonth.Items.Clear()
        cmbYearlyMonth.DisplayMember = "DisplayText"
        ' Month values are 1-based, so the first name in tN is stored as "1".
        For iMonth As Integer = 0 To 11
            Call oC.AddComboboxItem(cmbYearlyMonth, tN(iMonth), (iMonth + 1).ToString)
        Next iMonth
        cmbYearlyMonth.SelectedIndex = 0

    End Sub

    Private Function SavedOK() As Boolean

        'SavedOK
        'save the event populated on the form
        'by default, it hasn't saved OK
        Dim bOK As Boolean = False

        'make sure there is a name
        txtName.Text = txtName.Text.Trim
        ' The name was trimmed first, so a name of only spaces is rejected.
        If txtName.TextLength <= 0 Then
            'display message
            Dim oError As New C_DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Return (False)
        End If

        'copy settings to holiday object
        Dim oEvent As New C_Holiday

        'make sure the next observance is in proper order
        Dim iNextObserveYear As Integer = 0
        ' Exit Function returns bOK, which is still False, so the form stays open.
        If Not NextObservanceYear(iNextObserveYear) Then Exit Function
        oEvent.NextObservance = iNextObserveYear
        oEvent.Name = txtName.Text
        oEvent.NumberDays = nudLastsFor.Value

        'copy yearly settings
        Dim oP As C_YearlyPattern = YearlyPattern()
        If oP.AnError Then
            'display message
            Dim oError As New C_DisplayError(oP.ErrorMsg, "Error", False)
            Return (False)
        Else
            oEvent.Pattern = oP
        End If

        ' The checkbox means "also observe on a weekday", the opposite of ObserveOnWeekend.
        oEvent.ObserveOnWeekend = Not chkOnWeekendsAddWeekday.Checked

        'finished with pattern object
        oP = Nothing

        'open current list of events
        Dim oEvents As New C_Holidays(gtApp_Holiday_Events_Path)

        Select Case meMode
            Case EventMode.NewEvent
                'add to current list of events
                Call oEvents.Add(oEvent)
            Case EventMode.EditEvent
                'update object in grid
                'get true index from sorted index
                Dim iKey As Integer = oEvents(mtEditKey)
                Dim oHol As C_Holiday = oEvents.Item(iKey)
                oEvent.ListOrder = oHol.ListOrder
                oEvent.Key = oHol.Key
                oHol = Nothing

                'replace
                oEvents.Item(iKey) = oEvent
        End Select

        'save current list to file
        Call oEvents.Save()
        'clear the form changed flag as info is saved
        mbInfoChanged = False
        Return (True)

    End Function

    ''' <summary>
    ''' This builds a new pattern from the current control values on every call. Test and save each
    ''' validate it separately.
    ''' </summary>
    Private Function YearlyPattern() As C_YearlyPattern

        'YearlyPattern
        'this function just creates the yearly pattern object
        Return New C_Build_Yearly_Pattern(Me.rdoYearlyDayInTheMonth, Me.rdoYearlyWorkdayInTheMonth, _
                                    Me.cmbYearlyDayInMonth, Me.cmbYearlyWorkdayInMonth, _
                                    Me.cmbYearlyWeekInTheMonth, Me.cmbYearlyDayOfWeek, _
                                    Me.cmbYearlyMonth, Me.nudYearlyEveryYYears).YearlyPattern

    End Function

#End Region
End Class
