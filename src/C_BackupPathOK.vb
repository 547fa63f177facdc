''' <summary>
''' Checks that a backup folder exists. When it does not, it warns the user and returns True only if
''' they click OK to go on anyway.
''' </summary>
Public Class C_BackupPathOK

    Public Sub New()

    End Sub

    Public Function BackupPathOK(ByVal BackUpPath As String, _
                                 Optional ByVal DoingBackup As Boolean = True _
                                 ) As Boolean
        Dim lOK As Boolean = False
        If System.IO.Directory.Exists(BackUpPath) Then
            lOK = True
        Else
            Dim lTitle As String = "Backup"
            Dim lAction As String = "backup"
            If Not DoingBackup Then
                lTitle = "Restore"
                lAction = "restore"
            End If
            ' Cancel is the default button, so pressing Enter keeps the result False. DoingBackup
            ' only switches the title and verb between Backup and Restore.
            Select Case MessageBox.Show("The last backup location is not available" _
                                        & vbCrLf & vbCrLf _
                                        & BackUpPath _
                                        & vbCrLf & vbCrLf _
                                        & "Click OK to continue with " & lAction _
                                        , lTitle _
                                        , MessageBoxButtons.OKCancel _
                                        , MessageBoxIcon.Exclamation _
                                        , MessageBoxDefaultButton.Button2 _
                                        )
                Case DialogResult.OK
                    lOK = True
                Case DialogResult.Cancel
                    lOK = False
            End Select
        End If
        Return lOK
    End Function

End Class
