' Handles the projection window's menus and the income context menu on the main form. Each Click
' or DropDownOpening handler does one of two things. It either sets menu items' Enabled, Checked,
' Text or colour just before a drop-down shows, or it runs one action, redraws through
' ShowCurrentPanel and usually returns focus to lvwProjection_Projection. Modal actions create a
' C_GreyOutForm before the dialog or prompt and clear the form through C_ClearForm afterward,
' including on cancel and error exits. File-replacing actions (holiday download, outgo category
' import, restore) confirm through UserIsSerious before touching files. The restore also snapshots
' the data folder to a temp folder so a failure can put the old files back. Setting changes such
' as projection months and row totals are written with LocalINIValues.WriteINI before the
' projection is redrawn.
Imports System.ComponentModel
Imports System.IO
Imports Ionic.Zip

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region "Window Menu - Window Settings Pane - Options"

    ''' <summary>
    ''' Replaces the open Cash Plan's holiday file with a predefined one picked in F_List. The file
    ''' is downloaded from My.Settings.HolidayFilesBaseURL followed by the selected item's Tag, and
    ''' the item's Text supplies the country named in the confirmation. Only SelectedItems(0) is
    ''' read, so an OK result is expected to come with a selection.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_Holidays_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Download.Click
      Dim oList As New F_List

      With oList
        .TypeOfList = F_List.ListType.HolidayDownloadFiles
        .TypeOfImport = F_List.ImportType.HolidayDownload
      End With

      ' Set only after a successful download. It decides whether the holiday editor opens once the
      ' form has been cleared and redrawn.
      Dim boKeepFileDeleted As Boolean = False

      Dim oGreyOutForm As New C_GreyOutForm(Me)
      Dim oClearForm As New C_ClearForm

      If oList.ShowDialog = Windows.Forms.DialogResult.OK Then

        Dim osTargetFileName As Object = oList.lvwList.SelectedItems(0).Tag
        Dim osCountry As String = oList.lvwList.SelectedItems(0).Text

        Dim oPrompt As New C_StringBuilder
        oPrompt.AppendString("The holiday file in the open Cash Plan will be set to ")
        oPrompt.AppendString("the predefined holiday file for ")
        oPrompt.AppendString(osCountry)

        Dim oFormMethods As New C_FormMethods
        If oFormMethods.UserIsSerious(Me, oPrompt.FullText, "Serious?", True, True) Then
          Try
            ' DownloadFile without an overwrite argument throws if the destination already exists,
            ' so the current file is removed first. File.Delete does not throw when the file is
            ' already absent.
            System.IO.File.Delete(gtApp_Holiday_Events_Path)
            My.Computer.Network.DownloadFile(My.Settings.HolidayFilesBaseURL & osTargetFileName, gtApp_Holiday_Events_Path)
            boKeepFileDeleted = True
          Catch ex As Exception
            ' On a failed delete or download the form is cleared and the handler returns before
            ' the redraw and before EditHolidays.
            Dim oDisplayError As New C_DisplayError("Unable to download holiday file" & vbCrLf & vbCrLf & ex.Message, "Error", False)
            oClearForm.ClearIt(Me)
            Exit Sub
          End Try
        End If

        oPrompt = Nothing
      End If

      ' Reached when either prompt is cancelled and after a successful download, so the form is
      ' cleared and the projection redrawn in all of those cases.
      oClearForm.ClearIt(Me)
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      ' EditHolidays runs last, so the user edits the freshly downloaded file on a form that is
      ' already cleared and redrawn.
      If boKeepFileDeleted Then
        EditHolidays()
      End If
    End Sub


    ''' <summary>
    ''' Opens the outgo category editor directly, then redraws so any category changes appear in the
    ''' projection.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_OutgoCat_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_OutgoCat_Edit.Click
      EditOutgoCategories(False)
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    ''' <summary>
    ''' Imports the outgo category file from another Cash Plan. F_List lists the data sets, the
    ''' chosen item's Tag is taken as that data set's folder, and its IncComp_outgo_categories.xml
    ''' is copied over gtApp_Outgo_Categories_Path after confirmation.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_OutgoCat_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_OutgoCat_Import.Click
      Dim boValidImport As Boolean = True
      Dim oList As New F_List

      With oList
        .TypeOfList = F_List.ListType.DataSets
        .TypeOfImport = F_List.ImportType.OutgoCategories
      End With

      ' Becomes True only after the copy succeeds; it gates opening the editor at the end.
      Dim boKeepFileDeleted As Boolean = False

      Dim oGreyOutForm As New C_GreyOutForm(Me)
      Dim oClearForm As New C_ClearForm

      If oList.ShowDialog = Windows.Forms.DialogResult.OK Then

        Dim goBuildPaths As New C_BuildPaths

        ' BuildOnePath joins the fixed file name to the folder held in the selected item's Tag;
        ' the existence check that follows decides between the confirmation and the not-found
        ' message.
        Dim osSourceFolderPath As String = goBuildPaths.BuildOnePath("IncComp_outgo_categories.xml", CStr(oList.lvwList.SelectedItems(0).Tag))
        Dim boExists As Boolean = File.Exists(osSourceFolderPath)

        ' A missing source file shows an error and then falls through to the normal clear and
        ' redraw, leaving the current category file untouched.
        If boExists Then
          If boExists = boValidImport Then
            Dim oPrompt As New C_StringBuilder

            oPrompt.AppendString("The outgo category file in the open Cash Plan will be imported ")
            oPrompt.AppendString("from the outgo category file in the ")
            ' The Text of the selected item names the source Cash Plan in the prompt, e.g. "...in
            ' the Household Cash Plan".
            oPrompt.AppendString(oList.lvwList.SelectedItems(0).Text)
            oPrompt.AppendString(" Cash Plan")

            'https://docs.microsoft.com/en-us/previous-versions/dotnet/netframework-2.0/cc148994(v=vs.80)?redirectedfrom=MSDN
            Dim oFormMethods As New C_FormMethods
            If oFormMethods.UserIsSerious(Me, oPrompt.FullText, "Serious?", True, True) Then
              Try
                ' File.Copy without an overwrite argument throws if the target exists, hence the
                ' delete before the copy.
                System.IO.File.Delete(gtApp_Outgo_Categories_Path)
                System.IO.File.Copy(osSourceFolderPath, gtApp_Outgo_Categories_Path)
                boKeepFileDeleted = True
              Catch ex As Exception
                ' Any failure of the delete or copy is reported with the exception text, then the
                ' form is cleared and the handler returns without the redraw or the editor.
                Dim oDisplayError As New C_DisplayError("Import of outgo categories file failed (" & ex.Message & ")", "Error", False)
                oClearForm.ClearIt(Me)
                Exit Sub
              End Try
            End If

            oPrompt = Nothing
          End If
        Else
          Dim oDisplayError As New C_DisplayError("The selected outgo categories file not found", "Error", False)
        End If

      End If

      oClearForm.ClearIt(Me)
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      ' The editor opens on the imported categories only after a successful copy, with the same
      ' False argument the Edit menu passes.
      If boKeepFileDeleted Then
        EditOutgoCategories(False)
      End If
    End Sub


    ''' <summary>
    ''' Opens the auto-fill list manager for descriptions. Here C_ClearForm is given the form in its
    ''' constructor after ShowDialog returns, instead of a later ClearIt call.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc.Click
      Dim oFAL As New F_Auto_Fill_List
      With oFAL
        .TypeOfList = ListType.Descriptions
      End With

      Dim oGreyOutForm As New C_GreyOutForm(Me)
      oFAL.ShowDialog(Me)
      Dim oClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Same flow as the descriptions handler, with ListType.Memos selecting the memo list.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos.Click
      Dim oFAL As New F_Auto_Fill_List
      With oFAL
        .TypeOfList = ListType.Memos
      End With

      Dim oGreyOutForm As New C_GreyOutForm(Me)
      oFAL.ShowDialog(Me)
      Dim oClearForm As New C_ClearForm(Me)
    End Sub


    ''' <summary>
    ''' Shared by the menu item and the help pane's go-to item. The guard skips all work when
    ''' DTIRatio is already current. Otherwise moCurrentPanel is set before ShowCurrentPanel is
    ''' called, and the argument passed is Allowance in every panel switch in this file; only
    ''' moCurrentPanel differs.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_DTI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_DTI.Click, cmnuHelp_DTI_GoTo.Click
      If moCurrentPanel <> ShownMainPanel.DTIRatio Then
        moCurrentPanel = ShownMainPanel.DTIRatio
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lvwProjection_Projection.Focus()
      End If
    End Sub

    ''' <summary>
    ''' Same pattern as the DTI handler, targeting BalanceSheet, and also returns focus to the
    ''' projection list.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_NetWorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_NetWorth.Click, cmnuHelp_NetWorth_GoTo.Click
      If moCurrentPanel <> ShownMainPanel.BalanceSheet Then
        moCurrentPanel = ShownMainPanel.BalanceSheet
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lvwProjection_Projection.Focus()
      End If
    End Sub

    ''' <summary>
    ''' The backup is driven entirely by constructing C_TakeABackup with boKeepDataFiles False; no
    ''' member is called on it afterward.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Backup.Click
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      Dim boKeepDataFiles As Boolean = False
      Dim oTakeBackup As New C_TakeABackup(boKeepDataFiles)

      Dim oClearForm As New C_ClearForm(Me)
      lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' Restores the current Cash Plan from a chosen backup folder in this order. It confirms,
    ''' validates any stored backup path, picks the folder, decides on contacts, snapshots the data
    ''' folder to a temp folder, then deletes and restores files. Finally it either rolls back from
    ''' the snapshot on error, or saves a changed backup path and reloads every dependent view.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Restore.Click
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      Dim oClearForm As New C_ClearForm
      Dim oFormMethods As New C_FormMethods

      ' A False answer ends the restore before any lookup or file work; the form is cleared and
      ' focus returned.
      If oFormMethods.UserIsSerious(Me, "All current information in the open " & vbCrLf &
                                    "Cash Plan will be permanently deleted and replaced" & vbCrLf &
                                    "with the information in the selected backup files", "Serious?", True, True) = False Then
        oClearForm.ClearIt(Me)
        lvwProjection_Projection.Focus()
        Exit Sub
      End If

      'If the user is trying to restore currencu, checking account and outgo category information from the data set folder
      'but they've specified a backup folder, switch to doing the restore automatic from the backup folder
      'If no backup folder has been specified, open the window ask for it
      'If the data set folder path hasn't been specied, display a warning

      Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
      ' The current data set is found by the key stored in GlobalINIValues. Its BackupPath seeds
      ' the folder browser and may be replaced at the end.
      Dim iCurrentDataSetIndex As Integer = oDataSets.IndexOf(GlobalINIValues.CurrentDataSetKey)
      Dim ogDataSet As C_DataSet = oDataSets.Item(iCurrentDataSetIndex)

      Dim oBackupPathOK As New C_BackupPathOK

      ' An empty BackupPath skips validation and goes straight to the browser. A non-empty path
      ' that BackupPathOK rejects ends the restore.
      If ogDataSet.BackupPath.Length > 0 Then
        Dim boOK As Boolean = oBackupPathOK.BackupPathOK(ogDataSet.BackupPath, False)
        If boOK = False Then
          oClearForm.ClearIt(Me)
          lvwProjection_Projection.Focus()
          Exit Sub
        End If
      End If

      Dim osNewBackupPath As String = String.Empty
      Dim oFoldersAndFiles As New C_Folders_And_Files
      ' The browser starts at the stored path and returns the choice through osNewBackupPath. A
      ' False result ends the restore before any file is touched.
      Dim boBackupFolderOK As Boolean = oFoldersAndFiles.BrowseForFolder(ogDataSet.BackupPath, "Select the folder containing the Cash Plan backup files", osNewBackupPath, False, True)
      If boBackupFolderOK = False Then
        oClearForm.ClearIt(Me)
        lvwProjection_Projection.Focus()
        Exit Sub
      End If

      ' The hourglass stays on through the file work until TurnOnArrow near the end of the success
      ' path.
      oFormMethods.TurnOnHourglass()

      'Below is a workaround to allow the backup path to be changed between Dataset Path and
      'Backup path during restoring without imposing the restriction that all the files in the change
      'folder be replaced rather than just the file(s) being replaced
      '1. Copy everything in the Dataset folder to a temp folder
      '2. Delete the files that the restore will process (currency, checking account transactions, outgo categories, and their backups) in the primary dataset folder
      '3. Copy the files specified by the change (dataset to backup or backup to dataset) to the current folder
      'Even if the process succeeds but is cancelled, step one will facility changing back to the originial folder

      'If the user is restore to a Cash Plan other than the Primary Cash Plan, retain the Primary Cash Plan's Contacts

      'LIMITATION: Since it is likely that there will be some resistance to delete dataset files that are not being replaced,
      'those files will not be deleted.  Consequently there is a possibility that orphan dataset files will be restored.
      'It is also possible that dataset files that should be restored will not be because the backup is from an older version of
      'the program

      'Get the path to the backup folder
      Dim oDirectory As New IO.DirectoryInfo(osNewBackupPath)

      'Determine if the contact file is in the target backup folder.
      'If the contact file is in the same folder that the Primary Cash Plan is being restored from
      '1. assume that the restore is from or for the Primary Cash Plan
      '  a. If the user output current contacts
      '    I. ask if they want to replace their current contacts with those in the backup
      'else leave their current contacts
      'Since it is possible that the contact file is assumed on the contacts restored from the
      'Primary Cash Plan, we always need to assume from which Data Set the backup came from
      Dim boBackupContactFileExists As Boolean = False

      ' Only the exact name IncComp_contacts.xml.gz in the top level of the chosen folder is
      ' looked for.
      Dim orContactsBackupFile() As IO.FileInfo = oDirectory.GetFiles("IncComp_contacts.xml.gz")

      If orContactsBackupFile.Count > 0 Then
        boBackupContactFileExists = True
      End If

      Dim boPrimaryCashPlan As Boolean = False
      ' Data set key "1" marks the Primary Cash Plan. The contacts question is asked only for that
      ' plan and only when the backup holds a contacts file; in every other case
      ' boReplaceCurrentContacts stays False.
      If GlobalINIValues.CurrentDataSetKey = "1" Then
        boPrimaryCashPlan = True
      End If

      Dim boReplaceCurrentContacts As Boolean = False

      If boPrimaryCashPlan Then
        If boBackupContactFileExists Then

          Dim oPrompt As New C_StringBuilder

          oPrompt.AppendString("The Primary Cash Plan is being restored.")
          oPrompt.AppendChars(vbCrLf, 1)
          oPrompt.AppendChars(vbCrLf, 1)
          oPrompt.AppendString("Replace all of your Contacts from the backup?")

          ' Yes sets the replacement flag, No keeps the current contacts and continues the
          ' restore, and Cancel abandons it before the snapshot is taken.
          Dim result As DialogResult = MessageBox.Show(oPrompt.FullText, "Restore", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

          If result = DialogResult.Cancel Then
            oClearForm.ClearIt(Me)
            lvwProjection_Projection.Focus()
            Exit Sub
          ElseIf result = DialogResult.Yes Then
            boReplaceCurrentContacts = True
          End If

        End If
      End If

      'Set the name and path of the temp folder
      Dim osOriginalBackUpFolder As String = System.IO.Path.GetTempPath
      ' C_Key supplies the suffix for the snapshot folder, giving the system temp path followed by
      ' IncComp_ and the key. This separates the name from other folders in the temp path.
      Dim oKey As New C_Key

      osOriginalBackUpFolder = osOriginalBackUpFolder & "IncComp_" & oKey.Key

      oKey = Nothing

      'Copy the contents of the data set folder to the temp folder
      My.Computer.FileSystem.CopyDirectory(gtApp_Data_Folder, osOriginalBackUpFolder, True)

      'Restore the program initialization file is no-dataset files
      Try
        ' C_Check_For_Data_Set_File decides, per file name, which .xml files survive. The contacts
        ' flag is passed so its answer can follow the user's choice.
        Dim goCheck As New C_Check_For_Data_Set_File

        ' Every .xml file in the data set folder that IsDataSetFile rejects, given the contacts
        ' choice, is deleted. This runs inside the Try, so the Catch puts the files back.
        Dim osPrimaryDataSetFileNames() As IO.FileInfo = New IO.DirectoryInfo(gtApp_Data_Folder).GetFiles("*.xml")

        For Each oPrimaryDataSetFileName In osPrimaryDataSetFileNames
          Dim boDataSetFileExists As Boolean = goCheck.IsDataSetFile(oPrimaryDataSetFileName.Name, boReplaceCurrentContacts)
          If boDataSetFileExists = False Then
            IO.File.Delete(oPrimaryDataSetFileName.FullName)
          End If
        Next

        ' The .gz files are restored with the contacts choice, then IncComp_ini.txt with False. An
        ' exception from either call jumps to the rollback below.
        Dim oDirectoryInfo As New IO.DirectoryInfo(osNewBackupPath)
        RestoreFiles(oDirectoryInfo, "*.gz", boReplaceCurrentContacts)
        RestoreFiles(oDirectoryInfo, "IncComp_ini.txt", False)
      Catch ex As Exception
        'If something goes wrong, put the data set files back
        oDirectory = New IO.DirectoryInfo(gtApp_Data_Folder)

        'Remove the files in the data set folder so only the newly copied files in the on the temp folder remain
        Dim osCurrentDataSetFiles() As IO.FileInfo = oDirectory.GetFiles("*.*")
        ' Only the top-level files of the data folder are deleted, since GetFiles is called
        ' without a search option. The snapshot is then copied back with overwrite on.
        For Each osCurrentFile In osCurrentDataSetFiles
          IO.File.Delete(osCurrentFile.FullName)
        Next

        'Copy the orginial files in the temp folder back into the data set folder
        My.Computer.FileSystem.CopyDirectory(osOriginalBackUpFolder, gtApp_Data_Folder, True)

        'Delete the temp folder
        CleanUpTempFolder(osOriginalBackUpFolder)
        ' The views are redrawn from the rolled-back files before the error is shown, so the
        ' window reflects the restored originals.
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        UpdateLedgerSummary()
        UpdateCreditCardBalance()
        Dim oDisplayError As New C_DisplayError("Restore failed:" & vbCrLf & vbCrLf & ex.Message, "Error", False)
        oClearForm.ClearIt(Me)
        lvwProjection_Projection.Focus()
        Exit Sub
      End Try

      'Delete the temp folder
      CleanUpTempFolder(osOriginalBackUpFolder)

      ' Compared case-insensitively, so a choice differing only in letter case, e.g. D:\Plans
      ' against d:\plans, leaves the stored path and skips the save.
      If osNewBackupPath.ToLower <> ogDataSet.BackupPath.ToLower Then
        ogDataSet.BackupPath = osNewBackupPath
        ' The modified data set is written back at its original index before Save persists the
        ' whole collection.
        oDataSets.Item(iCurrentDataSetIndex) = ogDataSet
        oDataSets.Save()
      End If

      'Re-read the ini file and output values
      LocalINIValues.ReadINI()
      ' Settings are re-read from the restored INI before controls are restyled, since the INI was
      ' one of the restored files.
      SetControlProperties()

      'Get the name of the spending money fund (which may have changed)
      SetSpendingMoneyName()

      ' The projection's base date is reset to the current time before the status and projection
      ' are rebuilt.
      goCurrentDate.BaseDate = Now

      SetProjectionStatus()

      'Refresh the projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      'Ledger Summary paints incorrectly unless we call it here
      UpdateLedgerSummary()
      UpdateCreditCardBalance()

      ' Favourite contacts are refreshed because the contacts file may have been replaced.
      PopulateFavContacts()

      oFormMethods.TurnOnArrow()
      MsgBox("Restore OK", vbOKOnly, "You Need A Cash Plan")
      ' MsgBox is modal, so AutoDeposit(True) runs only after the success message is dismissed.
      AutoDeposit(True)
      oClearForm.ClearIt(Me)
      lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_BudgetSpace_Zip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Zip.Click
      ZipDataSet()
    End Sub

    Private Sub mnuProjection_BudgetSpace_DeleteOldInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_DeleteOldInfo.Click
      ' Continues when DoABackup returns True or, failing that, when mbUserCancelled is False
      ' afterward; only a False result together with a cancel stops the action. DoEvents lets
      ' pending messages, such as repaints after the backup prompt, run before the next dialog
      ' opens.
      If DoABackup("Delete Old Information") OrElse mbUserCancelled = False Then
        Application.DoEvents()

        Dim oFDH As New F_Delete_History
        ' F_Delete_History receives the current projection dates and month count before it is
        ' shown.
        oFDH.ProjectionDates = moProjectionDates
        oFDH.ProjectionMonths = LocalINIValues.ProjectionMonths

        Dim oGreyOutForm As New C_GreyOutForm(Me)
        oFDH.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

#End Region

#Region "Window Menu - Projection Pane - Pay Bills for Selected Month Options"

    ''' <summary>
    ''' Runs each time the Budget menu opens so its labels follow the projection. The Pay Bills item
    ''' shows the header of column 1 of the projection list, and charts are enabled only when
    ''' C_Payment_Files reports at least one file date.
    ''' </summary>
    Private Sub mnuProjection_Budget_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget.DropDownOpening
      mnuProjection_Budget_PayBills_For.Text = "For " & lvwProjection_Projection.Columns.Item(1).Text

      'Disable payment charts if no payment files are available
      Dim oPaymentFiles As New C_Payment_Files

      If oPaymentFiles.FileDates.Count > 0 Then
        mnuProjection_Budget_Charts.Enabled = True
      Else
        mnuProjection_Budget_Charts.Enabled = False
      End If
    End Sub

    Private Sub mnuProjection_Budget_ListAll_Bills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_ListAll_Bills.Click
      ListAllBills()
    End Sub

    Private Sub mnuProjection_Budget_ListAll_CreditCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_ListAll_CreditCards.Click
      ListAllCreditCards("")
    End Sub

    Private Sub mnuProjection_Budget_ListAll_SinkingFunds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_ListAll_SinkingFunds.Click
      ListAllSpecialFocus()
    End Sub

    Private Sub mnuProjection_Budget_ListAll_Savings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_ListAll_Savings.Click
      ListAllSavings()
    End Sub

    Private Sub mnuProjection_Budget_PayBills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_PayBills_For.Click
      Dim goBuildPaths As New C_BuildPaths

      ' If a payments file already exists for the month in column 1, paying is refused with a
      ' message and no backup is offered.
      If File.Exists(goBuildPaths.BuildPaymentsPath(lvwProjection_Projection.Columns.Item(1).Text)) Then
        Dim oDisplayError As New C_DisplayError("Cannot pay bills yet", "Pay Bills", False)
        Exit Sub
      End If

      ' Uses the same backup gate as Delete Old Information before PayBills runs.
      If DoABackup("Pay Bills") OrElse mbUserCancelled = False Then
        Application.DoEvents()

        PayBills()
      End If
    End Sub

    Private Sub mnuProjection_Budget_PayBillsHistory_PayBills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_PayBills.Click
      ' The three history viewers share one pattern: a modal dialog bracketed by the grey-out and
      ' clear objects.
      Dim oFPBH As New F_History_Pay_Bills
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      oFPBH.ShowDialog(Me)
      Dim oClearForm As New C_ClearForm(Me)
    End Sub

    Private Sub mnuProjection_Budget_PayBillsHistory_Payments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_Payments.Click
      Dim oFPH As New F_History_Payments
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      oFPH.ShowDialog(Me)
      Dim oClearForm As New C_ClearForm(Me)
    End Sub


    Private Sub mnuProjection_Budget_PayBillsHistory_ByOutgoCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.Click
      Dim oFPBH As New F_History_Outgo_Categories
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      oFPBH.ShowDialog(Me)
      Dim oClearForm As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Enables chart entries from current data. The spending money chart needs miSMRowIndex of 0 or
    ''' more. The row total charts need ShowRowTotals on, and within them the unallocated-balance
    ''' pies need mcRemainingTotal of 0 or more: -25 disables them, while 0 enables them.
    ''' </summary>
    Private Sub mnuProjection_Budget_Charts_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts.DropDownOpening
      ' boOther holds True, so the comparison below reads as ShowRowTotals = True.
      Dim boOther As Boolean = True
      If miSMRowIndex < 0 Then
        mnuProjection_Budget_Charts_SpendingMoney.Enabled = False
      Else
        mnuProjection_Budget_Charts_SpendingMoney.Enabled = True
      End If

      If LocalINIValues.ShowRowTotals = boOther Then
        mnuProjection_Budget_Charts_RowTotals.Enabled = True
        If mcRemainingTotal < 0 Then
          mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Enabled = False
        Else
          mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Enabled = True
        End If
      Else
        mnuProjection_Budget_Charts_RowTotals.Enabled = False
      End If
    End Sub

    Private Sub mnuProjection_Budget_Charts_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_Income.Click
      ShowIncomeChart(IncomeChart.AllIncomes, "")
    End Sub

    Private Sub mnuProjection_Budget_Charts_IncomeVsOutgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_IncomeVsOutgo.Click
      ShowIncomeVsChart(IncomeChart.vsOutgo)
    End Sub

    Private Sub mnuProjection_Budget_Charts_IncomeVsExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_IncomeVsExpenses.Click
      ShowIncomeVsChart(IncomeChart.vsExpenses)
    End Sub

    Private Sub mnuProjection_Budget_Charts_SpendingMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_SpendingMoney.Click
      ShowSpendingMoneyChart()
    End Sub

    Private Sub mnuProjection_Budget_Charts_NetCashFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_NetCashFlow.Click
      Dim loLVMethods As New C_ListviewMethods
      ' FindInTag returns the index of the row whose Tag matches strNET_CASH_FLOW, and that index
      ' picks the row handed to the chart.
      Dim miNetCashFlowIndex As Integer = loLVMethods.FindInTag(lvwProjection_Projection, strNET_CASH_FLOW, True)
      ShowNetCashFlowChart(lvwProjection_Projection.Items(miNetCashFlowIndex))
    End Sub

    Private Sub mnuProjection_Budget_Charts_ChgInUnallBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_ChgInUnallBal.Click
      Dim goNet As New C_ListviewMethods
      Dim miCashRowIndex As Integer = goNet.FindInTag(lvwProjection_Projection, strPLUS_MINUS, True)
      ' Constructing the chart object from the row tagged strPLUS_MINUS is the whole action; no
      ' member is called on it.
      Dim moChartChgInUnallocatedBalance As New C_Chart_Chg_In_Cushion_Balance(lvwProjection_Projection.Items(miCashRowIndex))
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_Outgo_Amts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_Outgo_Amts.Click
      ' The two outgo pie handlers differ only in ChartValues.Numbers versus Percent; the
      ' unallocated-balance pair below follows the same split.
      OutgoPieChart(ChartValues.Numbers)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts.Click
      OutgoPieChart(ChartValues.Percent)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts.Click
      RowTotalsPieChart(ChartValues.Numbers)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts.Click
      RowTotalsPieChart(ChartValues.Percent)
    End Sub

#End Region

#Region "Window Menu - Projection Pane - I want to"

    Private Sub mnuProjection_Iwantto_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet.DropDownClosed
      ' Restores black text when the drop-down closes, undoing the tint applied on opening.
      mnuProjection_Spreadsheet.ForeColor = mrBlack
    End Sub

    Private Sub mnuProjection_Iwantto_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet.DropDownOpening
      ' Both entries start disabled. Expand then needs at least one subtotaled group, and Subtotal
      ' needs at least one group not subtotaled. With 2 of 5 groups subtotaled both are enabled;
      ' with 5 of 5 only Expand is.
      mnuProjection_Spreadsheet.ForeColor = mrNormalAmountForecolor

      mnuProjection_Spreadsheet_Subtotal.Enabled = False
      mnuProjection_Spreadsheet_Expand.Enabled = False

      If AnyGroupSubtotaled() = True Then
        mnuProjection_Spreadsheet_Expand.Enabled = True
      End If

      If AllGroupsSubtotaled() = False Then
        mnuProjection_Spreadsheet_Subtotal.Enabled = True
      End If
    End Sub

    Private Sub mnuProjection_Spreadsheet_months_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_months.DropDownOpening
      ' The current month count, as text, is matched against each item so the active setting is
      ' shown checked and cannot be chosen again.
      Dim osProjectionMonths As String = CStr(LocalINIValues.ProjectionMonths)

      'Disable the menu for the current period setting
      For Each omnuCurrent As System.Windows.Forms.ToolStripMenuItem In mnuProjection_Spreadsheet_months.DropDownItems
        'Parse out the months (see what comes after the underline in the text)

        Dim osString As String
        ' The text after the last underscore is compared. When the text has no underscore,
        ' LastIndexOf returns -1 and Substring(0) keeps the whole text. For example, with the
        ' setting at 6, the item reading "6" is checked and disabled and the others are enabled.
        Dim iNumberPlace As Integer = omnuCurrent.Text.LastIndexOf("_")
        osString = omnuCurrent.Text.Substring(iNumberPlace + 1)

        If osString = osProjectionMonths Then
          omnuCurrent.Checked = True
          omnuCurrent.Enabled = False
        Else
          omnuCurrent.Checked = False
          omnuCurrent.Enabled = True
        End If
      Next
    End Sub

    Private Sub mnuProjection_Spreadsheet_months_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_months_1.Click, mnuProjection_Spreadsheet_months_2.Click, mnuProjection_Spreadsheet_months_3.Click, mnuProjection_Spreadsheet_months_4.Click, mnuProjection_Spreadsheet_months_5.Click, mnuProjection_Spreadsheet_months_6.Click, mnuProjection_Spreadsheet_months_7.Click, mnuProjection_Spreadsheet_months_8.Click, mnuProjection_Spreadsheet_months_9.Click, mnuProjection_Spreadsheet_months_10.Click, mnuProjection_Spreadsheet_months_11.Click, mnuProjection_Spreadsheet_months_12.Click
      ' One handler serves all twelve items. The sender's Text is parsed with Convert.ToInt32, so
      ' it must be a plain integer: "3" sets three months. The INI is written before the redraw so
      ' the new count persists.
      Dim omnuCurrent As System.Windows.Forms.ToolStripMenuItem = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
      LocalINIValues.ProjectionMonths = Convert.ToInt32(omnuCurrent.Text)
      LocalINIValues.WriteINI()

      'Redisplay the projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_Iwantto_RefreshProjection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Refresh.Click
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub mnuProjection_Iwantto_ShowGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_ShowGroups.Click
      ToggleShowGroups()
    End Sub

    Private Sub mnuProjection_Iwantto_ShowRowTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_ShowRowTotals.Click
      ' The toggled value is persisted before SetRowTotals applies it to the list.
      LocalINIValues.ShowRowTotals = Not LocalINIValues.ShowRowTotals
      LocalINIValues.WriteINI()
      SetRowTotals()
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_All.Click
      ' Subtotal All and Expand All differ only in CheckAll versus UncheckAll, with the same two
      ' True flags.
      SetSubtotal(Subtotal.CheckAll, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Expand_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Expand_All.Click
      SetSubtotal(Subtotal.UncheckAll, True, True)
    End Sub

    ''' <summary>
    ''' The Subtotal and Expand items for a group share one handler and identical arguments; the
    ''' shown code passes nothing that tells them apart. The same holds for the four groups below.
    ''' </summary>
    Private Sub mnuProjection_Iwantto_Subtotal_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Income.Click, mnuProjection_Spreadsheet_Expand_Income.Click
      SetSubtotal(Subtotal.Income, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_Bills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Bills.Click, mnuProjection_Spreadsheet_Expand_Bills.Click
      SetSubtotal(Subtotal.Bills, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_CreditCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_CreditCards.Click, mnuProjection_Spreadsheet_Expand_CreditCards.Click
      SetSubtotal(Subtotal.CreditCards, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_SpecialFocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Click, mnuProjection_Spreadsheet_Expand_SpecialFocus.Click
      SetSubtotal(Subtotal.SpecialFocus, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_Saving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Saving.Click, mnuProjection_Spreadsheet_Expand_Saving.Click
      SetSubtotal(Subtotal.Savings, True, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Print.Click
      ' The header is the data set name, a line break, then the current short date and time; it
      ' also becomes the print document's name.
      Dim osHeader As String
      Dim oHeaderStringBuilder As New C_StringBuilder
      With oHeaderStringBuilder
        .AppendString(gtCurrentDataSetName)
        .AppendString(vbCrLf)
        .AppendString(Now.ToShortDateString)
        .AppendString(" ")
        .AppendString(Now.ToShortTimeString)
      End With

      osHeader = oHeaderStringBuilder.FullText
      Dim oGreyOutForm As New C_GreyOutForm(Me)
      Dim oClearForm As New C_ClearForm
      Dim oFormMethod As New C_FormMethods
      ' A False result from GetPrintParameters clears the form and leaves before the list is
      ' converted or printed.
      If oFormMethod.GetPrintParameters(Me, osHeader, True) = False Then
        oClearForm.ClearIt(Me)
        Exit Sub
      End If
      ' The projection list view is flattened into a list box using the INI's column spacing and
      ' font size, and that list box feeds C_Print_Source. The converter reference is dropped once
      ' its list box has been taken.
      Dim oConvertListviewToListbox As New C_ConvertListviewToListbox(lvwProjection_Projection, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, False)
      Dim orPrintSource As New C_Print_Source(oConvertListviewToListbox.Listbox(False))
      oConvertListviewToListbox = Nothing
      orPrintSource.HeaderText = osHeader
      orPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
      orPrintSource.FooterText = gtPreparedWith
      Dim oPrintWindow As New F_Print_Window
      With oPrintWindow
        .DocumentName = osHeader
        ' Go receives the print source and this form; the form is cleared and focus returned after
        ' it returns.
        .Go(orPrintSource, Me)
      End With
      oClearForm.ClearIt(Me)
      lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_Spreadsheet_Export_Comma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Export_Comma.Click
      ' The export is performed by the constructor alone; the comma and tab handlers differ only
      ' in the SpreadsheetType passed.
      Dim oExportPlan As New C_ExportPlan(SpreadsheetType.CommaDelimited, lvwProjection_Projection, False)
    End Sub

    Private Sub mnuProjection_Spreadsheet_Export_Tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_Export_Tab.Click
      Dim oExportPlan As New C_ExportPlan(SpreadsheetType.TabDelimited, lvwProjection_Projection, False)
    End Sub

#End Region

#Region "Window Menu - Projection Pane - Sliders"

    Private Sub mnuProjection_Sliders_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_Income.Click
      ' Each slider item maps to one ShownMainPanel value. The names differ in places:
      ' CheckingAccount opens HubAccount and SinkingFunds opens SpecialFocus.
      OpenSlider(ShownMainPanel.Income)
    End Sub

    Private Sub mnuProjection_Sliders_CheckingAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_CheckingAccount.Click
      OpenSlider(ShownMainPanel.HubAccount)
    End Sub

    Private Sub mnuProjection_Sliders_Allowance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_Allowance.Click
      OpenSlider(ShownMainPanel.Allowance)
    End Sub

    Private Sub mnuProjection_Sliders_Bills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_Bills.Click
      OpenSlider(ShownMainPanel.Bills)
    End Sub

    Private Sub mnuProjection_Sliders_CreditCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_CreditCards.Click
      OpenSlider(ShownMainPanel.CreditCards)
    End Sub

    Private Sub mnuProjection_Sliders_SinkingFunds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_SinkingFunds.Click
      OpenSlider(ShownMainPanel.SpecialFocus)
    End Sub

    Private Sub mnuProjection_Sliders_Savings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Sliders_Savings.Click
      OpenSlider(ShownMainPanel.Saving)
    End Sub

#End Region

#Region "Window Menu - Projection Pane - Accessorties Click"

    ''' <summary>
    ''' Same panel-switch pattern as the DTI handler. This one, like Calculators and Help, does not
    ''' return focus to the projection list.
    ''' </summary>
    Private Sub mnuProjection_Accessories_Contacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Accessories_Contacts.Click, cmnuHelp_Contacts_GoTo.Click
      If moCurrentPanel <> ShownMainPanel.Contacts Then
        moCurrentPanel = ShownMainPanel.Contacts
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

    ''' <summary>
    ''' Shared by the help pane's calendar button and the menu item; the reference calendar is
    ''' opened with this form passed in.
    ''' </summary>
    Private Sub mnuProjection_Accessories_Calendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Calendar.Click, mnuProjection_Accessories_Calendar.Click
      Dim oFormMethods As New C_FormMethods
      oFormMethods.OpenReferenceCalendar(Me)
      lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_Accessories_Calculators_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Accessories_Calculators.Click, cmnuHelp_Calculators_GoTo.Click
      If moCurrentPanel <> ShownMainPanel.Tools Then
        moCurrentPanel = ShownMainPanel.Tools
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

    Private Sub mnuProjection_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_Help.Click
      If moCurrentPanel <> ShownMainPanel.Support Then
        moCurrentPanel = ShownMainPanel.Support
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

#End Region

#Region "Projection Pane - Income Context Menu"

    Private Sub lblProjection_Adjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProjection_Adjust.Click
      ' Clicking the adjust label opens the credit card payment list with False.
      ListCreditCardPayments(False)
    End Sub

    Private Sub cmnuLA_Income_Opening(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles cmnuLA_Income.Opening
      ' Sliders are hidden first. Future amount changes are enabled only when the pattern is
      ' neither Unpredictable nor None. In that case weekly schedule changes are on for Hourly
      ' income and off for Paycheck, and other income types leave that item at its previous
      ' Enabled value.
      HideSliders()

      If moIncome.TypeOfPattern <> PatternType.Unpredictable AndAlso moIncome.TypeOfPattern <> PatternType.None Then
        cmnuLA_Income_FutureAmountChanges.Enabled = True
        Select Case moIncome.TypeOfIncome
          Case IncomeType.Paycheck
            cmnuLA_Income_WeeklyScheduleChanges.Enabled = False
          Case IncomeType.Hourly
            cmnuLA_Income_WeeklyScheduleChanges.Enabled = True
        End Select
      Else
        ' For Unpredictable or None patterns both change items are disabled, whatever the income
        ' type.
        cmnuLA_Income_FutureAmountChanges.Enabled = False
        cmnuLA_Income_WeeklyScheduleChanges.Enabled = False
      End If
    End Sub

    Private Sub cmnuLA_Income_EnterADeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_EnterADeposit.Click
      ' The deposit form opens modeless and owned by this form, pre-filled with the income's name
      ' and status for the description and its key for linking the deposit.
      Dim oFD As New F_Deposit
      With oFD
        .txtDescription.Text = moIncome.GetNameWithStatus()
        .IncomeKey = moIncome.Key
        .Show(Me)
      End With
    End Sub

#End Region

  End Class
