Option Explicit On

Public Class C_DNA_Initialization

	Private mbCancelled As Boolean = False

	Public Sub New(Optional ByVal EnteringCode As Boolean = False)
		Dim bValid As Boolean = True

		Dim lDNAProtection As New C_DNA_Protection

		' Start the machine dependent code (MDC) engine on the first actual line of this procedure
		If lDNAProtection.SetCDMPath(gtApp_CDM_Path) = False Then
			Application.Exit()
		End If

		If lDNAProtection.MD5Valid = False Then
			Application.Exit()
		End If

		If EnteringCode = True Then
			' user is activating the app, or re-activating on a new computer
			If lDNAProtection.DoActivation = True Then
				' user has entered an activation code so just use the standard DNA_Validate call (the DoActivation will succeed or fail)
			Else
				' If the DoActivation fails or if the user cancels the program is outta here
				bValid = False
				mbCancelled = lDNAProtection.AppCancelled
			End If
		Else
			' now check whether the app has been activated.
			' DNA_Validate will return false if the app has not been activated. If the app has been activated, DNA_Validate will return true.
			If lDNAProtection.AppIsActivated = False Then
				' if the app has not been activated, ask the user whether they want to enter an evaluate now code or an activation code
				If lDNAProtection.DoActivation = True Then
					' user has entered an activation code so just use the standard DNA_Validate call (the DoActivation will succeed or fail)
				Else
					' If the DoActivation fails or if the user cancels the program is outta here
					bValid = False
					mbCancelled = lDNAProtection.AppCancelled
				End If
			End If
		End If

		If bValid = True Then
			geAppMode = CType(lDNAProtection.AppStatus, M_Enums.AppMode)
		End If
	End Sub

	Public ReadOnly Property AppCancelled() As Boolean
		Get
			Return mbCancelled
		End Get
	End Property

End Class
