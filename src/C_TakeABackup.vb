' Runs an interactive backup of the current data set. It checks the saved backup folder, lets the
' user pick a target folder and refuses a folder that belongs to a data set. After the user
' confirms, it deletes the folder's .gz files and writes the compressed backup through
' C_Backup_Data_Set. It then stores the chosen folder on the data set record. UserCancelled is set
' only on the first two exits. Later refusals, errors and success all leave it unchanged.
Imports System.IO

Public Class C_TakeABackup

    Sub New(Optional ByRef UserCancelled As Boolean = False)
        Dim lDataSets As New C_DataSets(M_Members.gtApp_Data_Set_Path)
        ' The stored current key is turned into a position, and the same position is used later to
        ' write the updated record back.
        Dim lDataSetKey As Integer = lDataSets.IndexOf(M_Members.GlobalINIValues.CurrentDataSetKey)
        Dim lDataSet As C_DataSet = lDataSets.Item(lDataSetKey)

        'let the user choose where to back this up to: 
        'default to the last backup path
        Dim lBackUpPath As String = lDataSet.BackupPath
        Dim lBackUpPathOK As New C_BackupPathOK
        ' An empty saved path skips the check. The backup stops here only when a saved path is
        ' missing and the user declines.
        If lBackUpPath.Length > 0 AndAlso lBackUpPathOK.BackupPathOK(lBackUpPath, True) = False Then
            UserCancelled = True
            Exit Sub
        End If

        Dim lFilesPath As String = String.Empty

        Dim lMe As New C_Folders_And_Files
        ' The saved path is passed as the starting folder, and lFilesPath is read afterwards as
        ' the chosen target.
        If lMe.BrowseForFolder(lDataSet.BackupPath, _
                              "the compressed backup files", _
                              lFilesPath, _
                              True, _
                              False) = False Then
            UserCancelled = True
            Exit Sub
        End If

        If lDataSets.ADataSetPath(lFilesPath) Then
            Dim lError As New C_DisplayError("Cannot back up to a cash plan folder", _
                                              "Error", _
                                             False)
            Exit Sub
        End If

        'is the user sure?
        Dim lFormMethods As New C_FormMethods
        If lFormMethods.UserIsSerious("All files in the backup folder will be deleted" _
                                      & vbCrLf & vbCrLf _
                                      & lFilesPath _
                                      , "Backup" _
                                      , True _
                                      , True _
                                      ) = False Then
            Exit Sub
        End If

        'should we include the contacts with the bills?
        Dim lIncludeContacts As Boolean = False
        ' Contacts are offered only for the data set whose key is "1". Cancel ends the backup and
        ' No leaves contacts out.
        If lDataSet.Key = "1" Then
            Dim lAns As DialogResult
            Dim lms As New C_StringBuilder
            lms.AppendString("The Primary Cash Plan is being backed up.")
            lms.AppendChars(vbCrLf, 1)
            lms.AppendChars(vbCrLf, 1)
            lms.AppendString("Include your Contacts?")
            lAns = MessageBox.Show(lms.FullText, "Backup", MessageBoxButtons.YesNoCancel _
                                   , MessageBoxIcon.Question _
                                   , MessageBoxDefaultButton.Button1 _
                                   )
            If lAns = DialogResult.Cancel Then
                Exit Sub
            ElseIf lAns = DialogResult.Yes Then
                lIncludeContacts = True
            End If
        End If

        'delete the old files
        Dim lFolder As New DirectoryInfo(lFilesPath)
        Dim lUserCancelled As Boolean = False
        ' Only .gz files are removed. The first file that fails to delete shows the error and
        ' stops the whole backup, and files already deleted stay gone.
        For Each file_info As FileInfo In lFolder.GetFiles("*.gz")
            Try
                File.Delete(file_info.FullName)
            Catch ex As Exception
                Dim lError As New C_DisplayError("Backup failed:" _
                                                 & vbCrLf & vbCrLf _
                                                 & ex.Message _
                                                  , "Backup Error" _
                                                  , False _
                                                  )
                lUserCancelled = True
                Exit For
            End Try
        Next file_info

        If lUserCancelled Then Exit Sub

        'make the copy
        lFormMethods.TurnOnHourglass()
        ' The hourglass is turned back to the arrow on both the failure path and the success path.
        Dim lBackup As New C_Backup_Data_Set(M_Members.gtApp_Data_Folder, lFilesPath, False, lIncludeContacts)
        If lBackup.AnError Then
            lFormMethods.TurnOnArrow()
            Dim lError As New C_DisplayError("Backup failed:" & vbCrLf & vbCrLf & lBackup.ErrorMsg, _
                                             "Error", _
                                             False)
            Exit Sub
        End If

        'remember the backup path
        If lFilesPath.ToLower <> lDataSet.BackupPath.ToLower Then
            lDataSet.BackupPath = lFilesPath
            lDataSets.Item(lDataSetKey) = lDataSet
            lDataSets.Save()
        End If

        'tell the user
        lFormMethods.TurnOnArrow()
        MsgBox("Backup OK", vbOKOnly, "You Need A Cash Plan")

    End Sub

End Class
