''' <summary>
''' Validates credit-card form input; a failed check reports a message or asks the user, focuses the
''' control at fault and returns False.
''' </summary>
Public Class C_Credit_Card_Editor

	Public Sub New()
	End Sub

	Public Function NameOK(ByRef Name As TextBox) As Boolean
		' The trimmed text is written back to the box, so a name of only spaces counts as empty.
		Name.Text = Name.Text.Trim
		If Name.TextLength <= 0 Then
			Dim oError As New C_DisplayError("A Name is required", "Error", False)
			Name.Focus()
			Return False
		End If
		Return True
	End Function

	Public Function StatementOK(ByRef ClosingDate As DateTimePicker, ByRef PaymentDueDate As DateTimePicker) As Boolean
		Dim oDate As C_DateMethods = New C_DateMethods
		Dim ClosingDt As String = oDate.ConvertToSortDate(ClosingDate.Value)
		Dim DueDt As String = oDate.ConvertToSortDate(PaymentDueDate.Value)
		' Equal dates fail too.
		If ClosingDt >= DueDt Then
			Dim oError As New C_DisplayError("The statment closing date must be before the payment due date", "Error", False)
			ClosingDate.Focus()
			Return False
		End If
		' A due date earlier than goCurrentDate.BaseDate fails only when UserIsSerious returns
		' False.
		If DueDt < oDate.ConvertToSortDate(goCurrentDate.BaseDate) Then
			If New C_FormMethods().UserIsSerious("The payment due date is past due", "Due Date", True, False) = False Then
				PaymentDueDate.Focus()
				Return False
			End If
		End If
		Return True
	End Function

End Class
