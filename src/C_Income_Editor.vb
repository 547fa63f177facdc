''' <summary>
''' Validates the income editor's input controls, one check per function, each returning True when
''' the input is acceptable. On failure a function constructs a C_DisplayError with its message,
''' usually moves focus to the offending control and returns False, so a caller can run the checks
''' in turn and stop at the first False. The amount checks also pass the parsed Decimal back through
''' a ByRef parameter.
''' </summary>
Public Class C_Income_Editor

  Public Function DaysInMoneyOK(ByRef Days As ListView) As Boolean

    ' Only the item count matters here. Unlike the other checks, no control receives focus when
    ' the list is empty.
    If Days.Items.Count <= 0 Then
      Dim oError As New C_DisplayError("At least one day in the month must be added to the list", "Error", False)
      DaysInMoneyOK = False
    Else
      DaysInMoneyOK = True
    End If

  End Function

  Public Function HourlyAmountOK(ByRef EnteredAmount As TextBox, ByRef HourlyAmount As Decimal) As Boolean

    HourlyAmountOK = False
    Dim clsSM As New C_StringMethods

    'Make sure that HourlyAmount is a valid number
    Try
      ' If DecimalFromText throws, the assignment never completes, so HourlyAmount keeps the value
      ' the caller passed in.
      HourlyAmount = clsSM.DecimalFromText(EnteredAmount.Text)
    Catch ex As Exception
      Dim oError As New C_DisplayError("The net hourly rate is not a valid number", "Error", False)
      EnteredAmount.Focus()
      Exit Function
    End Try

    ' Zero passes and only negatives fail. HourlyAmount already holds the negative value when
    ' False is returned.
    If HourlyAmount < 0 Then
      Dim oError As New C_DisplayError("The net hourly rate must be zero or more", "Error", False)
      EnteredAmount.Focus()
      Exit Function
    End If

    HourlyAmountOK = True

  End Function

  Public Function NameOK(ByRef Name As TextBox) As Boolean

    'Trailing spaces were being trimmed by the program
    Name.Text = Name.Text.Trim
    ' This is checked after trimming, so a name made only of spaces counts as empty. The trimmed
    ' text is written back into the control, so the caller sees it as well.
    If Name.TextLength <= 0 Then
      Dim oError As New C_DisplayError("A Name is required", "Error", False)
      Name.Focus()
      NameOK = False
      Exit Function
    End If

    NameOK = True

  End Function

  Public Function NormalAmountOK(ByRef EnteredAmount As TextBox, ByRef NormalAmount As Decimal) As Boolean

    NormalAmountOK = False
    Dim clsSM As New C_StringMethods

    'Make sure that NormalAmount is a valid number
    Try
      ' This follows HourlyAmountOK: a parse exception leaves NormalAmount untouched, and a
      ' negative value is rejected with it still stored.
      NormalAmount = clsSM.DecimalFromText(EnteredAmount.Text)
    Catch ex As Exception
      Dim oError As New C_DisplayError("The normal income amount is not a valid number", "Error", False)
      EnteredAmount.Focus()
      Exit Function
    End Try

    If NormalAmount < 0 Then
      Dim oError As New C_DisplayError("The normal income amount must be zero or more", "Error", False)
      EnteredAmount.Focus()
      Exit Function
    End If

    NormalAmountOK = True

  End Function

  Public Function OccursInMonthOK(ByRef CBoxJan As CheckBox, ByRef CBoxFeb As CheckBox, ByRef CBoxMar As CheckBox,
                                  ByRef CBoxApr As CheckBox, ByRef CBoxMay As CheckBox, ByRef CBoxJun As CheckBox,
                                  ByRef CBoxJul As CheckBox, ByRef CBoxAug As CheckBox, ByRef CBoxSep As CheckBox,
                                  ByRef CBoxOct As CheckBox, ByRef CBoxNov As CheckBox, ByRef CBoxDec As CheckBox) As Boolean

    ' AndAlso stops at the first checked box, so the error fires only when all twelve boxes are
    ' clear. Focus then goes to CBoxJan.
    If Not CBoxJan.Checked AndAlso
       Not CBoxFeb.Checked AndAlso
       Not CBoxMar.Checked AndAlso
       Not CBoxApr.Checked AndAlso
       Not CBoxMay.Checked AndAlso
       Not CBoxJun.Checked AndAlso
       Not CBoxJul.Checked AndAlso
       Not CBoxAug.Checked AndAlso
       Not CBoxSep.Checked AndAlso
       Not CBoxOct.Checked AndAlso
       Not CBoxNov.Checked AndAlso
       Not CBoxDec.Checked Then
      Dim oError As New C_DisplayError("At least one 'Occurs in' month must be checked", "Error", False)
      CBoxJan.Focus()
      OccursInMonthOK = False
    Else
      OccursInMonthOK = True
    End If

  End Function

  Public Function OccursOnOK(ByRef CBoxSun As CheckBox, ByRef CBoxMon As CheckBox, ByRef CBoxTue As CheckBox,
                             ByRef CBoxWed As CheckBox, ByRef CBoxThu As CheckBox, ByRef CBoxFri As CheckBox,
                             ByRef CBoxSat As CheckBox) As Boolean

    ' This is the same all-unchecked test as OccursInMonthOK, over seven boxes, with focus sent to
    ' CBoxSun.
    If Not CBoxSun.Checked AndAlso
       Not CBoxMon.Checked AndAlso
       Not CBoxTue.Checked AndAlso
       Not CBoxWed.Checked AndAlso
       Not CBoxThu.Checked AndAlso
       Not CBoxFri.Checked AndAlso
       Not CBoxSat.Checked Then
      Dim oError As New C_DisplayError("At least one 'Occurs on' day must be checked", "Error", False)
      CBoxSun.Focus()
      OccursOnOK = False
    Else
      OccursOnOK = True
    End If

  End Function

End Class
