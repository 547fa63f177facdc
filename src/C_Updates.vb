Option Explicit On

Imports System.Net

''' <summary>
''' Compares the running version with the one published as version.txt at the updates address.
''' </summary>
Public Class C_Updates

	Private mtAppName As String = String.Empty

	Public Sub New(ByVal AppPath As String, ByVal AppName As String)
		mtAppName = AppName
	End Sub

	''' <summary>
	''' Tells the user whether a newer version is published, or why the check failed.
	''' </summary>
	Public Sub CheckForUpdateNow()
		Dim oPublished As Version = PublishedVersion(True)

		If oPublished IsNot Nothing Then
			If oPublished > My.Application.Info.Version Then
				TellOfNewerVersion(oPublished)
			Else
				MessageBox.Show("You have the latest version of " & mtAppName & " (" & My.Application.Info.Version.ToString & ")", _
				                "Check For Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		End If
	End Sub

	''' <summary>
	''' Speaks only when a newer version is published; a failed check says nothing.
	''' </summary>
	Public Sub CheckForUpdateSilent()
		Dim oPublished As Version = PublishedVersion(False)

		If oPublished IsNot Nothing AndAlso oPublished > My.Application.Info.Version Then
			TellOfNewerVersion(oPublished)
		End If
	End Sub

	Private Function PublishedVersion(ByVal ShowError As Boolean) As Version
		Dim oPublished As Version = Nothing
		Dim oFormMethods As New C_FormMethods
		oFormMethods.TurnOnHourglass()

		Try
			Using oClient As New WebClient
				oPublished = New Version(oClient.DownloadString(My.Settings.UpdatesBaseURL & "version.txt").Trim)
			End Using

		Catch ex As Exception
			If ShowError Then
				Dim oError As New C_DisplayError("Unable to check for an update" & vbCrLf & vbCrLf & ex.Message, "Check For Update", False)
			End If
		End Try

		oFormMethods.TurnOnArrow()
		Return oPublished
	End Function

	Private Sub TellOfNewerVersion(ByVal Published As Version)
		MessageBox.Show("Version " & Published.ToString & " of " & mtAppName & " is available." & vbCrLf & vbCrLf & _
		                "You have version " & My.Application.Info.Version.ToString & ".", _
		                "Check For Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

End Class
