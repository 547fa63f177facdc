''' <summary>
''' Builds date-pattern objects from editor controls. C_Build_Daily_Pattern fills a C_DailyPattern
''' and C_Build_Monthly_Pattern fills a C_MonthlyPattern, each inside its constructor. The caller
''' then reads AnError, ErrorMsg and the built pattern through read-only properties. Check boxes are
''' read in TabIndex order, so a box's position in tab order decides which array slot it sets.
''' Validation problems are not displayed here; they are recorded in the pattern's ErrorMsg, and the
''' constructor exits early, leaving later fields unset.
''' </summary>
Public Class C_Build_Daily_Pattern

  ''' <summary>
  ''' The properties return this same instance, even when the constructor stopped early with an
  ''' error.
  ''' </summary>
  Private moDP As New C_DailyPattern

  ''' <summary>
  ''' DailyEveryNDays chooses between an interval pattern built from NDays and a days-of-week
  ''' pattern read from the check boxes in Grpbox. NDays is ignored in the second case.
  ''' </summary>
  Public Sub New(ByVal DailyEveryNDays As RadioButton, ByVal NDays As Decimal, ByVal Grpbox As GroupBox)

    'Daily pattern, EveryNDays
    If DailyEveryNDays.Checked Then
      moDP.EveryNDays = NDays
      moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.EveryNDays
    Else
      ' Sorting by TabIndex gives a fixed order regardless of the order in the Controls
      ' collection. The i-th box in tab order sets slot i.
      Dim QAllCheckBoxes = From chk As CheckBox In Grpbox.Controls.OfType(Of CheckBox)()
                           Order By chk.TabIndex

      'Let's use the checked check boxes to create the expense date pattern
      Dim CBox(6) As Boolean
      Dim CBoxCountChecked As Integer = 0
      ' CBox(6) has seven slots, 0 to 6, so the group is expected to hold at most seven boxes. If
      ' it holds fewer, the remaining slots stay False.
      For i = 0 To QAllCheckBoxes.Count - 1
        CBox(i) = QAllCheckBoxes.ElementAt(i).Checked
        If CBox(i) Then CBoxCountChecked += 1
      Next
      ' With nothing checked, TypeOfPattern and DaysOfWeek stay unset and only ErrorMsg is
      ' recorded.
      If CBoxCountChecked <= 0 Then
        moDP.ErrorMsg = "At least one 'Occurs on' day must be checked"
        Exit Sub
      Else
        moDP.DaysOfWeek = CBox
        moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek
      End If
    End If

  End Sub

  ''' <summary>
  ''' Same logic as the GroupBox overload, but the radio state arrives as a Boolean. TabDaily is
  ''' read only when DailyEveryNDays is False, so it may be omitted only for the interval pattern.
  ''' </summary>
  Public Sub New(ByVal DailyEveryNDays As Boolean, ByVal NDays As Decimal, Optional ByVal TabDaily As TabPage = Nothing)

    'Daily pattern, EveryNDays
    If DailyEveryNDays Then
      moDP.EveryNDays = NDays
      moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.EveryNDays
    Else
      Dim QAllCheckBoxes = From chk As CheckBox In TabDaily.Controls.OfType(Of CheckBox)()
                           Order By chk.TabIndex

      'Let's use the checked check boxes to create the expense date pattern
      Dim CBox(6) As Boolean
      Dim CBoxCountChecked As Integer = 0
      For i = 0 To QAllCheckBoxes.Count - 1
        CBox(i) = QAllCheckBoxes.ElementAt(i).Checked
        If CBox(i) Then CBoxCountChecked += 1
      Next
      If CBoxCountChecked <= 0 Then
        moDP.ErrorMsg = "At least one 'Occurs on' day must be checked"
        Exit Sub
      Else
        moDP.DaysOfWeek = CBox
        moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek
      End If
    End If

  End Sub

  Public ReadOnly Property AnError As Boolean
    Get
      Return moDP.AnError
    End Get
  End Property

  Public ReadOnly Property DailyPattern As C_DailyPattern
    Get
      Return moDP
    End Get
  End Property

  Public ReadOnly Property ErrorMsg As String
    Get
      Return moDP.ErrorMsg
    End Get
  End Property

End Class

''' <summary>
''' Each overload sets the pattern type, then NthValue, then the month progression. An error exits
''' before the later steps run.
''' </summary>
Public Class C_Build_Monthly_Pattern

  Private moMP As New C_MonthlyPattern

  Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As ListView,
                 ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox,
                 ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox,
                 ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal,
                 ByRef OccursGroup As GroupBox)

    Dim NthVal(0) As Integer
    Dim clsCBX As New C_ComboboxMethods, YearSelection As Integer

    'What type is it?
    If DayInTheMonth Then 'Expense is set on the nth day in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
      ' NthVal gets one entry per list item, each parsed from the item's Tag text. For example,
      ' items tagged "5" and "20" give {5, 20}. An empty list gives an empty array and sets no
      ' ErrorMsg.
      ReDim NthVal(MonthlyDayInMonth.Items.Count - 1)
      For i = 0 To MonthlyDayInMonth.Items.Count - 1
        NthVal(i) = Convert.ToInt32(MonthlyDayInMonth.Items(i).Tag.ToString)
      Next
      moMP.NthValue = NthVal
    ElseIf WorkdayInTheMonth Then 'Expense is set on the nth workday in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
      moMP.NthValue = NthVal
    Else 'Expense is set by day of the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWeekInMonth)
      moMP.NthValue = NthVal
      ' The day-of-week selection goes into OrdinalSelectionPattern, while NthValue holds the
      ' single week-in-month value.
      YearSelection = clsCBX.ComboboxItemTagAsInteger(MonthlyDayOfWeek)
      moMP.OrdinalSelectionPattern = YearSelection
    End If

    'Yearly progression
    If EveryMMonths Then
      ' The interval comes from MonthlyEveryMMonths. Otherwise the specific months come from the
      ' check boxes in OccursGroup.
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
      moMP.EveryMMonths = MonthlyEveryMMonths
    Else
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths

      Dim QAllCheckBoxes = From chk As CheckBox In OccursGroup.Controls.OfType(Of CheckBox)()
                           Order By chk.TabIndex

      'Let's use the checked check boxes to create the expense month pattern
      Dim CBoxCountChecked As Integer = 0
      ' This array has twelve slots, 0 to 11, filled in tab order. Months is assigned only when at
      ' least one box is checked.
      Dim CBox(11) As Boolean
      For i = 0 To QAllCheckBoxes.Count - 1
        CBox(i) = QAllCheckBoxes.ElementAt(i).Checked
        If CBox(i) Then CBoxCountChecked += 1
      Next
      If CBoxCountChecked <= 0 Then
        moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
        Exit Sub
      Else
        moMP.Months = CBox
      End If

    End If

  End Sub

  Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As GroupBox,
                 ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox,
                 ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox,
                 ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal,
                 ByRef OccursGroup As GroupBox)

    Dim NthVal(0) As Integer
    Dim clsA As New C_Arrays
    Dim clsCBX As New C_ComboboxMethods, YearSelection As Integer

    'What type is it?
    If DayInTheMonth Then 'Expense is set on the nth day in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
      ' A checked box at tab position i adds i + 1, except the last box, which adds 0. For
      ' example, with positions 0 and 4 and the last box checked, NthVal becomes {1, 5, 0}.
      Dim QCBoxes = From cBox In MonthlyDayInMonth.Controls.OfType(Of CheckBox)()
                    Order By cBox.TabIndex
      ' NthVal starts empty so only checked boxes add values. If it is still empty after the loop,
      ' no box was checked.
      ReDim NthVal(-1)
      For i = 0 To QCBoxes.Count - 1
        If QCBoxes.ElementAt(i).Checked Then
          If i = QCBoxes.Count - 1 Then
            Call clsA.AddIntegerToArray(NthVal, 0)
          Else
            Call clsA.AddIntegerToArray(NthVal, i + 1)
          End If
        End If
      Next
      ' On this error TypeOfPattern is already NthDay, but NthValue and the month progression stay
      ' unset.
      If NthVal.Count <= 0 Then
        moMP.ErrorMsg = "At least one 'Monthly pay periods end on the' day must be checked"
        Exit Sub
      Else
        moMP.NthValue = NthVal
      End If
    ElseIf WorkdayInTheMonth Then 'Expense is set on the nth workday in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
      moMP.NthValue = NthVal
    Else 'Expense is set by day of the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWeekInMonth)
      moMP.NthValue = NthVal
      YearSelection = clsCBX.ComboboxItemTagAsInteger(MonthlyDayOfWeek)
      moMP.OrdinalSelectionPattern = YearSelection
    End If

    'Yearly progression
    If EveryMMonths Then
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
      moMP.EveryMMonths = MonthlyEveryMMonths
    Else
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths

      Dim QAllCheckBoxes = From chk As CheckBox In OccursGroup.Controls.OfType(Of CheckBox)()
                           Order By chk.TabIndex

      'Let's use the checked check boxes to create the expense month pattern
      Dim CBoxCountChecked As Integer = 0
      Dim CBox(11) As Boolean
      For i = 0 To QAllCheckBoxes.Count - 1
        CBox(i) = QAllCheckBoxes.ElementAt(i).Checked
        If CBox(i) Then CBoxCountChecked += 1
      Next
      If CBoxCountChecked <= 0 Then
        moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
        Exit Sub
      Else
        moMP.Months = CBox
      End If

    End If

  End Sub

  ''' <summary>
  ''' Like the other overloads, except the nth day is a single combo box tag. NthValue therefore
  ''' holds exactly one entry in every branch.
  ''' </summary>
  Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As ComboBox,
                 ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox,
                 ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox,
                 ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal,
                 ByRef OccursGroup As GroupBox)

    Dim NthVal(0) As Integer
    Dim clsCBX As New C_ComboboxMethods, YearSelection As Integer

    'What type is it?
    If DayInTheMonth Then 'Income is funded on the nth day in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyDayInMonth)
      moMP.NthValue = NthVal
    ElseIf WorkdayInTheMonth Then 'Expense is set on the nth workday in the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
      moMP.NthValue = NthVal
    Else 'Expense is set by day of the month
      moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
      NthVal(0) = clsCBX.ComboboxItemTagAsInteger(MonthlyWeekInMonth)
      moMP.NthValue = NthVal
      YearSelection = clsCBX.ComboboxItemTagAsInteger(MonthlyDayOfWeek)
      moMP.OrdinalSelectionPattern = YearSelection
    End If

    'Yearly progression
    If EveryMMonths Then
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
      moMP.EveryMMonths = MonthlyEveryMMonths
    Else
      moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths

      Dim QAllCheckBoxes = From chk As CheckBox In OccursGroup.Controls.OfType(Of CheckBox)()
                           Order By chk.TabIndex

      'Let's use the checked check boxes to create the expense month pattern
      Dim CBoxCountChecked As Integer = 0
      Dim CBox(11) As Boolean
      For i = 0 To QAllCheckBoxes.Count - 1
        CBox(i) = QAllCheckBoxes.ElementAt(i).Checked
        If CBox(i) Then CBoxCountChecked += 1
      Next
      If CBoxCountChecked <= 0 Then
        moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
        Exit Sub
      Else
        moMP.Months = CBox
      End If

    End If

  End Sub

  ''' <summary>
  ''' Builds the pattern from FundedOn rather than from controls, so this constructor sets no
  ''' ErrorMsg.
  ''' </summary>
  Public Sub New(ByVal FundedOn As M_Enums.FundedOn)

    Dim NthVal() As Integer = New Integer(0) {}

    'One-time income. Always set on 1 or on the 15th. Create a monthly pattern
    'on 1 or 15 - one for each month (with the MonthlyProgression.EveryNMonths pattern).
    Select Case FundedOn
      Case M_Enums.FundedOn.First
        ' ColumnAdjustment is added to the base day. For example, with an adjustment of 0, Both
        ' gives {1, 15}, and with 2 it gives {3, 17}. Any other FundedOn value leaves NthVal as
        ' {0}.
        NthVal(0) = 1 + CInt(M_Members.LocalINIValues.ColumnAdjustment)
      Case M_Enums.FundedOn.Fifteenth
        NthVal(0) = 15 + CInt(M_Members.LocalINIValues.ColumnAdjustment)
      Case M_Enums.FundedOn.Both
        ReDim NthVal(1)
        NthVal(0) = 1 + CInt(M_Members.LocalINIValues.ColumnAdjustment)
        NthVal(1) = 15 + CInt(M_Members.LocalINIValues.ColumnAdjustment)
    End Select
    moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
    moMP.NthValue = NthVal
    ' EveryNMonths with an interval of 1 makes the day or days recur every month.
    moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
    moMP.EveryMMonths = 1

  End Sub

  ''' <summary>
  ''' Read this after construction, before using MonthlyPattern.
  ''' </summary>
  Public ReadOnly Property AnError As Boolean
    Get
      Return moMP.AnError
    End Get
  End Property

  Public ReadOnly Property ErrorMsg As String
    Get
      Return moMP.ErrorMsg
    End Get
  End Property

  Public ReadOnly Property MonthlyPattern As C_MonthlyPattern
    Get
      Return moMP
    End Get
  End Property

End Class
