' Keeps the list of C_Income records in memory and stores it as XML at the path given to the
' constructor. The constructor loads that file if it exists. Add and the Item setter keep the list
' sorted by ListOrder, and RemoveByKey renumbers ListOrder after a removal. Changes reach the file
' only when Save is called. Removing an hourly income also removes its C_WeeklySchedules entries
' and saves that file at once.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Incomes
  Private moIncomes As List(Of C_Income)
  Private mtIncomePath As String

  Public Sub New(ByVal IncomePath As String)
    MyBase.New()

    ' Starts empty, so a missing file or a failed load still leaves a usable, empty collection.
    moIncomes = New List(Of C_Income)
    mtIncomePath = String.Empty

    mtIncomePath = IncomePath

    If Not File.Exists(mtIncomePath) Then Return
    Dim lbReader As New StreamReader(mtIncomePath)
    Dim loXml As New XmlSerializer(moIncomes.GetType)

    Try
      moIncomes = loXml.Deserialize(lbReader)

    Catch ex As Exception
      ' An unreadable file is copied beside itself with a .bad suffix, replacing any earlier copy,
      ' and the collection keeps the empty list; the next Save overwrites the original.
      File.Copy(mtIncomePath, mtIncomePath & ".bad", True)
    End Try

    lbReader.Close()
    lbReader.Dispose()

  End Sub

  Public Sub Add(ByVal NewItem As C_Income)
    ' Setting ListOrder to the old count puts the new item last; with three items ordered 0 to 2,
    ' the new one gets 3.
    NewItem.ListOrder = moIncomes.Count
    moIncomes.Add(NewItem)
    SortIntoListOrderSequence()

  End Sub

  ''' <summary>
  ''' Key must name an existing income, since IndexOf gives -1 otherwise. The list is not re-sorted
  ''' here, so call SortByListOrder after changing orders.
  ''' </summary>
  Public Sub ChangeListOrderAndHidden(ByVal Key As String, ByVal ListOrder As Integer, ByVal Shown As String)
    Dim llIndex As Integer = IndexOf(Key)

    moIncomes.Item(llIndex).ListOrder = ListOrder

    ' Only the exact string Yes shows the income; any other value, including Nothing, hides it.
    If Shown = "Yes" Then
      moIncomes.Item(llIndex).Shown = True

    Else
      moIncomes.Item(llIndex).Shown = False

    End If

  End Sub

  ''' <summary>
  ''' Clears the holiday from both holiday assignments each income keeps, through RemoveHoliday and
  ''' RemoveUnpaidHoliday.
  ''' </summary>
  Public Sub DeleteHoliday(ByVal HolidayKey As String)
    For Each loIncome As C_Income In moIncomes
      loIncome.RemoveHoliday(HolidayKey)
      loIncome.RemoveUnpaidHoliday(HolidayKey)

    Next

  End Sub

  Public Sub RemoveByKey(ByVal IncomeKey As String)
    Dim loWeeklySchedules As C_WeeklySchedules

    ' Hourly incomes have weekly schedules in a separate file, so those schedules are removed and
    ' that file is saved before the income itself is dropped.
    If ItemByKey(IncomeKey).TypeOfIncome = M_Enums.IncomeType.Hourly Then
      loWeeklySchedules = New C_WeeklySchedules(M_Members.gtAPP_Weekly_Schedule_Path)
      loWeeklySchedules.RemoveByIncomeKey(IncomeKey)
      loWeeklySchedules.Save()

    End If

    moIncomes.RemoveAt(IndexOf(IncomeKey))
    ' Renumbers the remaining incomes from 0 in list order to close the gap; orders 0,1,2,3 with
    ' the second removed become 0,1,2.
    UpdateListOrder()

  End Sub

  Public Sub Save()
    ' The file is rewritten from scratch each time, even when the list is empty.
    File.Delete(mtIncomePath)

    Dim lbWriter As New StreamWriter(mtIncomePath)
    Dim loXml As New XmlSerializer(moIncomes.GetType)

    loXml.Serialize(lbWriter, moIncomes)

    lbWriter.Close()
    lbWriter.Dispose()

  End Sub

  Public Sub SortByListOrder()
    SortIntoListOrderSequence()

  End Sub

  ''' <summary>
  ''' Counts incomes, not assignments: each income that has the holiday adds one.
  ''' </summary>
  Public ReadOnly Property CountOfHoliday(ByVal HolidayKey As String) As Integer
    Get
      CountOfHoliday = 0

      For Each loIncome As C_Income In moIncomes
        If loIncome.HolidayAssigned(HolidayKey) Then
          CountOfHoliday += 1

        End If

      Next

    End Get
  End Property

  Public ReadOnly Property CountOfShown() As Integer
    Get
      Return moIncomes.FindAll(Function(x)
                                 Return x.Shown

                               End Function).Count

    End Get
  End Property

  Public ReadOnly Property Count() As Integer
    Get
      Count = moIncomes.Count

    End Get
  End Property

  Public ReadOnly Property HourlyKeys() As List(Of String)
    Get
      Dim loIncomes As New List(Of C_Income)

      loIncomes = _
        moIncomes.FindAll(Function(x)
                            Return x.TypeOfIncome = M_Enums.IncomeType.Hourly

                          End Function)

      Dim laKeys As New List(Of String)

      For Each loIncome As C_Income In loIncomes
        laKeys.Add(loIncome.Key)

      Next

      Return laKeys

    End Get
  End Property

  Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
    Get
      ' Returns -1 when no income has the key.
      Return moIncomes.FindIndex(Function(x)
                                   Return x.Key = Key

                                 End Function)

    End Get
  End Property

  ''' <summary>
  ''' The getter returns Nothing for an index out of range. The setter re-sorts by ListOrder after
  ''' replacing, so the new item can end up at another index. A failed assignment leaves the list
  ''' unchanged.
  ''' </summary>
  Public Property Item(ByVal Index As Integer) As C_Income
    Get
      Try
        Return moIncomes.Item(Index)

      Catch ex As Exception
        Return Nothing

      End Try

    End Get
    Set(ByVal Value As C_Income)
      Try
        moIncomes.Item(Index) = Value
        SortIntoListOrderSequence()

      Catch ex As Exception

      End Try

    End Set
  End Property

  Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Income
    Get
      Try
        Return _
          moIncomes.Find(Function(x)
                           Return x.Key = Key

                         End Function)

      Catch ex As Exception
        Return Nothing

      End Try

    End Get
  End Property

  Public ReadOnly Property Items() As List(Of C_Income)
    Get
      ' Returns the list itself, so changes made through it skip the sorting and renumbering done
      ' here.
      Return moIncomes

    End Get
  End Property

  Public ReadOnly Property UnpredictableKeys() As List(Of String)
    Get
      Dim loIncomes As New List(Of C_Income)

      loIncomes = _
        moIncomes.FindAll(Function(x)
                            Return x.TypeOfPattern = M_Enums.PatternType.Unpredictable

                          End Function)

      Dim laKeys As New List(Of String)

      For Each loIncome As C_Income In loIncomes
        laKeys.Add(loIncome.Key)

      Next

      Return laKeys

    End Get
  End Property

  ''' <summary>
  ''' Orders by ListOrder alone; List.Sort is not stable, so incomes that share a ListOrder can swap
  ''' places.
  ''' </summary>
  Private Sub SortIntoListOrderSequence()
    moIncomes.Sort(Function(x, y)
                     Return x.ListOrder.CompareTo(y.ListOrder)

                   End Function)

  End Sub

  Private Sub UpdateListOrder()
    ' Starts at -1 so the first income gets 0.
    Dim llOrder As Integer = -1

    For Each loIncome As C_Income In moIncomes
      llOrder += 1
      loIncome.ListOrder = llOrder

    Next

  End Sub

End Class
