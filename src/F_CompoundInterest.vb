''' <summary>
''' Calculates the future value of a present amount under compound interest, from a principal, a
''' percentage rate, a period count in months or years, and a compounding interval whose combo item
''' tag is used as the number of compoundings per year, with 0 meaning continuous. Load sets the
''' present/future labels and fills the interval list. Any change to an input clears the result and
''' re-enables Calculate, while a successful calculation disables Calculate and enables Copy.
''' Keystrokes and pastes in the three input boxes pass through one shared numeric validator.
''' </summary>
Public Class F_CompoundInterest

  ''' <summary>
  ''' Shared validator for typed keys and Ctrl+V pastes in txtValue, txtRate and txtPeriods.
  ''' </summary>
  Private moNT As New C_NumericTextbox
  ''' <summary>
  ''' Used in the zero-value error message; SetValueLabel overwrites both defaults at load.
  ''' </summary>
  Private mtValueText As String = "Future"
  Private mtCalcText As String = "Present"

#Region " Event handlers"
  '=== Form load/close ===
  Private Sub F_CompoundingInterest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    With e
      ' Ctrl+V in one of the three inputs goes to the validator. Escape closes the form only when
      ' Control is not held.
      Select Case .Control
        Case True
          Select Case .KeyCode
            Case Keys.V
              Select Case Me.ActiveControl.Name
                Case "txtValue", "txtRate", "txtPeriods"
                  moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                  Return
              End Select
          End Select
        Case Else
          Select Case .KeyCode
            Case Keys.Escape
              Me.Close()
          End Select
      End Select
    End With
  End Sub

  Private Sub F_CompoundingInterest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    'load the pickup lists
    SetValueLabel()
  End Sub

  '=== Dropdown boxes ===
  '=== Radio buttons ===
  Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles txtValue.TextChanged, txtPeriods.TextChanged, _
      cmbIntervals.SelectedIndexChanged, _
      rdoMonths.CheckedChanged, rdoYears.CheckedChanged, txtRate.TextChanged

    ' Clearing on every edit keeps an old result from sitting beside changed inputs.
    ClearCalculatedValue()
  End Sub
#End Region

#Region " Button handlers - TOP"
  Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
    CalculateIt()
  End Sub

  Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
    CopyIt()
  End Sub
#End Region

#Region " Text box handlers"
  Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles txtValue.GotFocus, txtPeriods.GotFocus, txtRate.GotFocus

    ' Selecting all lets the next keystroke replace the whole entry.
    DirectCast(sender, TextBox).SelectAll()
  End Sub

  Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
  Handles txtValue.KeyDown, txtPeriods.KeyDown, txtRate.KeyDown
    moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
  End Sub

  Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
    With Me.txtValue
      If .TextLength > 0 Then
        With New C_StringMethods
          ' An empty box is skipped; otherwise the text is parsed and rewritten as money with 2
          ' decimals.
          Me.txtValue.Text = .MoneyFormat(.DecimalFromText(Me.txtValue.Text), False, 2, False)
        End With
      End If
    End With
  End Sub
#End Region

#Region " Calculate"
  Private Sub CalculateIt()
    With Me
      ' An empty value becomes 0, which the check below then rejects.
      If .txtValue.TextLength <= 0 Then .txtValue.Text = "0"
      Dim loClean As New C_CleanNumericString
      Dim lnValue As Double = Convert.ToDouble(loClean.CleanString(.txtValue.Text, False))
      Dim lo As New C_Math
      ' Rounds to the decimal places the cleaner reported for the text it just parsed.
      lnValue = Math.Round(CDec(lnValue), loClean.OriginalDecimalPlaces, MidpointRounding.AwayFromZero)
      If lnValue <= 0 Then
        Dim oError As New C_DisplayError("The " & mtValueText & " Value must be more than zero", "Error", False)
        .txtValue.Focus()
        Return
      End If
      Dim loString As New C_StringMethods
      .txtValue.Text = loString.MoneyFormat(Convert.ToDecimal(lnValue), False, 2, False)
      'Get the interval value
      Dim lnIntervalValue As Single = CSng(CType(.cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag)
      ' An empty rate becomes 0, which is allowed and returns the principal unchanged.
      If .txtRate.TextLength <= 0 Then .txtRate.Text = "0"
      Dim lnRate As Double = Convert.ToSingle(loClean.CleanString(.txtRate.Text, False))
      lnRate = lo.RoundSingle(lnRate, loClean.OriginalDecimalPlaces)
      ' The rate is read as a percentage and divided by 100, so 5 becomes 0.05 and 0.5 becomes
      ' 0.005.
      lnRate = lnRate / 100
      If .txtPeriods.TextLength <= 0 Then
        Dim oError As New C_DisplayError("Number of periods is required", "Error", False)
        .txtPeriods.Focus()
        Return
      End If
      Dim lnPeriods As Double = Convert.ToSingle(loClean.CleanString(.txtPeriods.Text, False))
      lnPeriods = lo.RoundSingle(lnPeriods, loClean.OriginalDecimalPlaces)
      If lnPeriods <= 0 Then
        Dim oError As New C_DisplayError("The number of periods must be more than zero", "Error", False)
        .txtPeriods.Focus()
        Return
      End If
      ' Months are turned into years, so 18 months becomes 1.5.
      If .rdoMonths.Checked Then
        'We need periods in years
        lnPeriods = lnPeriods / 12
      End If
      Dim lnValueCalculated As New Double
      Try
        ' Continuous case: 1000 at 5% for 2 years gives 1000 × e^0.1 ≈ 1105.17.
        If lnIntervalValue = 0 Then
          'Continuous compounding
          lnValueCalculated = CDbl(lnValue * (Math.E ^ (lnRate * lnPeriods)))
        Else
          ' Periodic case: 1000 at 5% compounded 12 times for 1 year gives (1 + 0.05/12)^12 ≈
          ' 1.051162, so about 1051.16.
          lnValueCalculated = CDbl((1 + (lnRate / lnIntervalValue)) ^ (lnIntervalValue * lnPeriods))
          lnValueCalculated = lnValue * lnValueCalculated
        End If
      Catch ex As Exception
        ' On failure, the old result stays cleared and the buttons stay unchanged.
        Dim oError As New C_DisplayError("Calculation failed with the given values", "Error", False)
        .lblPeriods.Focus()
        Return
      End Try
      .txtCalculatedValue.Text = loString.MoneyFormat(Convert.ToDecimal(lnValueCalculated), False, 2, False)
      ' Calculate stays disabled until ControlChanged re-enables it after an input edit.
      .picCalculate.Enabled = False
      .picCopy.Enabled = True
      .lblPeriods.Focus()

    End With
  End Sub

  Private Sub ClearCalculatedValue()
    With Me
      .txtCalculatedValue.Text = ""
      .picCalculate.Enabled = True
      .picCopy.Enabled = False
    End With
  End Sub
#End Region

#Region " Copying the calculated value"
  Private Sub CopyIt()
    With Me
      Dim loString As New C_StringMethods
      ' DecimalFromText removes the money formatting, so the clipboard gets a plain number.
      Call loString.CopyToClipboard(loString.DecimalFromText(.txtCalculatedValue.Text).ToString, "")
      .lblPeriods.Focus()
    End With
  End Sub
#End Region

#Region " Set labels for present/future vlaues that depend on direction of calculation"
  Private Sub SetValueLabel()
    With Me
      ' The direction is fixed: the entered value is present and the result is future.
      mtValueText = "Present"
      mtCalcText = "Future"
      .lblValue.Text = mtValueText & " value"
      .lblCalculatedValue.Text = mtCalcText & " value"
      ClearCalculatedValue()
      ' The constructor fills cmbIntervals; the object itself is not kept.
      Dim loPI As New C_Populate_Intervals_Combobox(.cmbIntervals, True)
    End With
  End Sub

#End Region

End Class
