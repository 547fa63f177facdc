' Loads user guide menu entries for one control from the guide index file. The first line is the
' base URL. Each later line is split on "##" into control name, menu text and file name. A
' matching line adds the menu text and the URL base/file.pdf to two parallel arrays. GetMenus
' resets both arrays, so it must run before the properties are read. A missing file leaves them
' empty.
Imports System.IO

Public Class C_UG_Index

    Private UGMenuName() As String
    Private UGMenuURL() As String
    Private UGUrl As String

    Public Sub GetMenus(ByVal ControlName As String)

        Dim bTrue As Boolean = True
        UGMenuName = New String() {}
        UGMenuURL = New String() {}
        Dim tParts() As String
        Dim tSeparator() As String = {"##"}
        Dim bHaveUrl As Boolean
        Dim oArrays As New C_Arrays

        If File.Exists(gtApp_UG_File_Path) Then
            For Each tLine As String In File.ReadLines(gtApp_UG_File_Path)
                If bHaveUrl = bTrue Then
                    tParts = tLine.Split(tSeparator, StringSplitOptions.None)
                    If tParts(0) = ControlName Then
                        oArrays.AddStringToArray(UGMenuName, tParts(1))
                        ' Trailing slashes are trimmed from the base so exactly one slash joins it
                        ' to the file name.
                        oArrays.AddStringToArray(UGMenuURL, UGUrl.TrimEnd("/"c) & "/" & tParts(2) & ".pdf")
                    End If
                Else
                    UGUrl = tLine
                    bHaveUrl = True
                End If
            Next
        End If

    End Sub

    Public ReadOnly Property NbrMenuItems As Integer
        Get
            Return UGMenuName.Count()
        End Get
    End Property

    Public ReadOnly Property UGMenuNames As String()
        Get
            Return UGMenuName
        End Get
    End Property

    Public ReadOnly Property UGMenuURLs As String()
        Get
            Return UGMenuURL
        End Get
    End Property

End Class
