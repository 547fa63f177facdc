Imports System.Reflection

Public Class ShellTests

    ''' <summary>Points a download setting of the program at a new local folder (file:/// address).</summary>
    Private Shared Function ServeFrom(ByVal SettingName As String) As String
        ' A fresh folder under the temp path, named by a GUID, keeps each test's served files
        ' apart from every other test's; the caller writes into the returned folder and the
        ' program fetches those files through the setting as if downloading them.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ycp_web_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' AbsoluteUri turns the folder path into a file URI, and the trailing slash makes a file
        ' name joined onto the setting land inside the folder; the value is stored on the shared
        ' default settings object, so it stays in force for later tests in the same process.
        You_Need_A_Cash_Plan.My.MySettings.Default.Item(SettingName) = New Uri(folder).AbsoluteUri & "/"
        Return folder
    End Function

    ''' <summary>The program's own assembly info (My.Application.Info inside the program).</summary>
    Private Shared ReadOnly ProgramInfo As New ApplicationServices.AssemblyInfo(GetType(F_MDIMain).Assembly)

    ''' <summary>
    ''' Runs a private instance method by name through reflection, so a single step of a form can be
    ''' driven without showing the form; an unknown name makes GetMethod return Nothing and the
    ''' Invoke call then fails, while exceptions thrown by the method arrive wrapped in a
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' ShowDialog only returns once the splash screen has closed itself, so afterwards the form is
    ''' hidden but its label can still be read; the expected text comes from the program assembly's
    ''' version, not from the test assembly's.
    ''' </summary>
    <Fact>
    Public Sub SplashScreenShowsTheVersionAndClosesByItself()
        Dim oSplash As New F_SplashScreen
        oSplash.ShowDialog()
        Assert.Equal("Version " & ProgramInfo.Version.ToString, oSplash.lblVersion.Text)
        Assert.False(oSplash.Visible)
    End Sub

    <Fact>
    Public Sub LicenceLibraryRefusesAndTheActivationDialogNeedsACodeOrEndsTheProgram()
        NewPlanFolder()
        Dim oProtection As New C_DNA_Protection
        Assert.True(oProtection.SetCDMPath(gtApp_CDM_Path))
        Assert.Equal(CInt(M_Enums.AppMode.Activation), oProtection.AppStatus)
        Assert.StartsWith("The licence was refused", DNA_Error(1))

        ' The activation code and evaluation answers need the product code, which is hidden in
        ' C_DNA_Codes and cannot be decoded here; the dialog's own refusal and Cancel can be driven.
        Dim bActivated As Boolean = True
        Dim bStillOpen As Boolean = False
        ' The handler receives the forms the action opens; any form other than F_Activation is
        ' accepted so that it cannot block the run.
        Dialogs.Run(Sub() bActivated = oProtection.DoActivation(),
                    Sub(f)
                        Dim oActivation As F_Activation = TryCast(f, F_Activation)
                        If oActivation Is Nothing Then
                            Dialogs.Accept(f)
                            Return
                        End If
                        oActivation.rdoActivationCode.Checked = True
                        ' A code made only of spaces is treated by the dialog as missing, which
                        ' produces the single message asserted below instead of closing the
                        ' dialog.
                        oActivation.txtCode.Text = "   "
                        ' BeginInvoke defers the clicks until the dialog's message loop is
                        ' running: OK is pressed first, Visible is then read to prove the refusal
                        ' kept the dialog open, and Cancel finally closes it so that DoActivation
                        ' can return.
                        oActivation.BeginInvoke(Sub()
                                                    oActivation.btnOK.PerformClick()
                                                    bStillOpen = oActivation.Visible
                                                    Dialogs.Click(oActivation, "Cancel")
                                                End Sub)
                    End Sub)
        Assert.True(bStillOpen)
        Assert.False(bActivated)
        Assert.True(oProtection.AppCancelled)
        Assert.Equal({"An activation code is required"}, Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub ExpiryNoticeShowsTheDateOnlyWhenTheLibraryGivesOne()
        NewPlanFolder()
        Dim oMain As New F_MDIMain
        Dim sShown As String = Nothing
        ' The stand-in library gives no expiry date: no notice.
        Assert.Equal("", New C_DNA_Codes().ExpirationDate)
        ' The library's own empty expiry opens no form, so the handler never runs and sShown stays
        ' Nothing.
        Dialogs.Run(Sub() CallPrivate(oMain, "DisplayExpirationDate", New C_DNA_Codes().ExpirationDate), Sub(f) sShown = f.Name)
        Assert.Null(sShown)

        ' A non-empty date string opens F_ExpirationDate showing that text unchanged; pressing
        ' Continue Evaluation closes the form so the private call can return.
        Dialogs.Run(Sub() CallPrivate(oMain, "DisplayExpirationDate", "5/1/2026"),
                    Sub(f)
                        sShown = DirectCast(f, F_ExpirationDate).txtExpireDate.Text
                        Dialogs.Click(f, "Continue Evaluation")
                    End Sub)
        Assert.Equal("5/1/2026", sShown)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheProductVersion()
        Dim sProduct As String = Nothing
        ' Call is needed because a bare New expression cannot stand as a statement in Visual
        ' Basic.
        Dialogs.Run(Sub() Call New F_About().ShowDialog(),
                    Sub(f)
                        sProduct = DirectCast(f, F_About).lblProduct.Text
                        f.Close()
                    End Sub)
        Assert.Equal(ProgramInfo.Title & " (" & ProgramInfo.Version.ToString & ")", sProduct)
    End Sub

    <Fact>
    Public Sub OptionsChangedAreSavedInTheSettingsFiles()
        Dim folder As String = NewPlanFolder()
        ' Each option is set to the opposite of its current value, so the test passes whatever
        ' defaults a fresh folder holds.
        Dim bAutoCheck As Boolean = GlobalINIValues.AutoCheckForUpdates
        Dim bBackupNag As Boolean = LocalINIValues.ShowBackupNagScreen
        Dim bHideFavourites As Boolean = GlobalINIValues.HideFavoriteContacts
        Dialogs.Run(Sub() Call New F_Options().ShowDialog(),
                    Sub(f)
                        Dim oOptions As F_Options = DirectCast(f, F_Options)
                        oOptions.chkAutoCheckForUpdates.Checked = Not bAutoCheck
                        oOptions.chkShowBackupReminder.Checked = Not bBackupNag
                        ' The box shows favourites, the setting hides them; a change refills the main window's list.
                        oOptions.chkHideFavoriteContacts.Checked = bHideFavourites
                        oOptions.rdoBrowserLinks_CopyLink.Checked = True
                        oOptions.nudColumnAdjustment.Value = 3
                        oOptions.btnOK.PerformClick()
                    End Sub)

        ' Replacing both structures and calling OpenPlanFolder rereads the two settings files just
        ' as a restart would, so only values that OK wrote to disk can pass the checks below.
        GlobalINIValues = New S_Global_INI
        LocalINIValues = New S_Local_INI
        OpenPlanFolder(folder)
        Assert.Equal(Not bAutoCheck, GlobalINIValues.AutoCheckForUpdates)
        Assert.Equal(Not bBackupNag, LocalINIValues.ShowBackupNagScreen)
        Assert.Equal(Not bHideFavourites, GlobalINIValues.HideFavoriteContacts)
        ' Choosing the copy-link radio button is stored as LinksChoice.CopyBrowser.
        Assert.Equal(M_Enums.LinksChoice.CopyBrowser, LocalINIValues.LinkOption)
        Assert.Equal(3, CInt(LocalINIValues.ColumnAdjustment))
    End Sub

    <Fact>
    Public Sub CalendarKeepsItsFirstDayAndColumnsAndOpensOnce()
        Dim folder As String = NewPlanFolder()
        ' The calendar is opened against a shown owner form; the Finally block closes that owner
        ' even when an assertion fails.
        Dim oOwner As New Form
        oOwner.Show()
        Try
            Dim oMethods As New C_FormMethods
            oMethods.OpenReferenceCalendar(oOwner)
            ' DoEvents lets the first calendar finish showing so that it is in
            ' Application.OpenForms before the second call, and finding exactly one F_Calendar
            ' afterwards proves the second call opened no other.
            Application.DoEvents()
            oMethods.OpenReferenceCalendar(oOwner)
            Dim oCalendars As List(Of F_Calendar) = Application.OpenForms.OfType(Of F_Calendar)().ToList()
            Assert.Single(oCalendars)

            Dim oCalendar As F_Calendar = oCalendars(0)
            ' Picks the first-column item whose text ends in Monday, whatever comes before it;
            ' Single fails if no item or more than one item matches.
            oCalendar.mnuCalendar_Settings_FirstColumn.DropDownItems.Cast(Of ToolStripMenuItem)().Single(Function(mi) mi.Text.EndsWith("Monday")).PerformClick()
            oCalendar.mnuCalendar_Settings_Columns_2.PerformClick()
            oCalendar.Close()

            ' Only the local settings are reread, since the calendar's first day and column count
            ' must come back from the local file.
            LocalINIValues = New S_Local_INI
            OpenPlanFolder(folder)
            oMethods.OpenReferenceCalendar(oOwner)
            Application.DoEvents()
            oCalendar = Application.OpenForms.OfType(Of F_Calendar)().Single()
            Assert.Equal(Day.Monday, oCalendar.mcaCalendar.FirstDayOfWeek)
            ' CalendarDimensions is columns by rows, so the expected size is 2 columns by whatever
            ' row count the local settings hold.
            Assert.Equal(New Drawing.Size(2, LocalINIValues.CalendarRows), oCalendar.mcaCalendar.CalendarDimensions)
            oCalendar.Close()
        Finally
            oOwner.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The text of each button clicked must equal the name of the dialog result, so Yes yields
    ''' DialogResult.Yes and No yields DialogResult.No.
    ''' </summary>
    <Fact>
    Public Sub BackupReminderAnswersYesOrNo()
        ' F_MDIMain's DoABackup greys out the main window first, which creates its handle and so
        ' runs the licence check: the reminder is opened here as DoABackup opens it.
        For Each sAnswer As String In {"Yes", "No"}
            Dim oReminder As New F_BackupReminder
            Dim eResult As DialogResult
            Dialogs.Run(Sub() eResult = oReminder.ShowDialog(), Sub(f) Dialogs.Click(f, sAnswer))
            Assert.Equal(sAnswer, eResult.ToString)
        Next
    End Sub

    <Fact>
    Public Sub CheckForUpdateNowTellsOfANewerVersionTheLatestOrTheFailure()
        ' The update address now points at an empty local folder, so the version.txt written there
        ' is what the check reads.
        Dim folder As String = ServeFrom("UpdatesBaseURL")
        Dim oUpdates As New C_Updates(Application.StartupPath, "You Need A Cash Plan")
        Dim oRunning As Version = ProgramInfo.Version

        File.WriteAllText(Path.Combine(folder, "version.txt"), New Version(oRunning.Major + 1, 0, 0, 0).ToString & vbCrLf)
        Dialogs.Run(Sub() oUpdates.CheckForUpdateNow(), AddressOf Dialogs.Accept)
        Assert.Single(Dialogs.Messages)
        Assert.StartsWith("Version " & (oRunning.Major + 1) & ".0.0.0 of You Need A Cash Plan is available.", Dialogs.Messages(0))

        ' A version equal to the running one counts as the latest, not as newer.
        File.WriteAllText(Path.Combine(folder, "version.txt"), oRunning.ToString)
        Dialogs.Run(Sub() oUpdates.CheckForUpdateNow(), AddressOf Dialogs.Accept)
        Assert.Equal({"You have the latest version of You Need A Cash Plan (" & oRunning.ToString & ")"}, Dialogs.Messages)

        ' With no file to fetch, the check reports a failure rather than saying the program is up
        ' to date.
        File.Delete(Path.Combine(folder, "version.txt"))
        Dialogs.Run(Sub() oUpdates.CheckForUpdateNow(), AddressOf Dialogs.Accept)
        Assert.Single(Dialogs.Messages)
        Assert.StartsWith("Unable to check for an update", Dialogs.Messages(0))
    End Sub

    <Fact>
    Public Sub SilentUpdateCheckSpeaksOnlyOfANewerVersion()
        Dim folder As String = ServeFrom("UpdatesBaseURL")
        Dim oUpdates As New C_Updates(Application.StartupPath, "You Need A Cash Plan")
        Dim oRunning As Version = ProgramInfo.Version

        ' The folder has no version.txt yet, and the silent check shows no message for that
        ' failure.
        Dialogs.Run(Sub() oUpdates.CheckForUpdateSilent(), AddressOf Dialogs.Accept)
        Assert.Empty(Dialogs.Messages)

        File.WriteAllText(Path.Combine(folder, "version.txt"), oRunning.ToString)
        Dialogs.Run(Sub() oUpdates.CheckForUpdateSilent(), AddressOf Dialogs.Accept)
        Assert.Empty(Dialogs.Messages)

        File.WriteAllText(Path.Combine(folder, "version.txt"), New Version(oRunning.Major, oRunning.Minor + 1, 0, 0).ToString)
        Dialogs.Run(Sub() oUpdates.CheckForUpdateSilent(), AddressOf Dialogs.Accept)
        Assert.Single(Dialogs.Messages)
        Assert.StartsWith("Version " & New Version(oRunning.Major, oRunning.Minor + 1, 0, 0).ToString & " of", Dialogs.Messages(0))
    End Sub

    <Fact>
    Public Sub HelpMenusAreBuiltFromTheDownloadedUserGuideIndex()
        NewPlanFolder()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' The Primary plan is registered and initialised as on a first run before the form's Load
        ' is run.
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        Call New F_MDIMain().InitializeDataSet()
        Dim web As String = ServeFrom("UserGuideBaseURL")
        ' The first line is the base address and each later line is menu##text##page; the two User
        ' guide lines ending in START and END bracket the lines between them, which become a
        ' submenu, and each page becomes the base address, the page name and .pdf.
        File.WriteAllLines(Path.Combine(web, "user_guide_index.txt"), {
            "http://127.0.0.1:8765/guide",
            "cmnuHelp_Income##User guide##Income_START",
            "cmnuHelp_Income##Incomes##Income_Incomes",
            "cmnuHelp_Income##Regular incomes##Income_Regular_incomes",
            "cmnuHelp_Income##User guide##Income_END",
            "cmnuHelp_Bills##Bills##Bills_Bills",
            "cmnuHelp_Income##Quick start##Quick_Start"})

        ' F_MDIMain's Load (run without showing the window, whose handle would run the licence check).
        Dim oMain As New F_MDIMain
        Dialogs.Run(Sub() CallPrivate(oMain, "F_MDIMain_Load", oMain, EventArgs.Empty), AddressOf Dialogs.Accept)
        Assert.Empty(Dialogs.Messages)
        Dim oItems As List(Of ToolStripMenuItem) = oMain.cmnuHelp_Income.Items.OfType(Of ToolStripMenuItem)().ToList()
        ' Open Income slider is a designed item that stays first, and the index entries are added
        ' after it.
        Assert.Equal({"Open Income slider", "User guide", "Quick start"}, oItems.Select(Function(i) i.Text))
        Assert.Equal({"Incomes", "Regular incomes"}, oItems(1).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        ' Backslashes are turned into forward slashes so the check holds whichever separator joins
        ' the base and the page.
        Assert.Equal("http://127.0.0.1:8765/guide/Income_Incomes.pdf", CStr(oItems(1).DropDownItems(0).Tag).Replace("\", "/"))
        Assert.Equal("http://127.0.0.1:8765/guide/Quick_Start.pdf", CStr(oItems(2).Tag).Replace("\", "/"))
        ' The Bills_Bills line goes straight into cmnuHelp_Bills as its last item, not into a
        ' submenu.
        Assert.Equal("Bills", oMain.cmnuHelp_Bills.Items(oMain.cmnuHelp_Bills.Items.Count - 1).Text)

        ' No index to download: the user is told and no help entries are added.
        File.Delete(Path.Combine(web, "user_guide_index.txt"))
        oMain = New F_MDIMain
        ' The designed item count is taken before Load, so any added entry would change it.
        Dim iDesigned As Integer = oMain.cmnuHelp_Income.Items.Count
        Dialogs.Run(Sub() CallPrivate(oMain, "F_MDIMain_Load", oMain, EventArgs.Empty), AddressOf Dialogs.Accept)
        Assert.Single(Dialogs.Messages)
        Assert.StartsWith("Unable to download user guide index file", Dialogs.Messages(0))
        Assert.Equal(iDesigned, oMain.cmnuHelp_Income.Items.Count)
        ' A failed download also leaves no local copy of the index at gtApp_UG_File_Path.
        Assert.False(File.Exists(gtApp_UG_File_Path))
    End Sub

    <Fact>
    Public Sub EveryFormOfTheProgramCanBeCreated()
        Dim oFailures As New List(Of String)
        Dim iCreated As Integer = 0
        For Each oType As Type In GetType(F_MDIMain).Assembly.GetTypes()
            ' Activator can only build concrete Form subclasses that have a parameterless
            ' constructor; each one gets a new plan folder because constructors may read the path
            ' globals.
            If oType.IsSubclassOf(GetType(Form)) AndAlso Not oType.IsAbstract AndAlso oType.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                NewPlanFolder()
                Try
                    ' Using disposes each form at once, so no form stays open while the next one
                    ' is built.
                    Using oForm As Form = DirectCast(Activator.CreateInstance(oType), Form)
                        iCreated += 1
                    End Using
                Catch ex As Exception
                    ' Activator wraps constructor exceptions in a TargetInvocationException, so
                    ' the inner exception is reported when there is one.
                    oFailures.Add(oType.Name & ": " & If(ex.InnerException, ex).ToString)
                End Try
            End If
        Next
        Assert.Empty(oFailures)
        ' The count guards against the filter matching almost nothing, because an empty failure
        ' list alone would pass.
        Assert.True(iCreated > 100, iCreated & " forms")
    End Sub

End Class
