' Handles the main window's lifecycle and its top-menu, side-list and Budget Space menu events.
' HandleCreated reads culture separators, builds paths, loads settings and applies the build-mode
' or licence check before the window is shown. Load restores geometry, builds help menus from a
' downloaded index and opens or rebuilds the current Cash Plan. Shown finishes startup with the
' daily expiration notice and update check. FormClosing offers a backup, then saves geometry and
' control state. The mbFirstTimeAppIsRun, mbIgnoreCheckedChange and moCurrentPanel fields are
' shared by these handlers.
Option Strict On

Imports System.ComponentModel
Imports System.Globalization
Imports System.IO

Partial Public Class F_MDIMain
   Inherits Form

#Region "Form Events"

   Private Sub F_MDIMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

      ' When another panel is showing, moCurrentPanel is set to Projection before the redraw.
      ' DoEvents lets that redraw finish before the backup prompt appears.
      If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
         moCurrentPanel = M_Enums.ShownMainPanel.Projection
         ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
         Application.DoEvents()
      End If

      ' A minimized window is restored first, so the backup prompt and the saved bounds come from
      ' a visible, normal window.
      If Me.WindowState = FormWindowState.Minimized Then
         Me.WindowState = FormWindowState.Normal
         Application.DoEvents()
      End If

      ' Closing is cancelled only when the backup did not complete and the user chose to cancel.
      ' In that case nothing is written to the INI file.
      If Not DoABackup("Exit") AndAlso mbUserCancelled Then
         e.Cancel = True

         Dim obj As New C_ClearForm(Me)

         Exit Sub
      End If

      With LocalINIValues
         .MeWindowstate = Me.WindowState
         ' A maximized window stores only its state, so the last normal-size bounds saved earlier
         ' are kept. Any other state is stored as Normal with the current bounds.
         If Me.WindowState <> FormWindowState.Maximized Then
            If Me.WindowState = FormWindowState.Minimized Then
               Me.WindowState = FormWindowState.Normal
            End If
            .MeWindowstate = FormWindowState.Normal
            .MeTop = Me.Top
            .MeLeft = Me.Left
            .MeHeight = Me.Height
            .MeWidth = Me.Width
         End If
         .WriteINI()

         If LocalINIValues.SubtotalAllOnExit Then
            If Not AllGroupsSubtotaled() Then
               Me.SetSubtotal(Subtotal.CheckAll, True, True)
            End If
         End If
      End With

      ' Save all control values
      SaveControlProperties()

   End Sub

   Private Sub F_MDIMain_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated

      ' The separators come from the current culture and are stored in globals for later input
      ' checks, for example "," and "." under a German culture.
      Dim cpFormatInfo As NumberFormatInfo = CultureInfo.GetCultureInfo(CultureInfo.CurrentCulture.Name).NumberFormat
      Dim oBuildPaths As C_BuildPaths

      moF_MDIMain = Me

      ' Set the global date separator so we can check if our date entries are valid
      gtDecimalPoint = cpFormatInfo.NumberDecimalSeparator
      gtGroupSeparator = cpFormatInfo.NumberGroupSeparator
      gtDateSeparator = CultureInfo.GetCultureInfo(CultureInfo.CurrentCulture.Name).DateTimeFormat.DateSeparator

      ' Path building is split in two. The common and primary paths must exist before ReadDSKey
      ' can read the global settings, and the data paths are built only after that read.
      oBuildPaths = New C_BuildPaths
      oBuildPaths.BuildCommonAppPath()
      oBuildPaths.BuildPrimaryPaths()

      Try
         GlobalINIValues.ReadDSKey()
      Catch ex As Exception
         Dim obj As New C_DisplayError("The primary cash plan cannot be found. To try and fix, uninstall the program, download a fresh copy of the program and install. If this does not fix the problem, your operating system may be incompatible with this program. " & vbCrLf & vbCrLf & "Ending the program.", "Fatal Error", True)
      End Try
      oBuildPaths.BuildDataPaths()

      ' Read the INI info
      LocalINIValues.ReadINI()

      ' Set the name of the spending money
      SetSpendingMoneyName()

      ' Set the first time variable
      mbFirstTimeAppIsRun = GlobalINIValues.FirstTimeAppHasBeenRun

      ' The flag is cleared and written back at once, so only the very first launch sees it.
      ' mbFirstTimeAppIsRun keeps the original value for Load and Shown.
      If mbFirstTimeAppIsRun Then
         GlobalINIValues.FirstTimeAppHasBeenRun = False
         GlobalINIValues.WriteDSKey()
      End If

      Select Case compMode
         Case CompileMode.Development
            geAppMode = AppMode.Evaluation

            ' If in development mode, I can use this to fake out dates for testing
            goCurrentDate.BaseDate = compDate

            MsgBox("*** Development mode ***" & vbCrLf & goCurrentDate.BaseDate.ToShortDateString, , "You Need A Cash Plan")

         Case CompileMode.Alpha
            Dim dateMethods As New C_DateMethods

            ' Initialize the new date variable
            If dateMethods(Now) >= dateMethods(CDate(lastAlphaDate)) Then
               Dim obj2 = New C_DisplayError("This application has expired", "Error", False)
               Application.Exit()
               Exit Sub
            End If
            geAppMode = AppMode.Evaluation
         Case CompileMode.Live

            ' obj starts as Nothing. If the constructor throws, End stops the process, so
            ' AppCancelled is only read on a constructed object.
            Dim obj As C_DNA_Initialization = Nothing
            Try
               obj = New C_DNA_Initialization(False)
            Catch ex As Exception
               ' A licence check that fails with an error refuses the start, as a refusal does.
               Dim oError As New C_DisplayError("Unable to perform security process:" & vbCrLf & vbCrLf & ex.Message, "Error", False)
               End
            End Try

            If obj.AppCancelled Then
               Application.Exit()
               ' Under Mono, Application.Exit does not close a form whose handle is being created.
               End
               Exit Sub
            End If

         ' A build in any other compile mode exits without starting.
         Case Else
            Application.Exit()
            Exit Sub
      End Select

      ' The splash is shown modally with this form as owner. The Shown handler closes any form
      ' named F_SplashScreen that is still open.
      If GlobalINIValues.ShowSplashScreen Then

         Dim oSplash As New F_SplashScreen

         oSplash.ShowDialog(Me)

      End If

   End Sub

   Private Sub F_MDIMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

      ' The constant is True. Comparing a Boolean against it, as in the menu loop and the
      ' startup-panel check, is the same as testing that Boolean directly.
      Const USE_V12_GUIDE As Boolean = True

      SetControlProperties()

      SetActivationControls()

      With LocalINIValues

         ' On the first run the window is maximized and its resulting bounds are written as
         ' defaults, so later runs have stored values to restore.
         If mbFirstTimeAppIsRun Then

            ' Set default screen positions
            Me.WindowState = FormWindowState.Maximized
            .MeTop = Me.Top
            .MeLeft = Me.Left
            .MeWidth = Me.Width
            .MeHeight = Me.Height

            ' Write default screen positions
            .WriteINI()

         Else
            ' This tests the form's current position before the stored values are applied. A
            ' negative coordinate maximizes the window instead of restoring saved bounds.
            If Me.Top < 0 OrElse Me.Left < 0 Then
               Me.WindowState = FormWindowState.Maximized
            Else
               Me.Top = .MeTop
               Me.Left = .MeLeft
               Me.Height = .MeHeight
               Me.Width = .MeWidth
               Me.WindowState = .MeWindowstate
            End If
         End If

      End With

      ' Set positions of inner panel forms
      pnlBalanceSheet.Dock = DockStyle.Fill
      pnlBills.Dock = DockStyle.Right
      pnlBills.Width = 0
      pnlContacts.Dock = DockStyle.Fill
      pnlCreditCards.Dock = DockStyle.Right
      pnlCreditCards.Width = 0
      pnlDTIRatio.Dock = DockStyle.Fill
      pnlCheckingAccount.Dock = DockStyle.Right
      pnlCheckingAccount.Width = 0
      pnlIncome.Dock = DockStyle.Right
      pnlIncome.Width = 0
      pnlAllowance.Dock = DockStyle.Right
      pnlAllowance.Width = 0
      lblAllowance_Title.Text = gtSpendingMoneyName
      pnlLookAhead.Dock = DockStyle.Fill
      pnlSaving.Dock = DockStyle.Right
      pnlSaving.Width = 0
      pnlSinkingFund.Dock = DockStyle.Right
      pnlSinkingFund.Width = 0
      pnlCalculators.Dock = DockStyle.Fill
      pnlSupport.Dock = DockStyle.Fill

      ' Always update the user guide index file
      Dim bCanContinue As Boolean = True

      ' The old index is deleted before the download. If the download then fails, no local copy
      ' remains, and menu building is skipped through bCanContinue.
      gtApp_UG_File_Path = Path.Combine(gtApp_Common_Path, "user_guide_index.txt")

      Try
         File.Delete(gtApp_UG_File_Path)

         My.Computer.Network.DownloadFile(My.Settings.UserGuideBaseURL & "user_guide_index.txt", gtApp_UG_File_Path)
      Catch ex As Exception
         Dim obj As New C_DisplayError("Unable to download user guide index file" & vbCrLf & vbCrLf & ex.Message)

         bCanContinue = False
      End Try

      If bCanContinue Then
         ' Drop down the menu for all items

         Dim colContextMenus As New List(Of ContextMenuStrip)
         ' Only ContextMenuStrip components held in the form's components container are collected.
         ' Help menus are picked from these by a name that starts with "cmnuHelp".
         For Each comp As Component In components.Components
            If TypeOf comp Is ContextMenuStrip Then

               Dim cms As ContextMenuStrip = DirectCast(comp, ContextMenuStrip)
               colContextMenus.Add(cms)
            End If

         Next comp

         Dim oMenus As New C_UG_Index
         Dim bIsFirstMenuItem As Boolean = False
         Dim mnuMainMenu As New ToolStripMenuItem

         For Each cm As ContextMenuStrip In colContextMenus
            If TypeOf cm Is ContextMenuStrip AndAlso cm.Name.StartsWith("cmnuHelp") Then

               ' GetMenus loads the index entries for the named menu. UGMenuNames and UGMenuURLs
               ' are then read as parallel arrays indexed by i.
               oMenus.GetMenus(cm.Name)

               If oMenus.NbrMenuItems > 0 Then
                  ' Fill menus from text file
                  Dim listMenu As String() = oMenus.UGMenuNames
                  Dim listUrl As String() = oMenus.UGMenuURLs
                  Dim i As Integer

                  ' Entries are grouped by URL markers. For example, names A, B, C and D with URLs
                  ' ending START.pdf, b.pdf, END.pdf and d.pdf give: A as a top item with no click
                  ' handler, B under A's drop-down, nothing for C, and D added directly to the
                  ' strip.
                  For i = 0 To listMenu.GetUpperBound(0)
                     If listUrl(i).EndsWith("START.pdf") Then
                        bIsFirstMenuItem = True

                        Dim mnu As New ToolStripMenuItem

                        mnu.Text = listMenu(i)
                        mnu.Visible = True
                        cm.Items.Add(mnu)

                        ' The item just added is read back from the strip, so later entries are
                        ' attached under this heading.
                        mnuMainMenu = CType(cm.Items(cm.Items.Count - 1), ToolStripMenuItem)
                     ElseIf listUrl(i).EndsWith("END.pdf") Then
                        bIsFirstMenuItem = False
                     Else
                        Dim mnu As New ToolStripMenuItem

                        mnu.Text = listMenu(i)

                        ' Store the file path & name in the Tag property so I can retrieve it later
                        mnu.Tag = listUrl(i)
                        mnu.Visible = True
                        AddHandler mnu.Click, AddressOf HandleHelpMenuClick
                        ' While inside a START/END block, entries go into the current heading's
                        ' drop-down. Outside a block, they go straight onto the context menu.
                        If bIsFirstMenuItem = USE_V12_GUIDE Then
                           mnuMainMenu.DropDownItems.Add(mnu)
                        Else
                           cm.Items.Add(mnu)
                        End If
                     End If
                  Next
               End If

            End If
         Next

      End If

      ' Help at startup opens the Support panel. Otherwise the Projection panel is opened. Shown
      ' then displays it through ShowCurrentPanel.
      If GlobalINIValues.ShowHelpAtStartup = USE_V12_GUIDE Then
         moCurrentPanel = M_Enums.ShownMainPanel.Support
      Else
         moCurrentPanel = M_Enums.ShownMainPanel.Projection
      End If

      ' Round corners of buttons
      Dim oRC As New C_RoundCorners

      oRC.RoundCornersControl(btnCalculators_Income, 5)
      oRC.RoundCornersControl(btnCalculators_Saving, 5)
      oRC.RoundCornersControl(btnCalculators_Debt, 5)
      oRC.RoundCornersControl(btnCalculators_Links, 5)

      oRC.RoundCornersControl(btnHelp_Income, 5)
      oRC.RoundCornersControl(btnHelp_CheckingAccount, 5)
      oRC.RoundCornersControl(btnHelp_Spending, 5)
      oRC.RoundCornersControl(btnHelp_Bills, 5)
      oRC.RoundCornersControl(btnHelp_CreditCards, 5)
      oRC.RoundCornersControl(btnHelp_SinkingFunds, 5)
      oRC.RoundCornersControl(btnHelp_Savings, 5)
      oRC.RoundCornersControl(btnHelp_CashPlan_Spreadsheet, 5)
      oRC.RoundCornersControl(btnHelp_DTIRatio, 5)
      oRC.RoundCornersControl(btnHelp_NetWorth, 5)
      oRC.RoundCornersControl(btnHelp_CashPlans, 5)
      oRC.RoundCornersControl(btnHelp_CashPlan, 5)
      oRC.RoundCornersControl(btnHelp_Contacts, 5)
      oRC.RoundCornersControl(btnHelp_Calendar, 5)
      oRC.RoundCornersControl(btnHelp_Calculators, 5)

      ' The Saving, Debt and Links groups are moved to the Income group's position, so all four
      ' calculator groups share one spot.
      Dim lCalculatorsPanelLeft As Integer = grpCalculators_Income.Left
      Dim lCalculatorsPanelTop As Integer = grpCalculators_Income.Top
      grpCalculators_Saving.Left = lCalculatorsPanelLeft
      grpCalculators_Saving.Top = lCalculatorsPanelTop
      grpCalculators_Debt.Left = lCalculatorsPanelLeft
      grpCalculators_Debt.Top = lCalculatorsPanelTop
      grpCalculators_Links.Left = lCalculatorsPanelLeft
      grpCalculators_Links.Top = lCalculatorsPanelTop

      Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)

      Dim oDataSet As New C_DataSet

      If mbFirstTimeAppIsRun Then
         ' The C_DataSets indexer returns a negative value when key "1" is not registered. Only
         ' then is the Primary set created at the common path, saved and initialised.
         If oDataSets("1") < 0 Then
            oDataSet.Key = "1"
            oDataSet.Name = "Primary"
            oDataSet.Path = gtApp_Common_Path
            oDataSets.Add(oDataSet, True)
            oDataSets.Save()

            InitializeDataSet()
         End If

      End If

      ' ItemByKey can yield Nothing when the stored key is not registered. That case, and a
      ' missing folder, are both treated as not found below.
      oDataSet = oDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)

      ' Make sure data files can be found
      Dim bFound As Boolean = True

      If oDataSet Is Nothing Then
         bFound = False
      Else
         bFound = Directory.Exists(oDataSet.Path)
      End If

      Dim oFileErrorMessage As New C_StringBuilder

      If bFound Then
      Else
         ' A missing Primary set means the data itself is treated as corrupt. A missing set with
         ' any other key falls back to Primary instead.
         If GlobalINIValues.CurrentDataSetKey = "1" Then
            With oFileErrorMessage
               .Clear()
               .AppendString("Data files have been corrupted. To correct, the")
               .AppendString(vbCrLf)
               .AppendString("program will be reset to the initial setup with")
               .AppendString(vbCrLf)
               .AppendString("only the Primary Cash Plan which will have to be")
               .AppendString(vbCrLf)
               .AppendString("restored from the latest backup")
               ' The extra paragraph is added only when other Cash Plans besides Primary are
               ' registered.
               If oDataSets.Items.Count > 1 Then
                  .AppendString(vbCrLf)
                  .AppendString(vbCrLf)
                  .AppendString("All other Cash Plans will have to be added and")
                  .AppendString(vbCrLf)
                  .AppendString("restored from backups")
               End If
            End With

            Dim obj2 = New C_FormMethods
            ' Declining the prompt shows a fatal error message.
            If Not obj2.UserIsSerious(oFileErrorMessage.FullText, "Error", True, True) Then
               Dim obj3 = New C_DisplayError("Ending the program", "Fatal Error", True)
            End If

            ' Delete Primary Cash Plan files and recreate initial version
            Dim oChkDS As New C_Check_For_Data_Set_File()
            Dim dirinfo As New DirectoryInfo(gtApp_Common_Path)
            Dim aryFileInfo As FileInfo() = dirinfo.GetFiles("*.xml")
            Dim oFileInfo As FileInfo

            ' Every .xml file in the common folder is deleted unless it is a data set file or its
            ' lower-cased name contains "memos" or "descriptions".
            For Each oFileInfo In aryFileInfo
               If Not oChkDS.IsDataSetFile(oFileInfo.Name, True) Then
                  Dim sFile As String = oFileInfo.Name.ToLower
                  If Not sFile.Contains("memos") AndAlso Not sFile.Contains("descriptions") Then
                     File.Delete(oFileInfo.FullName)
                  End If
               End If
            Next oFileInfo
            oChkDS = Nothing
            ' All registrations are dropped, then Primary is added back alone, saved and
            ' initialised, which restores the first-run state.
            oDataSets.Items.RemoveRange(0, oDataSets.Items.Count)

            oDataSet = New C_DataSet
            oDataSet.Key = "1"
            oDataSet.Name = "Primary"
            oDataSet.Path = gtApp_Common_Path
            oDataSets.Add(oDataSet, True)
            oDataSets.Save()
            InitializeDataSet()
         Else
            ' The stale registration is removed and saved, and any error during removal is
            ' ignored. The current key is then reset to "1" and persisted, and the data paths are
            ' rebuilt for Primary.
            ClearDataSet()

            Dim sMsg As String = "The last open Cash Plan was not found" & vbCrLf & vbCrLf & "Opening the Primary Cash Plan"
            Dim obj = New C_DisplayError(sMsg, "Error", False)

            Try
               oDataSets.RemoveByKey(oDataSet.Key)
               oDataSets.Save()
            Catch ex As Exception
            End Try

            GlobalINIValues.CurrentDataSetKey = "1"
            GlobalINIValues.WriteDSKey()

            oDataSet = oDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)

            Dim oBuildPaths As New C_BuildPaths

            oBuildPaths.BuildDataPaths()

         End If
      End If

      oDataSets = Nothing

      ShowDataSet(oDataSet.Name, oDataSet.CheckingAccount)

      oDataSet = Nothing

      SetProjectionStatus()

      PopulateFavContacts()

      Dim dateMethods As New C_DateMethods

      ' The statement date starts as today, passed through the C_DateMethods indexer.
      maStatementDate = dateMethods(Now)

      ' mbIgnoreCheckedChange is raised while the checkbox is set from settings, so the change
      ' handler can tell a load from a user click.
      mbIgnoreCheckedChange = True
      chkHelp_ShowHelp.Checked = GlobalINIValues.ShowHelpAtStartup
      mbIgnoreCheckedChange = False

      ' DisplayMember is set before the combo is populated, so items show their DisplayText
      ' property.
      cmbContacts_BillOutgoCategory.DisplayMember = "DisplayText"

      Dim obj0 = New C_Populate_Categories(cmbContacts_BillOutgoCategory, True)

   End Sub

   Private Sub OS_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown

      MsgBox("Program shut down", , "You Need A Cash Plan")

   End Sub

   Private Sub F_MDIMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
      Dim frm As Form

      ' Only the first open form named F_SplashScreen is closed, and the loop stops there.
      For Each frm In Application.OpenForms()
         If frm.Name = "F_SplashScreen" Then

            frm.Close()

            Exit For
         End If
      Next

      Dim dateMethods As New C_DateMethods

      Dim bIsFirstRunOfDay As Boolean = False

      ' Set some default value(s)
      If dateMethods(GlobalINIValues.LastRunDate) < dateMethods(Now) = True Then
         GlobalINIValues.LastRunDate = Now
         GlobalINIValues.WriteDSKey()

         bIsFirstRunOfDay = True
      End If

      ' The expiration date is shown at most once a day, only in evaluation mode, and never on the
      ' very first launch.
      If bIsFirstRunOfDay AndAlso geAppMode = AppMode.Evaluation AndAlso Not mbFirstTimeAppIsRun Then
         Dim oDNACode As New C_DNA_Codes

         DisplayExpirationDate(oDNACode.ExpirationDate)
      End If

      mbLoadingForm = False

      If LocalINIValues.StartAtBottom Then
         ' With StartAtBottom set, the last projection row is scrolled into view.
         lvwProjection_Projection.Items(lvwProjection_Projection.Items.Count - 1).EnsureVisible()
      End If

      ' Each of these four combos is set to its first entry, which requires it to hold at least
      ' one item.
      cmbContacts_Contacts.SelectedIndex() = 0
      cmbContacts_BillOutgoCategory.SelectedIndex() = 0
      cmbContacts_BillInfo.SelectedIndex() = 0
      cmbContacts_CCInfo.SelectedIndex() = 0

      Me.Opacity = 100

      ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)

      If Not mbFirstTimeAppIsRun AndAlso GlobalINIValues.ShowOpenDataSetAtStartup Then
         Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)

         ' The notice is shown only when more than one Cash Plan is registered.
         If oDataSets.Count > 1 Then
            Dim Result As Windows.Forms.DialogResult

            Result = MessageBox.Show("The " & gtCurrentDataSetName & " Cash Plan is open", "Open Cash Plan", MessageBoxButtons.OK, MessageBoxIcon.Information)
         End If
      End If

      ' See what the hell's going on
      Application.DoEvents()

      AutoDeposit(False)

      If Not mbFirstTimeAppIsRun Then
         ' Check for updates
         If bIsFirstRunOfDay AndAlso GlobalINIValues.AutoCheckForUpdates Then
            If dateMethods(GlobalINIValues.LastCheckForUpdate) < dateMethods(Now) = True Then

               ' See what the hell's going on
               Application.DoEvents()

               GlobalINIValues.LastCheckForUpdate = Now
               GlobalINIValues.WriteDSKey()

               Dim obj = New C_Updates(Application.StartupPath, "You Need A Cash Plan")

               obj.CheckForUpdateSilent()
            End If
         End If
      End If

      mbIgnoreCheckedChange = False

   End Sub

#Region "Menu bar events"

   Private Sub lblMenuBar_BuyActivationCode_Click(sender As Object, e As EventArgs) Handles lblMenuBar_BuyActivationCode.Click

      ' Opens the external purchase page for an activation code.
      Dim o As New C_OpenWebsite("https://sites.fastspring.com/examplevendor/product/ynacp")

   End Sub

   Private Sub lblMenuBar_EnterActivationCode_Click(sender As Object, e As EventArgs) Handles lblMenuBar_EnterActivationCode.Click

      ' True is passed here for activation entered from the menu. Activation controls are
      ' refreshed only when the user did not cancel.
      Dim oObj As New C_DNA_Initialization(True)

      If Not oObj.AppCancelled Then
         SetActivationControls()
      End If
      ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)

   End Sub

   Private Sub lblMenuBar_CheckForUpdate_Click(sender As Object, e As EventArgs) Handles lblMenuBar_CheckForUpdate.Click

      Dim oClass As New C_Updates(Application.StartupPath, "You Need A Cash Plan")

      oClass.CheckForUpdateNow()

   End Sub

   Private Sub lblMenuBar_Options_Click(sender As Object, e As EventArgs) Handles lblMenuBar_Options.Click

      ' The reminder setting is captured before the options dialog. Only a change triggers work:
      ' turning it on recalculates the credit card balance, turning it off hides the adjust label.
      Dim bShowHideReminder As Boolean = LocalINIValues.ShowAdjustReminder

      lvwProjection_Projection.Focus()

      ShowOptions()

      If LocalINIValues.ShowAdjustReminder <> bShowHideReminder Then
         If LocalINIValues.ShowAdjustReminder Then
            UpdateCreditCardBalance()
         Else
            lblProjection_Adjust.Visible = False
         End If
      End If

   End Sub

   Private Sub lblMenuBar_About_Click(sender As Object, e As EventArgs) Handles lblMenuBar_About.Click

      Dim oFrm As New F_About
      ' The main form is greyed while the modal About box is open, then restored by C_ClearForm.
      Dim obj As New C_GreyOutForm(Me)

      oFrm.ShowDialog(Me)

      Dim obj2 As New C_ClearForm(Me)

      lvwProjection_Projection.Focus()

   End Sub

#End Region

#Region "Left side events"

   Private Sub lvwFavContacts_Click(sender As Object, e As EventArgs) Handles lvwFavContacts.Click
      If lvwFavContacts.SelectedItems.Count > 0 Then
         ' The selected item's Tag holds the value passed to DisplayContact.
         DisplayContact(lvwFavContacts.SelectedItems(0).Tag.ToString)
      End If
   End Sub

   Private Sub lvwFavContacts_Resize(sender As Object, e As EventArgs)
      ' Column 0 is resized after a size change to the list.
      Dim obj As New C_ListviewMethods

      obj.ResizeColumn(lvwFavContacts, 0)

   End Sub

#End Region

#Region "Budget Space Menu events"

   ''' <summary>
   ''' This handler is wired to the Sep4 item's DropDownOpening event. It enables each import item
   ''' only when the matching target is still empty.
   ''' </summary>
   Private Sub mnuProjection_BudgetSpace_DropDownOpening(sender As Object, e As EventArgs) Handles mnuProjection_BudgetSpace_Sep4.DropDownOpening
      ' Pop down income and outgo category file contents

      Dim obj As C_DataSet
      Dim sDataSetPath As String = String.Empty

      Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)

      ' The current Cash Plan's folder is found by matching names. If no name matches,
      ' sDataSetPath stays empty.
      For Each obj In oDataSets.Items
         If obj.Name = gtCurrentDataSetName Then
            sDataSetPath = obj.Path
            Exit For
         End If
      Next obj

      Dim oBuildPath As New C_BuildPaths

      ' Outgo categories can be imported only while the current Cash Plan has no outgo categories
      ' file.
      If File.Exists(oBuildPath.BuildOnePath("IncComp_outgo_categories.xml", sDataSetPath)) Then
         mnuProjection_BudgetSpace_OutgoCat_Import.Enabled = False
      Else
         mnuProjection_BudgetSpace_OutgoCat_Import.Enabled = True
      End If

      ' Pop down holiday file contents
      Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)

      ' Holiday import and download are offered only while the holiday file has no entries.
      If oHolidays.Items.Count > 0 Then
         mnuProjection_BudgetSpace_Holidays_Import.Enabled = False
         mnuProjection_BudgetSpace_Holidays_Download.Enabled = False
      Else
         mnuProjection_BudgetSpace_Holidays_Import.Enabled = True
         mnuProjection_BudgetSpace_Holidays_Download.Enabled = True
      End If
   End Sub

   Private Sub mnuProjection_BudgetSpace_CashPlans_Click(sender As Object, e As EventArgs) Handles mnuProjection_BudgetSpace_CashPlans.Click, cmnuHelp_CashPlans_Open.Click
      ' The panel is reset the same way as in FormClosing before the Cash Plans editor opens.
      ' Afterwards the projection status, the panel and the favourite contacts are refreshed for
      ' the possibly changed Cash Plan.
      If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
         moCurrentPanel = M_Enums.ShownMainPanel.Projection
         ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
      End If

      HideSliders()

      EditDataSets()
      SetProjectionStatus()

      ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)

      PopulateFavContacts()

   End Sub

   Private Sub mnuProjection_BudgetSpace_Holidays_Edit_Click(sender As Object, e As EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Edit.Click
      EditHolidays()
   End Sub

   Private Sub mnuProjection_BudgetSpace_Holidays_Import_Click(sender As Object, e As EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Import.Click

      Dim obj As F_List
      Dim oClearForm As C_ClearForm
      Dim bFileExists As Boolean
      Dim bHolidayImported As Boolean

      ' The list dialog shows Cash Plans in holiday-import mode. The selected item's Tag holds
      ' that Cash Plan's folder.
      obj = New F_List
      obj.TypeOfList = F_List.ListType.DataSets
      obj.TypeOfImport = F_List.ImportType.Holidays

      bHolidayImported = False

      Dim oCGF = New C_GreyOutForm(Me)
      oClearForm = New C_ClearForm

      If obj.ShowDialog() = DialogResult.OK Then
         Dim oBuildPath As New C_BuildPaths
         ' The source is the holiday file in the selected Cash Plan's folder. This reads the first
         ' selected item, so OK is expected only with a selection.
         Dim sPath As String = oBuildPath.BuildOnePath("IncComp_holidays.xml", CStr(obj.lvwList.SelectedItems(0).Tag))
         bFileExists = File.Exists(sPath)
         Select Case bFileExists
            Case True
               Dim sMsg As New C_StringBuilder

               sMsg.AppendString("The holiday file in the open Cash Plan will be imported ")
               sMsg.AppendString("from the holiday file in the ")
               sMsg.AppendString(obj.lvwList.SelectedItems(0).Text)
               sMsg.AppendString(" Cash Plan")

               Dim oForm As New C_FormMethods
               ' Only after confirmation is the current holiday file deleted and replaced by a
               ' copy of the source.
               If oForm.UserIsSerious(Me, sMsg.FullText, "Serious?", True, True) Then

                  Try
                     File.Delete(gtApp_Holiday_Events_Path)
                     File.Copy(sPath, gtApp_Holiday_Events_Path)
                     bHolidayImported = True
                  Catch ex As Exception
                     ' On a failed copy the form is un-greyed and the handler returns early, so
                     ' the panel redraw and the holiday editor are skipped.
                     Dim oError As New C_DisplayError("Import of holiday file failed (" & ex.Message & ")")

                     oClearForm.ClearIt(Me)

                     Exit Sub
                  End Try

               End If
               sMsg = Nothing

            Case False
               Dim oError As New C_DisplayError("The selected holiday file not found")
         End Select
      End If

      oClearForm.ClearIt(Me)
      ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
      ' The holiday editor opens only after a successful import, so the user can review the copied
      ' entries.
      If bHolidayImported Then
         EditHolidays()
      End If

   End Sub

#End Region

#End Region

End Class
