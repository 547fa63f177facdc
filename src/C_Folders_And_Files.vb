Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports Microsoft
Public Class C_Folders_And_Files

#Region "Declarations"
    Private Const strBACKSLASH As String = "\"
    Private Const strDOT As String = "."
#End Region

#Region "Public Methods"
    Public Function BrowseForFile(ByVal DefaultExt As String, ByVal Filter As String, ByVal FileCaptionName As String, ByRef FilePath As String) As Boolean
        Dim bFileSet As Boolean = False
        Dim oFileDialog As New OpenFileDialog
        With oFileDialog
            .AddExtension = False
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = DefaultExt
            .Filter = Filter
            .FilterIndex = 0
            .Multiselect = False
            .RestoreDirectory = True
            .ShowHelp = False
            .ShowReadOnly = False
            .InitialDirectory = FilePath
            .Title = "Browse For " & FileCaptionName & " File"

            If .ShowDialog() = DialogResult.OK Then
                FilePath = .FileName
                bFileSet = True
            Else
                FilePath = ""
                bFileSet = False
            End If
        End With
        Return bFileSet
    End Function
    Public Function BrowseForFolder(ByVal StartPath As String, ByVal FolderCaption As String, ByRef SelectedPath As String, Optional ByVal ShowNewFolderButton As Boolean = False, Optional ByVal UseCaptionOnly As Boolean = False) As Boolean
        Const cCaption As Boolean = True
        Const cCaptionAndText As Boolean = False
        Const cAdd As Boolean = True
        Const cSelect As Boolean = False

        Dim bFolderSelected As Boolean = False
        Dim oFolderDialog As New FolderBrowserDialog
        Dim cAddOrSelect As String = ""

        With oFolderDialog
            .ShowNewFolderButton = ShowNewFolderButton
            If StartPath.Length > 0 Then .SelectedPath = StartPath

            Select Case UseCaptionOnly
                Case cCaption : .Description = FolderCaption
                Case cCaptionAndText
                    Select Case ShowNewFolderButton
                        Case cAdd : cAddOrSelect = "Select or add"
                        Case cSelect : cAddOrSelect = "Select"
                    End Select
                    .Description = cAddOrSelect & " a folder for " & FolderCaption
            End Select

            If .ShowDialog() = DialogResult.OK Then
                SelectedPath = .SelectedPath
                bFolderSelected = True
            Else
                SelectedPath = ""
                bFolderSelected = False
            End If
        End With
        Return bFolderSelected
    End Function
    Public Function FilenameSansExtension(ByVal Filename As String) As String
        Dim FilenameNoExt As String = Filename
        If Filename.Length > 0 Then
            Dim DotPosition As Integer = Filename.LastIndexOf(C_Folders_And_Files.strDOT)
            If DotPosition <> -1 Then
                If DotPosition = 0 Then FilenameNoExt = "" Else FilenameNoExt = Filename.Substring(0, DotPosition)
            End If
        End If
        Return FilenameNoExt
    End Function
    Public Function DefaultBrowser() As String
        'retrieve the registered default browser from the registry
        Dim strReturn As String = String.Empty
        Dim RegistryKey As Microsoft.Win32.RegistryKey = Nothing
        Try
            RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("HTTP\shell\open\command", False)
            strReturn = RegistryKey.GetValue(Nothing).ToString().ToLower().Replace("""", "")
            If Not strReturn.EndsWith("exe") Then
                strReturn = strReturn.Substring(0, strReturn.LastIndexOf(".exe") + 4)
            End If
        Catch
            strReturn = String.Empty
        Finally
            If RegistryKey IsNot Nothing Then
                RegistryKey.Close()
            End If
        End Try
        Return strReturn
    End Function
    Public Function GetNewFile(ByVal DefaultFilename As String, ByVal FileFilter As String, ByVal DialogBoxTitle As String, ByRef NewFilepath As String, Optional ByVal FilterIndex As Integer = 1, Optional ByVal InitialDirectory As String = "", Optional ByVal RestoreDirectory As Boolean = True, Optional ByVal OverwritePrompt As Boolean = True, Optional ByVal AddExtension As Boolean = True) As Boolean
        Dim bFileSet As Boolean = False
        Dim FileDialog As New SaveFileDialog
        With FileDialog
            .FileName = DefaultFilename
            .Filter = FileFilter
            .FilterIndex = FilterIndex
            .RestoreDirectory = RestoreDirectory
            .InitialDirectory = InitialDirectory
            .OverwritePrompt = OverwritePrompt
            .AddExtension = AddExtension
            .Title = DialogBoxTitle
            If .ShowDialog = DialogResult.OK Then
                NewFilepath = .FileName
                bFileSet = True
            End If
        End With

        Return bFileSet
    End Function
    Public Function IndexOfMultiple(ByVal BaseString As String, ByVal StringToLocate As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
        Dim iReturn As Integer = -1
        ' performance tuned method to determine position of a string in a string
        'This is required because referenced strings may contain bracket content such as [New], [Done], etc

        If BaseString <> Nothing Then
            If StringToLocate <> Nothing Then
                Dim tBaseString As String = BaseString
                Dim tParameter As String = StringToLocate

                If CaseSensitive = False Then
                    tBaseString = tBaseString.ToLower
                    tParameter = tParameter.ToLower
                End If

                ' what is the length of each string
                Dim iBaseStringLen As Integer = tBaseString.Length
                Dim iLocateStringLen As Integer = tParameter.Length

                ' if the locate string is longer than the base string there is no sense in racing around the loop
                If iBaseStringLen >= iLocateStringLen Then
                    'does the base string contain an instance of the locate string
                    If iLocateStringLen > 0 Then
                        If tBaseString.Contains(tParameter) = True Then
                            ' right at least one we will find, so search from the left to duration of the locate string until we find the first location of the locate string
                            For loop1 As Integer = 0 To iBaseStringLen - iLocateStringLen
                                If tBaseString.Substring(loop1, iLocateStringLen) = tParameter Then
                                    'found it so set begin to current occurence in the base string
                                    iReturn = loop1
                                    'jump out as only care about the first match
                                    Exit For
                                End If
                            Next loop1
                        End If
                    End If
                End If
            End If
        End If

        Return iReturn
    End Function
    Public Function WriteXML(ByVal FilePath As String, ByVal XML_Object As Object, ByVal ObjType As Type, Optional ByVal ShowError As Boolean = True, Optional ByRef ErrorMsg As String = "") As Boolean
        'return value of true implies that the file was saved fine
        'return value of false has different interpretations as follows:
        '     ShowError = True
        '        means that the error was shown, and the calling procedure should not show it again
        '
        '     ShowError = False
        '        means that the return value was not set and the calling procedure should check
        '        the ErrorMsg parameter to see if that string has information.  If the ErrorMsg parameter
        '        is an empty string, then assume that there was no error.

        Dim bReturn As Boolean = True
        Try

            Using SxmlStream As New System.IO.FileStream(FilePath, System.IO.FileMode.Create)
                Dim xmlSerialize As New System.Xml.Serialization.XmlSerializer(ObjType)
                xmlSerialize.Serialize(SxmlStream, XML_Object)
                SxmlStream.Close()
            End Using

        Catch ex As Exception
            Dim oStrB As New C_StringBuilder
            oStrB.AppendString("Unable to write file ")
            oStrB.AppendString(FilenameFromPath(FilePath))
            oStrB.AppendString(ControlChars.NewLine)
            oStrB.AppendString(ControlChars.NewLine)
            oStrB.AppendString(ex.Message)

            Select Case ShowError
                Case True : Dim oErr As New C_DisplayError(oStrB.FullText)
                Case False : ErrorMsg = oStrB.FullText
            End Select
            oStrB = Nothing

            bReturn = False
        End Try
        Return bReturn
    End Function
    Public Function FilenameExtension(ByVal Filename As String) As String
        'returns the extension of the filename (including the dot first level extension) or nothing if no extension exists
        Dim nodes() As String
        Dim sFileNameExt As String
        nodes = Filename.Split(CType(strDOT, Char))
        If nodes.GetUpperBound(0) > 0 Then
            Dim oSB As New C_StringBuilder
            oSB.AppendString(strDOT)
            oSB.AppendString(nodes(nodes.GetUpperBound(0)))
            sFileNameExt = oSB.FullText
        Else
            sFileNameExt = ""
        End If
        Return sFileNameExt
    End Function
    Public Function FilenameFromPath(ByVal FilePath As String, Optional ByVal RemoveExt As Boolean = False) As String
        'given a path and filename (or just a path), return just the filename
        Dim sFullFileName As String = GetFilenameFromPath(FilePath, strBACKSLASH)

        If RemoveExt Then
            Dim sExt As String = FilenameExtension(sFullFileName)
            If sExt.Length > 0 Then sFullFileName = sFullFileName.Substring(0, sFullFileName.Length - sExt.Length)
        End If
        Return sFullFileName
    End Function
    Public Function ValidName(ByVal Filename As String, Optional ByVal ShowMsg As Boolean = True, Optional ByVal MsgPrefix As String = "A file name", Optional ByVal ErrTitle As String = "Name Error") As Boolean
        Dim bIsValid As Boolean = True
        Dim tMsgStart As String = ""

        If Filename.Length <= 0 Then
            tMsgStart = " is required"
            bIsValid = False
        Else
            For loop1 As Integer = 0 To Filename.Length - 1
                Select Case Filename.Substring(loop1, 1)
                    Case "\", "/", ":", "*", "?", """", "<", ">", "|"
                        tMsgStart = " cannot contain \/:*?""<>|"
                        bIsValid = False
                        Exit For
                End Select
            Next
        End If
        If bIsValid = False Then
            If ShowMsg Then
                Dim oSB As New C_StringBuilder
                oSB.AppendString(MsgPrefix)
                oSB.AppendString(tMsgStart)
                Dim oDe As New C_DisplayError(oSB.FullText, ErrTitle)
                oSB = Nothing
            End If
        End If
        Return bIsValid
    End Function
#End Region

#Region "Internal Methods"
    Friend Sub DisplayError(ByVal ErrMsg As String, Optional ByVal ErrTitle As String = "Error")
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Friend Function GetFilenameFromPath(ByVal FilePath As String, ByVal PathCharacter As String) As String
        Dim FileNameonly As String
        'returns the FileNameonly (including the extension) or nothing if no filenameonly exists
        If FilePath = Nothing Then
            FileNameonly = ""
        Else
            If FilePath.Length <= 0 Then
                FileNameonly = ""
            Else
                Dim nodes() As String
                Dim iLastindex As Integer
                Dim iLengthOfLastNode As Integer
                nodes = FilePath.Split(CType(PathCharacter, Char))
                iLastindex = nodes.GetUpperBound(0)
                If iLastindex > 0 Then
                    iLengthOfLastNode = nodes(iLastindex).Length
                    If iLengthOfLastNode = 0 Then
                        FileNameonly = ""
                    Else
                        FileNameonly = nodes(iLastindex)
                    End If
                Else
                    FileNameonly = ""
                End If
            End If
        End If
        Return FileNameonly
    End Function
#End Region


End Class
