''' <summary>
''' Validates bill-entry form controls: each check that fails creates a C_DisplayError with a
''' message, focuses the control at fault and returns False, otherwise True. HowPaidOK and
''' NormalAmountOK also hand the value they read back through a ByRef parameter.
''' </summary>
Public Class C_Bill_Editor
	Public Sub New()
	End Sub

	Public Function HowPaidOK(ByRef CBoxHowPaid As ComboBox, ByRef CBoxCreditCard As ComboBox, ByRef PayMethod As M_Enums.HowPaid) As Boolean
		Dim bReturnValue As Boolean = False
		' SelectedIndex is cast straight to HowPaid, so the combo items must follow the enum's
		' order; PayMethod is set even if the check then fails.
		PayMethod = CType(CBoxHowPaid.SelectedIndex, M_Enums.HowPaid)
		If PayMethod = M_Enums.HowPaid.AutomaticCreditCard AndAlso CBoxCreditCard.SelectedIndex < 0 Then
			Dim oError As New C_DisplayError("A credit card must be selected", "Error", False)
			CBoxCreditCard.Focus()
			Return bReturnValue
		End If
		bReturnValue = True
		Return bReturnValue
	End Function

	Public Function NormalAmountOK(ByRef EnteredAmount As TextBox, ByRef NormalAmount As Decimal) As Boolean
		Dim bReturnValue As Boolean = False
		Dim oSM As C_StringMethods = New C_StringMethods
		Try
			NormalAmount = oSM.DecimalFromText(EnteredAmount.Text)
		Catch ex As Exception
			Dim oError As New C_DisplayError("The normal income amount is not a valid number", "Error", False)
			EnteredAmount.Focus()
			Return bReturnValue
		End Try
		' Zero passes; a negative amount has already been written to NormalAmount before it is
		' rejected here.
		If NormalAmount < 0 Then
			Dim oError As New C_DisplayError("The normal income amount must be zero or more", "Error", False)
			EnteredAmount.Focus()
			Return bReturnValue
		End If
		bReturnValue = True
		Return bReturnValue
	End Function

	Public Function OutgoCategoryOK(ByRef CBox As ComboBox) As Boolean
		If CBox.SelectedIndex < 0 Then
			Dim oError As New C_DisplayError("An Outgo Category is required", "Error", False)
			CBox.Focus()
			Return False
		Else
			Return True
		End If
	End Function


End Class
