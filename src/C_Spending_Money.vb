' Holds one spending-money entry: a list of dated amount changes plus pay weekday, funding day,
' visibility flag and week count. Changes are kept in ascending order of their start-date sort
' string, and CurrentAmount scans that order backward to find the amount in effect on the
' application's current date. AddAmountChange assigns a unique key through C_Key before inserting
' and re-sorting. The list is serialized as AmtChg elements, while AmountChangeItems hands out the
' same list and is excluded from XML.
Imports System.Xml.Serialization

Public Class C_Spending_Money

  <XmlElement(ElementName:="AmtChg")>
  Public Property AmountChanges As List(Of C_Spending_Moneys_Change)
    Get
      Return moAmountChanges
    End Get
    Set(value As List(Of C_Spending_Moneys_Change))
      moAmountChanges = value
    End Set
  End Property

  Public ReadOnly Property CurrentAmount As Decimal
    Get
      Dim dCurrentAmount As Decimal = 0
      Dim oDtMethods As New C_DateMethods
      ' The current date is converted to the same sort-string form as StartDateSortString so the
      ' two can be compared as strings.
      Dim tDate1 As String = oDtMethods.ConvertToSortDate(M_Members.goCurrentDate.BaseDate)
      'I need to go through every amount change date until I hit one that is less than or equal to the current date.
      Dim oChange As C_Spending_Moneys_Change
      ' With exactly one change, its amount is returned even if it starts after the current date;
      ' with no changes the backward loop never runs and 0 is returned.
      Select Case moAmountChanges.Count
        Case 1
          oChange = moAmountChanges(0)
          dCurrentAmount = oChange.NewAmount
        Case Else
          ' Because the list is ascending, the first change found from the end that starts on or
          ' before today is the latest one in effect. Example: 50 starting in March and 75
          ' starting in June, with a current date in April: index 1 fails, index 0 matches, and 50
          ' is returned. If every change starts later, 0 is returned.
          For intX As Integer = moAmountChanges.Count - 1 To 0 Step -1
            oChange = moAmountChanges(intX)
            If oChange.StartDateSortString <= tDate1 Then
              dCurrentAmount = oChange.NewAmount
              Exit For
            End If
          Next
      End Select
      Return dCurrentAmount
    End Get
  End Property

  Public Property PayWeekday As DayOfWeek = DayOfWeek.Monday

  Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
  Public Property FundedOn As M_Enums.FundedOn
    Get
      Return meFundedOn
    End Get
    Set(value As M_Enums.FundedOn)
      meFundedOn = value
    End Set
  End Property

  Public ReadOnly Property FundedOnText As String
    Get
      Select Case meFundedOn
        Case M_Enums.FundedOn.First
          Return "1st"
        Case M_Enums.FundedOn.Fifteenth
          Return "15th"
        ' Any value other than First or Fifteenth is shown as both days.
        Case Else
          Return "1st & 15th"
      End Select
    End Get
  End Property

  Public Property Shown As Boolean = True

  Public Property Weeks As Decimal = 1

#Region " AmountChange Methods "
  ''' <summary>
  ''' Only AddAmountChange and the AmountChangeItem setter re-sort this list. A list assigned
  ''' through AmountChanges is used in the order given.
  ''' </summary>
  Private moAmountChanges As New List(Of C_Spending_Moneys_Change)
  Private Sub SortAmountChanges()
    moAmountChanges.Sort(Function(x, y) x.StartDateSortString.CompareTo(y.StartDateSortString))
  End Sub
  Public Sub AddAmountChange(AmountChange As C_Spending_Moneys_Change)
    ' When the key is already taken, a C_Key seeded with it is incremented until an unused key
    ' turns up. The incoming object's Key is then overwritten in place.
    If AmountChangeItemByKey(AmountChange.Key) IsNot Nothing Then
      'I need a unique key value and this one is taken.
      Dim oKey As New C_Key
      oKey.PreviousKey = AmountChange.Key
      Do
        oKey.IncrementKey()
        If AmountChangeItemByKey(oKey.Key) Is Nothing Then
          AmountChange.Key = oKey.Key
          Exit Do
        End If
      Loop
    End If
    moAmountChanges.Add(AmountChange)
    ' Re-sorting after each add keeps CurrentAmount's backward scan valid.
    SortAmountChanges()
  End Sub
  ''' <summary>
  ''' Out-of-range indexes are silently ignored.
  ''' </summary>
  Public Sub RemoveAtAmountChange(Index As Integer)
    Try
      moAmountChanges.RemoveAt(Index)
    Catch tEx As Exception
    End Try
  End Sub
  Public Sub RemoveAmountChange(AmountChange As C_Spending_Moneys_Change)
    Try
      moAmountChanges.Remove(AmountChange)
    Catch tEx As Exception
    End Try
  End Sub
  Public ReadOnly Property AmountChangeCount As Integer
    Get
      Return moAmountChanges.Count
    End Get
  End Property
  ''' <summary>
  ''' This is the default indexer, so obj(someDate) is True when any change starts on that date's
  ''' sort string. It can be checked before adding to avoid two changes on one day.
  ''' </summary>
  Default Public ReadOnly Property AmountChangeDateInUse(NewDate As Date) As Boolean
    Get
      Dim oDtMethods As New C_DateMethods
      Dim tDateString As String = oDtMethods.ConvertToSortDate(NewDate)
      Return moAmountChanges.Exists(Function(x) x.StartDateSortString = tDateString)
    End Get
  End Property
  ''' <summary>
  ''' Returns -1 when no change has the key.
  ''' </summary>
  Public ReadOnly Property AmountChangeIndexOf(Key As String) As Integer
    Get
      Return moAmountChanges.FindIndex(Function(x) x.Key = Key)
    End Get
  End Property
  ''' <summary>
  ''' The getter returns Nothing for a bad index. The setter re-sorts after replacing, so the new
  ''' item may end up at a different index.
  ''' </summary>
  Public Property AmountChangeItem(Index As Integer) As C_Spending_Moneys_Change
    Get
      Try
        Return moAmountChanges(Index)
      Catch tEx As Exception
        Return Nothing
      End Try
    End Get
    Set(value As C_Spending_Moneys_Change)
      Try
        moAmountChanges(Index) = value
        SortAmountChanges()
      Catch tEx As Exception
      End Try
    End Set
  End Property
  Public ReadOnly Property AmountChangeItemByKey(Key As String) As C_Spending_Moneys_Change
    Get
      Try
        Return moAmountChanges.Find(Function(x) x.Key = Key)
      Catch tEx As Exception
        Return Nothing
      End Try
    End Get
  End Property
  <XmlIgnore()>
  Public ReadOnly Property AmountChangeItems As List(Of C_Spending_Moneys_Change)
    Get
      Return moAmountChanges
    End Get
  End Property
#End Region

End Class
