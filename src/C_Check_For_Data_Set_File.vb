''' <summary>
''' Says whether a file name belongs to the data-set bookkeeping files that backups skip:
''' "data_sets" or "ds_key" always match, "contacts" matches unless IncludeContacts is True, and
''' matching ignores case.
''' </summary>
Public Class C_Check_For_Data_Set_File


    Public Function IsDataSetFile(ByVal Filename As String, ByVal IncludeContacts As Boolean) As Boolean
        Dim SearchString As String = Filename.ToLower
        If SearchString.Contains("data_sets") = True OrElse _
            SearchString.Contains("ds_key") = True Then
            Return True
        Else
            If IncludeContacts = False Then
                If SearchString.Contains("contacts") = True Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

End Class
