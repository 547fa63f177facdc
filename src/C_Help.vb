Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports System.IO
Public Class C_Help

#Region "Declarations"
    Private mtUserGuidePath As String = String.Empty
#End Region


#Region "Constructors"
    Public Sub New(ByVal UserGuidePath As String)
        Me.mtUserGuidePath = UserGuidePath
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Opens the page TopicName plus .htm, so Setup opens Setup.htm, from the help file at the
    ''' stored path with moF_MDIMain as parent; a missing file only shows an error.
    ''' </summary>
    Public Sub ShowHelpTopic(ByVal TopicName As String)
        If System.IO.File.Exists(Me.mtUserGuidePath) = False Then
            Dim oErr As New C_DisplayError("User Guide not found")
            Exit Sub
        End If

        Help.ShowHelp(moF_MDIMain, Me.mtUserGuidePath, HelpNavigator.Topic, TopicName & ".htm")
    End Sub
#End Region

End Class
