''' <summary>
''' Validates the saving editor's input controls. Each check constructs a C_DisplayError, focuses
''' the control and returns False on bad input. The numeric checks return the parsed Decimal through
''' a ByRef parameter. DupNameAnIssue instead asks the user directly whether a duplicate name should
''' be refused.
''' </summary>
Public Class C_Saving_Editor

  Public Function DupNameAnIssue() As Boolean

    ' No is the default button, so pressing Enter refuses the duplicate. True means the user
    ' declined to reuse the name.
    If MessageBox.Show("The Name is already in use. OK to use the Name again?",
                        "Duplicate Name", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
      DupNameAnIssue = True
    Else
      DupNameAnIssue = False
    End If

  End Function

  Public Function FixedAmountOK(ByRef TBox As TextBox, ByRef FixedAmt As Decimal) As Boolean

    Dim clsSM As New C_StringMethods

    FixedAmountOK = True

    FixedAmt = clsSM.DecimalFromText(TBox.Text)
    ' Zero is rejected, so a fixed amount must be strictly positive.
    If FixedAmt <= 0 Then
      Dim oError As New C_DisplayError("The fixed amount must be more than zero", "Error", False)
      TBox.Focus()
      FixedAmountOK = False
    End If

  End Function

  Public Function NameOK(ByRef Name As TextBox) As Boolean

    'Trailing spaces were being trimmed by the program
    Name.Text = Name.Text.Trim
    If Name.TextLength <= 0 Then
      Dim oError As New C_DisplayError("A Name is required", "Error", False)
      Name.Focus()
      NameOK = False
      Exit Function
    End If

    NameOK = True

  End Function

  Public Function PercentOK(ByRef TBox As TextBox, ByRef Percent As Decimal) As Boolean

    Dim clsSM As New C_StringMethods

    PercentOK = True

    Percent = clsSM.DecimalFromText(TBox.Text)
    ' The accepted range is above 0 up to and including 100. For example, 0 and 100.5 fail, while
    ' 0.01 and 100 pass.
    If Percent <= 0 Then
      Dim oError As New C_DisplayError("The percent must be more than zero", "Error", False)
      TBox.Focus()
      PercentOK = False
    ElseIf Percent > 100 Then
      Dim oError As New C_DisplayError("The percent cannot be more than 100", "Error", False)
      TBox.Focus()
      PercentOK = False
    End If

  End Function

  Public Function SetAsideLimitOK(ByRef TBox As TextBox, ByRef SetAsideLimit As Decimal) As Boolean

    Dim clsSM As New C_StringMethods

    SetAsideLimitOK = True

    SetAsideLimit = clsSM.DecimalFromText(TBox.Text)
    ' Zero is allowed here; only negatives fail.
    If SetAsideLimit < 0 Then
      Dim oError As New C_DisplayError("The set aside limit cannot be negative", "Error", False)
      TBox.Focus()
      SetAsideLimitOK = False
    End If

  End Function

  Public Function StartDateOK(ByRef StartDate As DateTimePicker, ByVal OrigStartDate As String,
                              ByVal PaymentsStartDate As C_Date) As Boolean

    Dim clsDM As New C_DateMethods
    Dim StartDateAsString As String

    StartDateOK = True
    StartDateAsString = clsDM(StartDate.Value)
    ' The range check runs only when the date differs from OrigStartDate. An existing start date
    ' earlier than the first projection column can therefore be kept unchanged.
    If StartDateAsString <> OrigStartDate Then
      ' The dates are compared as strings, so this relies on both values being in a text form
      ' whose order matches date order.
      If StartDateAsString < PaymentsStartDate.SortDateString Then
        Dim oError As New C_DisplayError("The start date must be on or after the first projection column date (" & PaymentsStartDate.BaseDate.ToShortDateString & ")", "Error", False)
        StartDate.Focus()
        StartDateOK = False
      End If
    End If

  End Function

End Class
