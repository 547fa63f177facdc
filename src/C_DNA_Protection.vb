Option Explicit On

Public Class C_DNA_Protection

	Private mbCancelled As Boolean = False
	Private mhDNAValid As Short
	Private mhErrorCode As Short
	Private mtCode As String = String.Empty

	Public ReadOnly Property AppCancelled() As Boolean
		Get
			Return mbCancelled
		End Get
	End Property

	Public ReadOnly Property AppStatus() As Integer
		Get
			Dim tEvaluated As String = DNA_Param("EVAL_CODE")

			If tEvaluated = "1" Then
				Return 0
			Else
				Return 1
			End If
		End Get
	End Property

	Public Function AppIsActivated() As Boolean
		Dim lDNA_Codes As New C_DNA_Codes
		mhDNAValid = DNA_Validate(lDNA_Codes.ProductCode)
		lDNA_Codes = Nothing

		If mhDNAValid <= 0 Then
			Return True
		Else
			' mhErrorCode must be set to mhDNAValid or the app does not know it expired
			mhErrorCode = mhDNAValid
			Return False
		End If
	End Function

	Public Function DoActivation() As Boolean
		Dim bReturn As Boolean = False
		Dim lDNA_Codes As New C_DNA_Codes
		Dim lfActivation As New F_Activation

		If lfActivation.ShowDialog() = DialogResult.OK Then
			mtCode = lfActivation.txtCode.Text
			If lfActivation.rdoActivationCode.Checked = True Then
				' We could authorize the program using DNA_Query and check the machine
				' code before attempting a full activation or re-activation
				mhErrorCode = DNA_Query(lDNA_Codes.ProductCode, mtCode)
				Select Case mhErrorCode
					Case Is <= 0
						' No error. Without a PasswordKey, this mode will confirm
						' the validity of the ProductCode
						bReturn = True

					Case 8
						' Valid ProductCode and PasswordKey, but code is possibly enabled for re-activation
						bReturn = Activate()

					Case 9
						bReturn = Reactivate()

					Case Else
						Dim lError As New C_DisplayError("Unable to process entered code:" & vbCrLf & vbCrLf & DNA_Error(mhErrorCode), "Program Activation", False)
						mbCancelled = True

				End Select
			Else
				mhErrorCode = DNA_EvaluateNow(lDNA_Codes.ProductCode)
				If mhErrorCode <= 0 Then
					bReturn = True
				Else
					Dim lError As New C_DisplayError("Unable to get an evaluation code:" & vbCrLf & vbCrLf & DNA_Error(mhErrorCode), "Program Activation", False)
					mbCancelled = True
				End If
			End If
		Else
			mbCancelled = True
		End If

		Return bReturn
	End Function

	Public Function MD5Valid() As Boolean
		Dim tMD5Hash As String = String.Empty

		tMD5Hash = MD5File(Application.StartupPath & "\DNA.DLL")
		If tMD5Hash.Length <= 0 Then
			Dim lError As New C_DisplayError("DNA.DLL file not found", "Error", False)
			Return False
		Else
			Dim lDNA_Codes As New C_DNA_Codes()

			If tMD5Hash = lDNA_Codes.MD5_Hash_Code Then
				Return True
			Else
				Dim lError As New C_DisplayError("DNA.DLL file is currupt", "Error", False)
				Return False
			End If
		End If
	End Function

	Public Function SetCDMPath(ByVal CDMPath As String) As Boolean
		Dim hError As Short = DNA_SetCDMPathName(CDMPath)

		If hError = 0 Then
			Return True
		Else
			Dim lError As New C_DisplayError("Unable to perform security process:" & vbCrLf & vbCrLf & DNA_Error(hError), "Error", False)
			Return False
		End If
	End Function

	Private Function Activate() As Boolean
		Dim bReturn As Boolean = False
		Dim lfActivation_Info As New F_Activation_Info

		If lfActivation_Info.ShowDialog = DialogResult.OK Then
			Dim lDNA_Codes As New C_DNA_Codes
			mhErrorCode = DNA_Activate(lDNA_Codes.ProductCode, mtCode, lfActivation_Info.txtPassword.Text, lfActivation_Info.txtEmail.Text)
			If mhErrorCode <= 0 Then
				bReturn = True
			Else
				Dim lError As New C_DisplayError("Activation failed:" & vbCrLf & vbCrLf & DNA_Error(mhErrorCode), "Program Activation", False)
			End If
		End If

		Return bReturn
	End Function

	Private Function Reactivate() As Boolean
		' Here we show a form with controls to specify the current password
		' and the new password.
		Dim bReturn As Boolean = False
		Dim lfReactivation_Info As New F_Reactivation_Info

		lfReactivation_Info.ActivationCode = mtCode   ' Passing the ActivationCode to this form is optional
		If lfReactivation_Info.ShowDialog() = DialogResult.OK Then
			Dim lDNA_Codes As New C_DNA_Codes
			mhErrorCode = DNA_Reactivate(lDNA_Codes.ProductCode, mtCode, lfReactivation_Info.txtCurrentPassword.Text, lfReactivation_Info.txtNewPassword.Text)
			If mhErrorCode <= 0 Then
				bReturn = True
			Else
				Dim lError As New C_DisplayError("Reactivation failed:" & vbCrLf & vbCrLf & DNA_Error(mhErrorCode), "Program Reactivation", False)
			End If
		End If

		Return bReturn
	End Function

End Class
