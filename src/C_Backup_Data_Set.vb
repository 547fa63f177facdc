' Copies the files of one data set folder into a backup folder as separate gzip files. The
' constructor does all the work: it compresses each .xml file that C_Check_For_Data_Set_File does
' not classify as a data-set file, then the IncComp_ini.txt file, writing each as name.gz in
' BackupFolder. Nothing is thrown to the caller; failures are stored as a message that AnError and
' ErrorMsg report afterward.
Imports System.IO
Imports System.IO.Compression

Public Class C_Backup_Data_Set

    Public Sub New(ByVal FolderToBackUp As String, _
                   ByVal BackupFolder As String, _
          Optional ByVal ExcludeInfo As Boolean = False, _
          Optional ByVal IncludeContacts As Boolean = False)
        ' FolderToBackUp is path to the data set folder.
        ' BackupFolder is path to the target folder.
        mtBackupFolder = BackupFolder

        ' Compress all xml files in the folder except the ones
        ' related to data sets.
        Dim CheckFile As New C_Check_For_Data_Set_File
        Dim moDir As New System.IO.DirectoryInfo(FolderToBackUp)
        Try
            ' An exception on any file ends this loop, and the Exit Sub below then skips the ini
            ' file as well.
            For Each FileIn As FileInfo In moDir.GetFiles("*.xml")
                If CheckFile.IsDataSetFile(FileIn.Name, IncludeContacts) = False Then
                    CompressFile(FileIn)
                End If
            Next
        Catch ex As Exception
            mtErrorMsg = ex.Message
            Exit Sub
        End Try

        ' The "inc comp ini.txt" file can be compressed too.
        Try
            ' GetFiles with an exact name yields at most the one matching file, so the ini file is
            ' compressed only if it exists.
            For Each FileIn As FileInfo In moDir.GetFiles("IncComp_ini.txt")
                CompressFile(FileIn)
            Next
        Catch ex As Exception
            mtErrorMsg = ex.Message
        End Try

    End Sub

    Private mtBackupFolder As String = String.Empty
    Private mtErrorMsg As String = String.Empty

    Public ReadOnly Property AnError() As Boolean
        Get
            ' True whenever either block stored a message; a fully successful run leaves it empty.
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    Private Sub CompressFile(ByVal fileToCompress As FileInfo)
        Dim TheOriginalFileName As String = String.Empty
        Using originalFileStream As FileStream = fileToCompress.OpenRead()
            ' Hidden files are opened but produce no .gz output.
            If (File.GetAttributes(fileToCompress.FullName) And FileAttributes.Hidden) <> FileAttributes.Hidden Then
                TheOriginalFileName = fileToCompress.Name
                ' File.Create overwrites an existing .gz of the same name, so running again into
                ' the same folder replaces the earlier copy.
                Using compressedFileStream As FileStream = File.Create(mtBackupFolder & "\" & TheOriginalFileName & ".gz")
                    Using compressionStream As GZipStream = New GZipStream(compressedFileStream, CompressionMode.Compress)
                        originalFileStream.CopyTo(compressionStream)
                    End Using
                End Using
            End If
        End Using
    End Sub

End Class
