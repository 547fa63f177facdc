Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Jobs 40-43: cash plans, holidays, remembered descriptions/memos, backup/restore/ZIP.
''' The main window's menu handlers grey the window out first (C_GreyOutForm), which creates its
''' handle and so runs the licence check: the tests open each dialog as those handlers do.
''' </summary>
Public Class PlanDataTests

    ''' <summary>A first start: the Primary plan (key "1") in a new folder.</summary>
    Private Function PrimaryPlan() As F_MDIMain
        ' The plans file is written and saved before the main window is created, so whatever
        ' InitializeDataSet and ShowDataSet read through gtApp_Data_Set_Path already holds the
        ' Primary entry.
        NewPlanFolder()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' Key "1" is the key the other tests select and look up (SelectRow "1", ItemByKey("1")),
        ' and the one whose delete button they expect to be disabled.
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        Dim oMain As New F_MDIMain
        oMain.InitializeDataSet()
        ' The empty second argument is the checking account; the first test shows that a non-empty
        ' one is put in brackets in the window title.
        oMain.ShowDataSet("Primary", "")
        Return oMain
    End Function

    Private Function NewFolder() As String
        ' The "N" format gives the GUID as 32 hex digits without hyphens, so each call makes a
        ' fresh folder under the temp path that no earlier run can have left behind; nothing here
        ' deletes it afterwards.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ycp_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A second plan, saved in the plans file as F_Data_Sets saves one.</summary>
    Private Function AddPlan(ByVal Name As String, ByVal Folder As String) As C_DataSet
        ' No key is set here; callers read the returned object's Key after Add and Save have run
        ' on this same instance.
        Dim oPlan As New C_DataSet With {.Name = Name, .Path = Folder}
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(oPlan, True)
        oDataSets.Save()
        Return oPlan
    End Function

    ''' <summary>The picture "buttons" of the forms: a click as the user makes it.</summary>
    Private Sub ClickPicture(ByVal Picture As Control)
        ' OnClick is protected on Control, so it is reached by reflection with NonPublic and
        ' Instance; it raises the Click event the form handles, since a picture box has no
        ' PerformClick of its own.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Picture, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Dialogs.Run, with each answer given once the window's timer tick has returned: a window opened
    ''' by an answer (a dialog's own dialogs and message boxes) is then answered in its turn. The
    ''' dialogs are disposed afterwards (Mono's finalizer of an owned form fails at unload).
    ''' </summary>
    Private Sub Answer(ByVal Job As Action, ByVal Respond As Action(Of Form))
        ' The callback records every form Dialogs.Run reports, nested ones included, so that none
        ' of them is disposed while Run is still pumping their messages.
        Dim oSeen As New List(Of Form)
        Dialogs.Run(Job, Sub(f)
                             oSeen.Add(f)
                             ' BeginInvoke queues Respond on the form's message loop. If a
                             ' response opens another modal window, that call blocks inside the
                             ' queued work until the inner window has been answered and closed,
                             ' and only then do the response's next lines run.
                             f.BeginInvoke(New Action(Sub() Respond(f)))
                         End Sub)
        ' Disposal waits until Run has returned, when every dialog it reported is closed.
        For Each f As Form In oSeen
            f.Dispose()
        Next
    End Sub

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        ' GetMethod looks only at non-public instance methods, so a public or Shared method of
        ' that name is not found, and an overloaded name throws AmbiguousMatchException. Args must
        ' match the parameters in count and type or Invoke throws.
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>A bill due on the 1st of every month, optionally moved off a holiday.</summary>
    Private Sub SaveBill(ByVal Name As String, Optional ByVal HolidayKey As String = "")
        ' Amount 100 and Active are fixed; only the name and the optional holiday vary between
        ' callers.
        Dim oBill As New C_Bill With {.Name = Name, .NormalAmount = 100D, .Active = True}
        ' NthDay with NthValue {1}, EveryNMonths and EveryMMonths = 1 together give day 1 of every
        ' month.
        oBill.MonthlyPattern = New C_MonthlyPattern With {.TypeOfPattern = TypeOfMonthlyPattern.NthDay, .NthValue = {1},
            .MonthlyProgressionPattern = MonthlyProgression.EveryNMonths, .EveryMMonths = 1}
        ' The empty default means no holiday is attached, so the bill keeps its date even when the
        ' 1st is a holiday.
        If HolidayKey.Length > 0 Then oBill.AddHoliday(HolidayKey)
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        oBills.Add(oBill, False)
        oBills.Save()
    End Sub

    ''' <summary>
    ''' Column 0 is the item's own text, because SubItems(0) of a ListViewItem is the item itself; a
    ''' column past the last subitem throws.
    ''' </summary>
    Private Function Rows(ByVal List As ListView, Optional ByVal Column As Integer = 0) As List(Of String)
        Return List.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(Column).Text).ToList()
    End Function

    Private Sub SelectRow(ByVal List As ListView, ByVal Text As String)
        ' Single throws unless exactly one row's item text equals Text. For the plans list that
        ' text is the key, which is why callers pass "1" or a plan's Key rather than its name.
        List.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = Text).Selected = True
    End Sub

    ' ---------------------------------------------------------------- 40 cash plans

    <Fact>
    Public Sub AddACashPlanAndSwitchToIt()
        ' The main window is kept so the switch steps below can be run on it after the dialog has
        ' closed.
        Dim oMain As F_MDIMain = PrimaryPlan()
        Dim folder As String = NewFolder()
        Dim oForm As New F_Data_Sets
        Dim lsListed As List(Of String) = Nothing
        Dim sChosenKey As String = Nothing
        Answer(Sub()
                   If oForm.ShowDialog() = DialogResult.OK Then sChosenKey = oForm.lvwDataSets.SelectedItems(0).SubItems(0).Text
               End Sub,
            Sub(f)
                If TypeOf f Is F_Data_Sets Then
                    ' Clicking New opens F_Data_Set modally, and the branch below fills it in and
                    ' presses OK. Control comes back here only after that, so the rows read next
                    ' already include the new plan.
                    ClickPicture(oForm.picNew)
                    ' Column 1 holds the names; the assertion expects them in alphabetical order,
                    ' with the new plan ahead of Primary.
                    lsListed = Rows(oForm.lvwDataSets, 1)
                    ' Open closes the list with OK while the new plan is still selected, which is
                    ' what sChosenKey reads once ShowDialog returns.
                    Dialogs.Click(f, "Open")
                ElseIf TypeOf f Is F_Data_Set Then
                    With DirectCast(f, F_Data_Set)
                        ' The padding is deliberate: the name is expected back trimmed, as
                        ' "Holiday home".
                        .txtName.Text = " Holiday home "
                        .txtCheckingAccount.Text = "1234"
                        .txtFolder.Text = folder
                        .btnOK.PerformClick()
                    End With
                Else
                    ' Any message box is accepted, but the assertion after the run expects none to
                    ' have appeared.
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.Equal({"Holiday home", "Primary"}, lsListed)
        ' The plans file is reloaded from disk, so these checks see what was saved and not the
        ' dialog's objects.
        Dim oPlan As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).Items.Single(Function(d) d.Name = "Holiday home")
        Assert.Equal("1234", oPlan.CheckingAccount)
        Assert.Equal(oPlan.Key, sChosenKey)

        ' What the main window does with the chosen plan (EditDataSets).
        GlobalINIValues.CurrentDataSetKey = oPlan.Key
        GlobalINIValues.WriteDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        oMain.InitializeDataSet()
        LocalINIValues.ReadINI()
        oMain.ShowDataSet(oPlan.Name, oPlan.CheckingAccount)
        ' The data folder is expected to be the chosen folder with a backslash appended by
        ' AddChar.
        Assert.Equal(New C_StringMethods().AddChar(folder, "\"), gtApp_Data_Folder)
        ' A ledger whose parent key is strCUSHION_KEY must exist in the new plan's ledgers file,
        ' so setting up a new plan writes one.
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strCUSHION_KEY))
        ' The title joins the plan name and the checking account given to ShowDataSet: "Holiday
        ' home" and "1234" give "You Need A Cash Plan - Holiday home (1234)".
        Assert.Equal("You Need A Cash Plan - Holiday home (1234)", oMain.Text)
    End Sub

    <Fact>
    Public Sub EditingAPlanRenamesItAndWritesItsAdvanceStartDateInItsOwnSettings()
        PrimaryPlan()
        Dim oOther As C_DataSet = AddPlan("Other", NewFolder())
        ' Forty days ahead, so the date can't be mistaken for a default of today.
        Dim dStart As Date = Today.AddDays(40)
        Dim oForm As New F_Data_Sets
        Dim sShownDate As String = Nothing
        Dim sEditTitle As String = Nothing
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If TypeOf f Is F_Data_Sets Then
                    ' The list is matched on item text, which here is the plan's key.
                    SelectRow(oForm.lvwDataSets, oOther.Key)
                    ClickPicture(oForm.picEdit)
                    ' Read after the edit dialog has returned, so this shows the start date the
                    ' list took from the edited plan.
                    sShownDate = oForm.txtAdvancePlanStartDate.Text
                    ' Closing instead of pressing Open leaves Primary as the open plan, which the
                    ' settings checks below depend on.
                    f.Close()
                ElseIf TypeOf f Is F_Data_Set Then
                    With DirectCast(f, F_Data_Set)
                        sEditTitle = .Text
                        .txtName.Text = "Renamed"
                        ' Static projection with a start date is what gets written to the edited
                        ' plan's own settings file.
                        .chkStaticProjection.Checked = True
                        .dtpStart.Value = dStart
                        .btnOK.PerformClick()
                    End With
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.StartsWith("Edit ", sEditTitle)
        ' Compared as a short date string, so the check follows the machine's culture, as the text
        ' box does.
        Assert.Equal(dStart.ToShortDateString, sShownDate)
        Dim oSaved As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).ItemByKey(oOther.Key)
        Assert.Equal("Renamed", oSaved.Name)
        Assert.Equal(oOther.Path, oSaved.Path)
        ' The other plan's settings file holds the start date; the open plan's does not.
        gtApp_INI_Path = New C_BuildPaths().BuildOnePath("IncComp_ini.txt", oOther.Path)
        LocalINIValues.ReadINI()
        Assert.True(LocalINIValues.StaticProjection)
        Dim oDates As New C_DateMethods
        ' Compared through the default member of C_DateMethods, as the stored value is kept.
        Assert.Equal(oDates(dStart), LocalINIValues.StaticProjectionDate)
        gtApp_INI_Path = New C_BuildPaths().BuildOnePath("IncComp_ini.txt", gtApp_Common_Path)
        LocalINIValues.ReadINI()
        Assert.False(LocalINIValues.StaticProjection)
    End Sub

    <Fact>
    Public Sub ANewPlanNeedsANameNotInUseAndAnEmptyExistingFolder()
        PrimaryPlan()
        Dim full As String = NewFolder()
        File.WriteAllText(Path.Combine(full, "x.txt"), "x")
        Dim empty As String = NewFolder()
        ' Each pair is a name and a folder. Each breaks one rule, in the order of the messages
        ' asserted below: a blank name, "primary" (differing from the existing name only in case),
        ' a folder that does not exist, a folder holding a file, and no folder at all.
        Dim tries As String()() = {
            New String() {"  ", empty},
            New String() {"primary", empty},
            New String() {"Second", Path.Combine(empty, "missing")},
            New String() {"Second", full},
            New String() {"Second", ""}}
        ' NewEvent mode makes the dialog validate a new plan, so the name check compares against
        ' plans already in the file.
        Dim oForm As New F_Data_Set With {.Mode = EventMode.NewEvent}
        Dim eResult As DialogResult
        Answer(Sub() eResult = oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    For Each t As String() In tries
                        oForm.txtName.Text = t(0)
                        oForm.txtFolder.Text = t(1)
                        ' A failed check shows a message, which the Else branch accepts, and keeps
                        ' the dialog open, so the loop can try the next pair on the same form.
                        oForm.btnOK.PerformClick()
                    Next
                    ' Cancel closes the dialog once all five tries have failed.
                    Dialogs.Click(f, "Cancel")
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal({"A name is required", "The name is already in use", "The selected folder does not exist",
                      "The selected folder is not empty", "A folder is required"}, Dialogs.Messages)
        ' No try may close the dialog with OK, because every pair breaks a rule.
        Assert.NotEqual(DialogResult.OK, eResult)
    End Sub

    <Fact>
    Public Sub OnlyAPlanOtherThanThePrimaryAndTheOpenOneIsDeletedWithItsFolder()
        PrimaryPlan()
        Dim oOther As C_DataSet = AddPlan("Other", NewFolder())
        ' The file makes Other's folder non-empty, so the delete must remove a folder that has
        ' contents.
        File.WriteAllText(Path.Combine(oOther.Path, "IncComp_bills.xml"), "")
        ' Gone's folder is never created; the list drops such plans when it loads, as the
        ' assertions show.
        AddPlan("Gone", Path.Combine(Path.GetTempPath(), "ycp_missing_" & Guid.NewGuid().ToString("N")))
        Dim oForm As New F_Data_Sets
        Dim bPrimaryDeletable, bOtherDeletable As Boolean
        Dim lsListed As List(Of String) = Nothing
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    lsListed = Rows(oForm.lvwDataSets, 1)
                    ' Whether the delete picture is enabled follows the selected row: it is
                    ' expected to be off for the Primary key "1" and on for Other.
                    SelectRow(oForm.lvwDataSets, "1")
                    bPrimaryDeletable = oForm.picTrash.Enabled
                    SelectRow(oForm.lvwDataSets, oOther.Key)
                    bOtherDeletable = oForm.picTrash.Enabled
                    ' Each message box the delete raises is accepted by the Else branch, and two
                    ' are expected in all.
                    ClickPicture(oForm.picTrash)
                    SelectRow(oForm.lvwDataSets, "1")
                    ' Opening the plan that is already open ends the dialog with Cancel rather
                    ' than OK.
                    oForm.btnOpen.PerformClick()
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        ' A plan whose folder is gone is dropped from the list and the file.
        Assert.Equal({"Other", "Primary"}, lsListed)
        Assert.False(bPrimaryDeletable)
        Assert.True(bOtherDeletable)
        Assert.Equal(2, Dialogs.Messages.Count)
        Assert.False(Directory.Exists(oOther.Path))
        ' Only Primary is left in the file: Other was deleted, and Gone was dropped for its
        ' missing folder.
        Assert.Equal({"1"}, New C_DataSets(gtApp_Data_Set_Path).Items.Select(Function(d) d.Key))
        ' Opening the plan already open is no switch.
        Assert.Equal(DialogResult.Cancel, oForm.DialogResult)
    End Sub

    <Fact>
    Public Sub ClosingThePlansWithoutASwitchLeavesTheOpenPlansSettingsInForce()
        PrimaryPlan()
        Dim oOther As C_DataSet = AddPlan("Other", NewFolder())
        Dim oForm As New F_Data_Sets
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                ' Other is only selected, never opened. The response closes whichever form it is
                ' given, and only the plans list is expected here.
                SelectRow(oForm.lvwDataSets, oOther.Key)
                f.Close()
            End Sub)
        ' Options > "show zero", changed next, goes into the open plan's settings.
        Answer(Sub() Call New F_Options().ShowDialog(),
            Sub(f)
                ' Options writes "show zero" to the settings of the plan that is still open,
                ' because the plans dialog above made no switch.
                DirectCast(f, F_Options).chkShowZeros.Checked = True
                DirectCast(f, F_Options).btnOK.PerformClick()
            End Sub)
        OpenPlanFolder(gtApp_Common_Path)
        ' The value is true only if Options wrote to Primary's settings and not to Other's.
        Assert.True(LocalINIValues.ShowZeros)
    End Sub

    ' ---------------------------------------------------------------- 41 holidays

    <Fact>
    Public Sub AddAHolidayAndSaveTheList()
        PrimaryPlan()
        Dim oForm As New F_Holidays
        Dim lsRow As List(Of String) = Nothing
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    ' New opens F_Holiday modally. The list row is read only after that dialog's
                    ' OK has returned, so row 0 is the new holiday.
                    ClickPicture(oForm.picNew)
                    ' Every subitem's text is taken: column 0 is the name and column 1 a
                    ' description of the pattern.
                    lsRow = oForm.lvwHolidays.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToList()
                    f.Close()
                ElseIf TypeOf f Is F_Holiday Then
                    With DirectCast(f, F_Holiday)
                        .txtName.Text = "Founders Day"
                        .rdoYearlyDayInTheMonth.Checked = True
                        ' Index 4 of the day list and index 6 of the month list give day 5 and
                        ' July, so in 2030 the holiday falls on 5 July 2030, as asserted below.
                        .cmbYearlyDayInMonth.SelectedIndex = 4
                        .cmbYearlyMonth.SelectedIndex = 6
                        .btnOK.PerformClick()
                    End With
                Else
                    ' The message box here is the "Save changes?" question raised on close;
                    ' accepting it saves the list.
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal({"Save changes?"}, Dialogs.Messages)
        Assert.True(oForm.ChangesMade)
        Assert.Equal("Founders Day", lsRow(0))
        Assert.Contains("July", lsRow(1))
        Dim oSaved As C_Holiday = New C_Holidays(gtApp_Holiday_Events_Path).Items.Single()
        Assert.Equal("Founders Day", oSaved.Name)
        ' The holiday's default member, given a year, yields that year's dates.
        Assert.Equal(New Date(2030, 7, 5), oSaved(2030).First())

        ' The 1st Monday of November every 2 years, next observed next year: asked for this year,
        ' it falls on next year's 1st Monday.
        Dim iYear As Integer = goCurrentDate.BaseDate.Year
        oForm = New F_Holidays
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    ClickPicture(oForm.picNew)
                    f.Close()
                ElseIf TypeOf f Is F_Holiday Then
                    With DirectCast(f, F_Holiday)
                        .txtName.Text = "Election Day"
                        .rdoYearlyWeekdayInTheMonth.Checked = True
                        ' Index 0 of weeks, 1 of weekdays and 10 of months give the 1st Monday of
                        ' November.
                        .cmbYearlyWeekInTheMonth.SelectedIndex = 0
                        .cmbYearlyDayOfWeek.SelectedIndex = 1
                        .cmbYearlyMonth.SelectedIndex = 10
                        .nudYearlyEveryYYears.Value = 2
                        ' With every 2 years and next observance next year, asking for this year
                        ' yields next year's date.
                        .txtNextObservance.Text = (iYear + 1).ToString
                        .btnOK.PerformClick()
                    End With
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Dim dFirstMonday As New Date(iYear + 1, 11, 1)
        ' Days forward to the first Monday: if 1 November is a Thursday (4), (1 - 4 + 7) Mod 7 =
        ' 3, giving 4 November; if it is already a Monday, the sum is 7 Mod 7 = 0.
        dFirstMonday = dFirstMonday.AddDays((DayOfWeek.Monday - dFirstMonday.DayOfWeek + 7) Mod 7)
        Assert.Equal(dFirstMonday, New C_Holidays(gtApp_Holiday_Events_Path).Items.Single(Function(h) h.Name = "Election Day")(iYear).First())
    End Sub

    ''' <summary>A yearly holiday as F_Holiday saves one (every year, from 2020); keyed by its name.</summary>
    Private Function NewHoliday(ByVal Name As String, ByVal Type As TypeOfYearlyPattern, ByVal Nth As Integer,
                                ByVal Day As OrdinalSelection, ByVal Month As Integer) As C_Holiday
        ' The key is the name, and NextObservance 2020 with EveryYYears = 1 makes every year from
        ' 2020 qualify.
        Dim oHoliday As New C_Holiday With {.Key = Name, .Name = Name, .NextObservance = 2020}
        With oHoliday.Pattern
            .TypeOfPattern = Type
            .NthValue = Nth
            .OrdinalSelectionPattern = Day
            .SelectedMonth = Month
            .EveryYYears = 1
        End With
        Return oHoliday
    End Function

    ''' <summary>
    ''' A local folder served through file:/// addresses, as the stand-in web server serves its files:
    ''' the list of holiday files and one holiday file.
    ''' </summary>
    Private Sub ServeHolidayFiles()
        Dim folder As String = NewFolder()
        ' The list file has one file name per LF-ended line. The offered names drop the prefix up
        ' to the underscore and the ".xml", so "us_United States.xml" is offered as "United
        ' States".
        File.WriteAllText(Path.Combine(folder, "holiday_file_list.txt"), "ca_Canada.xml" & vbLf & "us_United States.xml" & vbLf)
        Dim oHolidays As New C_Holidays(Path.Combine(folder, "us_United States.xml"))
        oHolidays.Add(NewHoliday("New Year's Day", TypeOfYearlyPattern.NthDay, 1, OrdinalSelection.None, 1))
        oHolidays.Add(NewHoliday("Martin Luther King Jr. Day", TypeOfYearlyPattern.Ordinal, 3, OrdinalSelection.Monday, 1))
        oHolidays.Save()
        Dim sUrl As String = New Uri(folder).AbsoluteUri & "/"
        ' Both settings are set only in memory, for this process, so the list and the download
        ' both read from the folder above.
        Global.You_Need_A_Cash_Plan.My.MySettings.Default.Item("HolidayListBaseURL") = sUrl
        Global.You_Need_A_Cash_Plan.My.MySettings.Default.Item("HolidayFilesBaseURL") = sUrl
    End Sub

    <Fact>
    Public Sub DownloadAHolidayFileAndListIt()
        PrimaryPlan()
        ServeHolidayFiles()
        ' The list type makes the form fetch the file list, and the import type makes it offer
        ' holiday files.
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.HolidayDownloadFiles,
                                      .TypeOfImport = F_List.ImportType.HolidayDownload}
        Dim lsOffered As List(Of String) = Nothing
        Dim osTargetFileName As Object = Nothing
        Answer(Sub()
                   ' The chosen row's Tag holds the full file name, prefix included, and this is
                   ' what the main window downloads.
                   If oList.ShowDialog() = DialogResult.OK Then osTargetFileName = oList.lvwList.SelectedItems(0).Tag
               End Sub,
            Sub(f)
                lsOffered = Rows(oList.lvwList)
                SelectRow(oList.lvwList, "United States")
                oList.btnOK.PerformClick()
            End Sub)
        Assert.Equal({"Canada", "United States"}, lsOffered)
        Assert.Equal("us_United States.xml", osTargetFileName)

        ' What the main window does with the chosen file (Download holidays).
        File.Delete(gtApp_Holiday_Events_Path)
        ' The existing events file is deleted first because this DownloadFile overload does not
        ' overwrite and throws if the destination exists.
        My.Computer.Network.DownloadFile(Global.You_Need_A_Cash_Plan.My.MySettings.Default.HolidayFilesBaseURL & osTargetFileName, gtApp_Holiday_Events_Path)

        Dim oForm As New F_Holidays
        Dim lsNames As List(Of String) = Nothing
        Dim lsDates As List(Of String) = Nothing
        ' Shown modelessly, with DoEvents letting the load run, so the rows can be read without
        ' the Answer machinery.
        oForm.Show()
        Application.DoEvents()
        lsNames = Rows(oForm.lvwHolidays)
        lsDates = Rows(oForm.lvwHolidays, 1)
        oForm.Close()
        Assert.Equal({"New Year's Day", "Martin Luther King Jr. Day"}, lsNames)
        Assert.Contains("January", lsDates(0))
        ' Items(1) is the third Monday of January. In 2031, 1 January is a Wednesday, so the first
        ' Monday is the 6th and the third is the 20th.
        Assert.Equal(New Date(2031, 1, 20), New C_Holidays(gtApp_Holiday_Events_Path).Items(1)(2031).First())
    End Sub

    <Fact>
    Public Sub AnUnreachableHolidayServerIsReportedAndTheListCloses()
        PrimaryPlan()
        ' The URL names a subfolder that was never created, so fetching the list fails.
        Dim sUrl As String = New Uri(Path.Combine(NewFolder(), "nothing")).AbsoluteUri & "/"
        Global.You_Need_A_Cash_Plan.My.MySettings.Default.Item("HolidayListBaseURL") = sUrl
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.HolidayDownloadFiles}
        Dim eResult As DialogResult
        ' Accepting the error message lets the form close itself with Cancel.
        Answer(Sub() eResult = oList.ShowDialog(), AddressOf Dialogs.Accept)
        Assert.Equal(DialogResult.Cancel, eResult)
        Assert.StartsWith("Unable to connect to holiday download files", Dialogs.Messages.Single())
    End Sub

    <Fact>
    Public Sub ImportOffersOnlyOtherPlansThatHaveAHolidayFile()
        PrimaryPlan()
        ' The open plan has a holiday file too, yet it is not offered, because only other plans
        ' are listed.
        File.WriteAllText(gtApp_Holiday_Events_Path, "")
        Dim oWith As C_DataSet = AddPlan("With holidays", NewFolder())
        Dim oHolidays As New C_Holidays(Path.Combine(oWith.Path, "IncComp_holidays.xml"))
        oHolidays.Add(NewHoliday("Harvest", TypeOfYearlyPattern.NthDay, 1, OrdinalSelection.None, 10))
        oHolidays.Save()
        AddPlan("Without holidays", NewFolder())
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.DataSets, .TypeOfImport = F_List.ImportType.Holidays}
        Dim lsOffered As List(Of String) = Nothing
        Dim sFolder As String = Nothing
        Answer(Sub()
                   ' For the plans list the Tag holds the plan's folder path rather than a file
                   ' name.
                   If oList.ShowDialog() = DialogResult.OK Then sFolder = CStr(oList.lvwList.SelectedItems(0).Tag)
               End Sub,
            Sub(f)
                lsOffered = Rows(oList.lvwList)
                oList.btnOK.PerformClick()
            End Sub)
        ' "Without holidays" is left out because its folder has no IncComp_holidays.xml.
        Assert.Equal({"With holidays"}, lsOffered)
        Assert.Equal(oWith.Path, sFolder)
    End Sub

    <Fact>
    Public Sub OutgoCategoryImportOffersOtherPlansThatHaveAnOutgoCategoryFile()
        PrimaryPlan()
        ' The file is empty: its existence alone qualifies the plan, whatever it holds.
        File.WriteAllText(Path.Combine(AddPlan("With categories", NewFolder()).Path, "IncComp_outgo_categories.xml"), "")
        ' A plan with only a holidays file must not be offered for outgo categories.
        File.WriteAllText(Path.Combine(AddPlan("With holidays", NewFolder()).Path, "IncComp_holidays.xml"), "")
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.DataSets, .TypeOfImport = F_List.ImportType.OutgoCategories}
        Dim lsOffered As List(Of String) = Nothing
        Answer(Sub() oList.ShowDialog(),
            Sub(f)
                lsOffered = Rows(oList.lvwList)
                oList.btnOK.PerformClick()
            End Sub)
        Assert.Equal({"With categories"}, lsOffered)
    End Sub

    <Fact>
    Public Sub EditingAHolidayShowsItsPatternAndDeletingOneTakesItOffTheBills()
        PrimaryPlan()
        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        Dim oKing As C_Holiday = NewHoliday("King Day", TypeOfYearlyPattern.Ordinal, 3, OrdinalSelection.Monday, 1)
        oHolidays.Add(oKing)
        oHolidays.Save()
        ' Rent is saved with King Day attached, so the bill count column starts at 1.
        SaveBill("Rent", oKing.Key)

        Dim oForm As New F_Holidays
        Dim sBillCount As String = Nothing
        Dim lsShown As String() = Nothing
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    ' Column 3 holds how many bills and incomes use the holiday.
                    sBillCount = oForm.lvwHolidays.Items(0).SubItems(3).Text
                    oForm.lvwHolidays.Items(0).Selected = True
                    ' The edit dialog opened here is read and cancelled by the branch below, and
                    ' only then is the trash clicked, on the same selected row.
                    ClickPicture(oForm.picEdit)
                    ' The delete's warning is accepted by the Else branch; it is the first message
                    ' recorded.
                    ClickPicture(oForm.picTrash)
                    f.Close()
                ElseIf TypeOf f Is F_Holiday Then
                    With DirectCast(f, F_Holiday)
                        lsShown = {.txtName.Text, .cmbYearlyWeekInTheMonth.Text, .cmbYearlyDayOfWeek.Text, .cmbYearlyMonth.Text}
                        Dialogs.Click(f, "Cancel")
                        f.Close()
                    End With
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal("1", sBillCount)
        Assert.Equal({"King Day", "3rd", "Monday", "January"}, lsShown)
        Assert.Contains("removed whereever assigned to an Income or Bill", Dialogs.Messages(0))
        Assert.Empty(New C_Holidays(gtApp_Holiday_Events_Path).Items)
        ' Deleting the holiday also strips its key from the saved bill.
        Assert.False(New C_Bills(gtApp_Bills_Path).Items.Single().HolidayAssigned(oKing.Key))
    End Sub

    <Fact>
    Public Sub AHolidayMovedUpKeepsItsPlaceWhenTheChangesAreSaved()
        PrimaryPlan()
        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        oHolidays.Add(NewHoliday("Spring", TypeOfYearlyPattern.NthDay, 1, OrdinalSelection.None, 4))
        oHolidays.Add(NewHoliday("Autumn", TypeOfYearlyPattern.NthDay, 1, OrdinalSelection.None, 10))
        oHolidays.Save()
        Dim oForm As New F_Holidays
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    ' The second row, Autumn, is selected so that Up swaps it above Spring.
                    oForm.lvwHolidays.Items(1).Selected = True
                    ClickPicture(oForm.picUp)
                    f.Close()
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal({"Save changes?"}, Dialogs.Messages)
        Dim oSaved As List(Of C_Holiday) = New C_Holidays(gtApp_Holiday_Events_Path).Items
        Assert.Equal({"Autumn", "Spring"}, oSaved.Select(Function(h) h.Name))
        ' ListOrder is renumbered from 0 in the new order, so reloading gives Autumn first.
        Assert.Equal({0, 1}, oSaved.Select(Function(h) h.ListOrder))
    End Sub

    <Fact>
    Public Sub HolidaysAddedInTheSameSecondGetTheirOwnKeys()
        PrimaryPlan()
        Dim oForm As New F_Holidays
        ' The names are dequeued in the order the two F_Holiday dialogs open.
        Dim oNames As New Queue(Of String)({"Family Day", "Founders Day"})
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    ' Sleeps up to the next whole second: at 300 ms it waits 700 ms, so both adds
                    ' fall early in one clock second, and any key taken from the time to the
                    ' second would come out the same for both.
                    Threading.Thread.Sleep(1000 - Now.Millisecond) ' both added early in one second
                    ClickPicture(oForm.picNew)
                    ClickPicture(oForm.picNew)
                    f.Close()
                ElseIf TypeOf f Is F_Holiday Then
                    DirectCast(f, F_Holiday).txtName.Text = oNames.Dequeue()
                    DirectCast(f, F_Holiday).btnOK.PerformClick()
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal(2, New C_Holidays(gtApp_Holiday_Events_Path).Items.Select(Function(h) h.Key).Distinct().Count())
    End Sub

    <Fact>
    Public Sub AnEditedHolidayKeepsItsKeySoABillStillHasItTicked()
        PrimaryPlan()
        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        Dim oFamily As C_Holiday = NewHoliday("Family Day", TypeOfYearlyPattern.Ordinal, 3, OrdinalSelection.Monday, 2)
        oHolidays.Add(oFamily)
        oHolidays.Save()
        SaveBill("Rent", oFamily.Key)
        Dim oForm As New F_Holidays
        Dim sBillCount As String = Nothing
        Answer(Sub() oForm.ShowDialog(),
            Sub(f)
                If f Is oForm Then
                    oForm.lvwHolidays.Items(0).Selected = True
                    ClickPicture(oForm.picEdit)
                    ' Read after the edit has returned, so the count reflects the renamed holiday.
                    sBillCount = oForm.lvwHolidays.Items(0).SubItems(3).Text
                    f.Close()
                ElseIf TypeOf f Is F_Holiday Then
                    DirectCast(f, F_Holiday).txtName.Text = "Islander Day"
                    DirectCast(f, F_Holiday).btnOK.PerformClick()
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal("1", sBillCount)
        ' The rename keeps the key, which is how the bill still counts it.
        Assert.Equal(oFamily.Key, New C_Holidays(gtApp_Holiday_Events_Path).Items.Single().Key)
    End Sub

    ' ---------------------------------------------------------------- 42 remembered descriptions and memos

    <Fact>
    Public Sub DeleteCheckedDescriptionsAndMemos()
        PrimaryPlan()
        Dim oDescriptions As New C_Descriptions(gtApp_Descriptions_Path)
        For Each s As String In {"Rent", "Groceries", "Fuel"}
            oDescriptions.Add(New C_Description With {.Description = s})
        Next
        oDescriptions.Save()
        Dim oMemos As New C_Memos(gtApp_Memos_Path)
        For Each s As String In {"March", "April"}
            oMemos.Add(New C_Memo With {.Memo = s})
        Next
        oMemos.Save()

        Dim lsShown As New List(Of String)
        ' Both lists are run in turn through the same form, one kind per pass.
        For Each eType As ListType In {ListType.Descriptions, ListType.Memos}
            Dim oForm As New F_Auto_Fill_List With {.TypeOfList = eType}
            Answer(Sub() oForm.ShowDialog(),
                Sub(f)
                    ' The title and the rows are captured before anything is checked; the rows
                    ' come sorted, Fuel, Groceries, Rent and April, March.
                    lsShown.Add(f.Text & ": " & String.Join(",", Rows(oForm.lvwList)))
                    ' The first two sorted rows are checked, and OK deletes the checked ones: Fuel
                    ' and Groceries of the descriptions, and both memos.
                    oForm.lvwList.Items(0).Checked = True
                    oForm.lvwList.Items(1).Checked = True
                    oForm.btnOK.PerformClick()
                End Sub)
        Next
        Assert.Equal({"Delete Descriptions: Fuel,Groceries,Rent", "Delete Memos: April,March"}, lsShown)
        Assert.Equal({"Rent"}, New C_Descriptions(gtApp_Descriptions_Path).Items.Select(Function(d) d.Description))
        Assert.Empty(New C_Memos(gtApp_Memos_Path).Items)
    End Sub

    ' ---------------------------------------------------------------- 43 backup, restore, ZIP

    Private Function Gunzip(ByVal GzFile As String) As String
        ' Disposing the reader disposes the GZipStream, which closes the file stream it was given,
        ' so the file is not left open.
        Using oIn As New GZipStream(File.OpenRead(GzFile), CompressionMode.Decompress), oReader As New StreamReader(oIn)
            Return oReader.ReadToEnd()
        End Using
    End Function

    Private Function PlanFiles(ByVal Folder As String) As Dictionary(Of String, String)
        ' Top-level files only, keyed by file name, so a later lookup such as "IncComp_bills.xml"
        ' needs no folder.
        Return Directory.GetFiles(Folder).ToDictionary(Function(p) Path.GetFileName(p), Function(p) File.ReadAllText(p))
    End Function

    <Fact>
    Public Sub BackUpThePlanAndRestoreIt()
        Dim oMain As F_MDIMain = PrimaryPlan()
        SaveBill("Rent")
        File.WriteAllText(gtApp_Contacts_Path, "<contacts/>")
        ' A known settings value is written so the restore can be seen to bring it back.
        LocalINIValues.SpendingMoneyName = "Fun money"
        LocalINIValues.WriteINI()
        ' Contents are taken before the backup, to compare with the restored bills file.
        Dim oBackedUp As Dictionary(Of String, String) = PlanFiles(gtApp_Data_Folder)
        Dim backup As String = NewFolder()
        ' The plan remembers its last backup folder: the browser opens on it.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' The saved backup folder is where the folder browser opens, and accepting it chooses that
        ' folder.
        oDataSets.ItemByKey("1").BackupPath = backup
        oDataSets.Save()
        ' An old .gz file stands in the backup folder; the backup is expected to remove it.
        File.WriteAllText(Path.Combine(backup, "old.gz"), "old")

        Dim bCancelled As Boolean
        Answer(Sub()
                                Dim oBackup As New C_TakeABackup(bCancelled)
                            End Sub,
            Sub(f)
                ' Only the contacts question gets No; every other window, the folder browser
                ' included, is accepted.
                If f.GetType().Name = "MessageBoxForm" AndAlso Dialogs.Messages.Last().Contains("Include your Contacts?") Then
                    Dialogs.Click(f, "No")
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.False(bCancelled)
        Assert.Equal("Backup OK", Dialogs.Messages.Last())
        Dim lsBackup As List(Of String) = Directory.GetFiles(backup).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToList()
        Assert.Contains("IncComp_bills.xml.gz", lsBackup)
        Assert.Contains("IncComp_ini.txt.gz", lsBackup)
        Assert.DoesNotContain("old.gz", lsBackup)
        ' Contacts were declined, and the plans file and key file are not part of a plan's backup.
        Assert.DoesNotContain(lsBackup, Function(n) n.Contains("contacts") OrElse n.Contains("data_sets") OrElse n.Contains("ds_key"))

        ' The plan changes, then the backup is put back (the restore's own copy step).
        File.Delete(gtApp_Bills_Path)
        LocalINIValues.SpendingMoneyName = "Changed"
        LocalINIValues.WriteINI()
        File.WriteAllText(gtApp_Contacts_Path, "<changed/>")
        Dim oFolder As New DirectoryInfo(backup)
        ' The .gz files are restored first and the settings file by name after; both calls pass a
        ' folder, a pattern and False.
        CallPrivate(oMain, "RestoreFiles", oFolder, "*.gz", False)
        CallPrivate(oMain, "RestoreFiles", oFolder, "IncComp_ini.txt", False)
        LocalINIValues.ReadINI()
        Assert.Equal("Fun money", LocalINIValues.SpendingMoneyName)
        Assert.Equal("Rent", New C_Bills(gtApp_Bills_Path).Items.Single().Name)
        Assert.Equal(oBackedUp("IncComp_bills.xml"), File.ReadAllText(gtApp_Bills_Path))
        ' Contacts stay as changed because they were never backed up.
        Assert.Equal("<changed/>", File.ReadAllText(gtApp_Contacts_Path))
    End Sub

    <Fact>
    Public Sub NoBackupGoesIntoACashPlanFolderAndCancellingTheFolderChoiceCancels()
        PrimaryPlan()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' The browser opens on the plan's own data folder, and accepting it tries to back up into
        ' that folder.
        oDataSets.ItemByKey("1").BackupPath = gtApp_Data_Folder
        oDataSets.Save()
        Dim bCancelled As Boolean
        Answer(Sub()
                   Dim oBackup As New C_TakeABackup(bCancelled)
               End Sub, AddressOf Dialogs.Accept)
        ' The refusal is the only message, and it does not count as a cancel.
        Assert.Equal({"Cannot back up to a cash plan folder"}, Dialogs.Messages)
        Assert.False(bCancelled)
        Assert.Empty(Directory.GetFiles(gtApp_Data_Folder, "*.gz"))

        Answer(Sub()
                   Dim oBackup As New C_TakeABackup(bCancelled)
               End Sub, Sub(f) Dialogs.Click(f, "Cancel"))
        Assert.True(bCancelled)
    End Sub

    <Fact>
    Public Sub CompressThePlanToAZipFileWithoutItsContactInfo()
        Dim oMain As F_MDIMain = PrimaryPlan()
        SaveBill("Rent")
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' Telephone numbers are placed in both the bills and the cards files so their removal can
        ' be seen in the archive.
        oBills.Items(0).Telephone = "555-0100"
        oBills.Save()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        oCards.Add(New C_Credit_Card With {.CardName = "Visa", .Telephone = "555-0199"}, False)
        oCards.Save()
        File.WriteAllText(gtApp_Contacts_Path, "<contacts/>")

        ' What "Compress to ZIP file" does with "Delete contact info" (ZipDataSet; its save dialog is
        ' owned by the main window, so the steps are run here up to the ZIP library).
        Dim sBillsCopy As String = gtApp_Bills_Path & ".copy"
        Dim sCardsCopy As String = gtApp_Credit_Card_Path & ".copy"
        ' The bills and cards are copied without their contact info to the .copy paths. The backup
        ' below goes to sTemp, and ZipRestore then takes the copies away, leaving the plan's own
        ' files with their numbers.
        Call New C_Clear_Contact_Info().ClearTheInfo(sBillsCopy, sCardsCopy)
        Dim sTemp As String = NewFolder()
        Dim oBackup As New C_Backup_Data_Set(gtApp_Data_Folder, sTemp, True, False)
        CallPrivate(oMain, "ZipRestore", sBillsCopy, sCardsCopy)

        Assert.False(oBackup.AnError)
        ' The contacts file is left out of the archive.
        Assert.DoesNotContain("IncComp_contacts.xml.gz", Directory.GetFiles(sTemp).Select(Function(p) Path.GetFileName(p)))
        Dim sZippedBills As String = Gunzip(Path.Combine(sTemp, "IncComp_bills.xml.gz"))
        Assert.Contains("Rent", sZippedBills)
        Assert.DoesNotContain("555-0100", sZippedBills)
        Assert.DoesNotContain("555-0199", Gunzip(Path.Combine(sTemp, "IncComp_credit_cards.xml.gz")))
        ' The plan itself keeps its contact info, and the copies are gone.
        Assert.Equal("555-0100", New C_Bills(gtApp_Bills_Path).Items.Single().Telephone)
        Assert.Equal("555-0199", New C_Credit_Cards(gtApp_Credit_Card_Path).Items.Single().Telephone)
        Assert.False(File.Exists(sBillsCopy))
        Assert.False(File.Exists(sCardsCopy))
    End Sub

    <Fact>
    Public Sub AZipWithoutContactInfoSkipsAFileThePlanHasNot()
        Dim oMain As F_MDIMain = PrimaryPlan()
        SaveBill("Rent")
        ' The original bills text is kept to check that the plan's file comes back unchanged.
        Dim sBills As String = File.ReadAllText(gtApp_Bills_Path)
        ' The same steps on a plan with no credit cards file.
        Dim sBillsCopy As String = gtApp_Bills_Path & ".copy"
        Dim sCardsCopy As String = gtApp_Credit_Card_Path & ".copy"
        Call New C_Clear_Contact_Info().ClearTheInfo(sBillsCopy, sCardsCopy)
        Dim sTemp As String = NewFolder()
        Dim oBackup As New C_Backup_Data_Set(gtApp_Data_Folder, sTemp, True, False)
        CallPrivate(oMain, "ZipRestore", sBillsCopy, sCardsCopy)

        Assert.False(oBackup.AnError)
        Assert.True(File.Exists(Path.Combine(sTemp, "IncComp_bills.xml.gz")))
        Assert.Equal(sBills, File.ReadAllText(gtApp_Bills_Path))
        ' No credit cards file may be created by these steps when the plan had none.
        Assert.False(File.Exists(gtApp_Credit_Card_Path))
        Assert.False(File.Exists(sBillsCopy))
    End Sub

End Class
