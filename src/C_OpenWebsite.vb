''' <summary>
''' Handles a URL according to the link option in LocalINIValues. CopyBrowser copies it to the
''' clipboard. AskMe prompts: Yes copies, No opens the browser, Cancel does nothing. DefaultBrowser
''' opens it directly. A missing browser or a failed launch is reported in an error box, and no
''' exception is passed on.
''' </summary>
Public Class C_OpenWebsite

    Sub New(ByVal URL As String)

        Dim OpenDefaultBrowser As Boolean
        Dim oStringMethods As New C_StringMethods

        If LocalINIValues.LinkOption = LinksChoice.CopyBrowser Then
            oStringMethods.CopyToClipboard(URL, "Browser link copied to clipboard")
            Exit Sub
        End If

        If LocalINIValues.LinkOption = LinksChoice.AskMe Then
            Select Case MessageBox.Show("Copy the link to the clipboard?" & vbCrLf & vbCrLf & "(Click on No to open the default browser)", "Open Website", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    oStringMethods.CopyToClipboard(URL, "")
                    Exit Sub
                Case DialogResult.No
                    OpenDefaultBrowser = True
                Case Else
                    Exit Sub
            End Select
        End If

        Dim oFolder As New C_Folders_And_Files
        ' A user who answered No under AskMe reaches the browser launch through
        ' OpenDefaultBrowser.
        If LocalINIValues.LinkOption = LinksChoice.DefaultBrowser OrElse OpenDefaultBrowser Then
            Dim tBrowser As String = oFolder.DefaultBrowser()
            If tBrowser.Length > 0 Then
                Try
                    System.Diagnostics.Process.Start(tBrowser, URL)
                Catch ex As Exception
                    Dim oError As New C_DisplayError("Unable to access URL:" & vbCrLf & vbCrLf & URL)
                End Try
            Else
                Dim oError As New C_DisplayError("Unable to find the default browser")
            End If
        End If

    End Sub

End Class
