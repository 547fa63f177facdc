' Keeps the weekly schedules of all incomes in one list, loaded from and saved to an XML file at
' the path given to the constructor. Add keeps the list sorted by income key and then by week
' start string. Lookups filter by income key and compare week starts as sort strings.
' SchedulesInDateRange turns one income's schedules into a table of daily hours. Save deletes the
' file and leaves none when no schedules remain.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_WeeklySchedules
  Private moWeeklySchedules As List(Of C_WeeklySchedule)
  Private mtCollectionPath As String

  Public Sub New(ByVal CollectionPath As String)
    MyBase.New()

    moWeeklySchedules = New List(Of C_WeeklySchedule)
    mtCollectionPath = String.Empty

    mtCollectionPath = CollectionPath

    If Not File.Exists(CollectionPath) Then Return
    Dim lbReader As New StreamReader(CollectionPath)
    Dim loXml As New XmlSerializer(moWeeklySchedules.GetType)

    Try
      moWeeklySchedules = loXml.Deserialize(lbReader)

    Catch ex As Exception
      ' An unreadable file is kept as a .bad copy, replacing any earlier one, and the collection
      ' stays empty; the next Save deletes the original.
      File.Copy(CollectionPath, CollectionPath & ".bad", True)
    End Try

    lbReader.Close()
    lbReader.Dispose()

  End Sub

  Public Sub Add(ByVal NewItem As C_WeeklySchedule)
    moWeeklySchedules.Add(NewItem)
    SortSchedules()

  End Sub

  ''' <summary>
  ''' Removes each schedule whose week starts on or before the Sunday that SwitchToDay picks for
  ''' Threshhold, less one week, and returns how many were removed.
  ''' </summary>
  Public Function RemoveBeforeDate(ByVal Threshhold As Date) As Integer
    Dim loCurrentSundayDate As New C_Date

    loCurrentSundayDate.BaseDate = Threshhold
    loCurrentSundayDate.SwitchToDay(DayOfWeek.Sunday, False)
    loCurrentSundayDate.AddWeeks(-1)

    Dim loSchedules As New List(Of C_WeeklySchedule)

    loSchedules = moWeeklySchedules.FindAll(Function(x)
                                              ' The comparison is between sort strings, so the
                                              ' cutoff follows their character order, and a
                                              ' schedule starting exactly on the cutoff is removed
                                              ' too.
                                              Return x.WeekStartSortDate <= loCurrentSundayDate.SortDateString

                                            End Function)

    ' Removes by key instead of by a saved index, because each removal shifts the positions of
    ' later items.
    For Each loSchedule As C_WeeklySchedule In loSchedules
      moWeeklySchedules.RemoveAt(IndexOf(loSchedule.Key))

    Next

    Return loSchedules.Count

  End Function

  ''' <summary>
  ''' Removes all schedules of the income; an unknown key removes nothing.
  ''' </summary>
  Public Sub RemoveByIncomeKey(ByVal IncomeKey As String)
    Dim loSchedules As New List(Of C_WeeklySchedule)

    loSchedules = moWeeklySchedules.FindAll(Function(x)
                                              Return x.IncomeKey = IncomeKey

                                            End Function)

    For Each loSchedule As C_WeeklySchedule In loSchedules
      moWeeklySchedules.RemoveAt(IndexOf(loSchedule.Key))

    Next

  End Sub

  Public Sub Save()
    ' The old file goes first. With no schedules left, nothing is written, and the constructor
    ' later treats the missing file as an empty collection.
    File.Delete(mtCollectionPath)

    If moWeeklySchedules.Count <= 0 Then Return
    Dim lbWriter As New StreamWriter(mtCollectionPath)
    Dim loXml As New XmlSerializer(moWeeklySchedules.GetType)

    loXml.Serialize(lbWriter, moWeeklySchedules)

    lbWriter.Close()
    lbWriter.Dispose()

  End Sub

  Public ReadOnly Property Count() As Integer
    Get
      Return moWeeklySchedules.Count

    End Get
  End Property

  Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
    Get
      Try
        Return _
          moWeeklySchedules.FindIndex(Function(x)
                                        Return x.Key = Key

                                      End Function)
      Catch ex As Exception
        Return -1

      End Try

    End Get
  End Property

  ''' <summary>
  ''' The returned index is a position among this income's schedules only, not in Items or Item. It
  ''' is -1 when the income has no schedules or no week matches.
  ''' </summary>
  Public ReadOnly Property IndexOfIncomeAndWeek(ByVal IncomeKey As String, ByVal WeekStartSortDate As String) As Integer
    Get
      Dim loSchedules As New List(Of C_WeeklySchedule)

      loSchedules = _
        moWeeklySchedules.FindAll(Function(x)
                                    Return x.IncomeKey = IncomeKey

                                  End Function)

      If loSchedules.Count <= 0 Then Return -1
      Return _
          loSchedules.FindIndex(Function(x)
                                  Return x.WeekStartSortDate = WeekStartSortDate

                                End Function)

    End Get
  End Property

  Public Property Item(ByVal Index As Integer) As C_WeeklySchedule
    Get
      Try
        Return moWeeklySchedules.Item(Index)

      Catch ex As Exception
        Return Nothing

      End Try

    End Get
    Set(ByVal Value As C_WeeklySchedule)
      Try
        ' Unlike Add, replacing an item does not re-sort, and an index out of range leaves the
        ' list unchanged.
        moWeeklySchedules.Item(Index) = Value

      Catch ex As Exception

      End Try

    End Set
  End Property

  Public ReadOnly Property ItemByIncomeAndWeek(ByVal IncomeKey As String, ByVal WeekStartSortDate As String) As C_WeeklySchedule
    Get
      Dim loSchedules As New List(Of C_WeeklySchedule)

      loSchedules = _
        moWeeklySchedules.FindAll(Function(x)
                                    Return x.IncomeKey = IncomeKey

                                  End Function)

      ' Returns Nothing when the income has no schedule with that week string.
      Return _
        loSchedules.Find(Function(x)
                           Return x.WeekStartSortDate = WeekStartSortDate

                         End Function)

    End Get
  End Property

  Public ReadOnly Property ItemByKey(ByVal Key As String) As C_WeeklySchedule
    Get
      Try
        Return _
          moWeeklySchedules.Find(Function(x)
                                   Return x.Key = Key

                                 End Function)
      Catch ex As Exception
        Return Nothing

      End Try

    End Get
  End Property

  Public ReadOnly Property Items() As List(Of C_WeeklySchedule)
    Get
      Return moWeeklySchedules

    End Get
  End Property

  ''' <summary>
  ''' Both dates are moved to a Sunday by SwitchToDay. The income's schedules whose week start
  ''' string falls between those two Sundays, inclusive, are kept. The result maps day sort strings
  ''' to C_Weeks_Hours entries.
  ''' </summary>
  Public ReadOnly Property SchedulesInDateRange(ByVal IncomeKey As String, ByVal FirstDate As Date, ByVal LastDate As Date) As Hashtable
    Get
      Dim loCurrentSundayDate As New C_Date
      Dim loLastSundayDate As New C_Date

      loCurrentSundayDate.BaseDate = FirstDate
      loCurrentSundayDate.SwitchToDay(DayOfWeek.Sunday, False)

      loLastSundayDate.BaseDate = LastDate
      loLastSundayDate.SwitchToDay(DayOfWeek.Sunday, False)

      Dim loSchedules As New List(Of C_WeeklySchedule)

      loSchedules = moWeeklySchedules.FindAll(Function(x)
                                                Return x.IncomeKey = IncomeKey

                                              End Function)

      loSchedules = loSchedules.FindAll(Function(x)
                                          Return x.WeekStartSortDate >= loCurrentSundayDate.SortDateString

                                        End Function)

      loSchedules = loSchedules.FindAll(Function(x)
                                          Return x.WeekStartSortDate <= loLastSundayDate.SortDateString

                                        End Function)

      Dim loHours As New Hashtable
      Dim loCurrentDate As New C_Date

      For Each loSchedule As C_WeeklySchedule In loSchedules
        ' Each schedule restarts the day counter at its own week start, and each hours entry takes
        ' the next day, so seven entries fill seven consecutive day keys. Hashtable.Add throws if
        ' a day key repeats, for example when two schedules of one income share a week start.
        loCurrentDate.SortDateString = loSchedule.WeekStartSortDate

        For Each loHour As C_Weeks_Hours In loSchedule.WeeksHours
          loHours.Add(loCurrentDate.SortDateString, loHour)
          loCurrentDate.AddDays(1)

        Next

      Next

      Return loHours

    End Get
  End Property

  ''' <summary>
  ''' Orders by income key and then by week start string, so each income's weeks sit together in
  ''' ascending string order.
  ''' </summary>
  Private Function SchedulesComparer(ByVal x As C_WeeklySchedule, ByVal y As C_WeeklySchedule) As Integer
    SchedulesComparer = x.IncomeKey.CompareTo(y.IncomeKey)

    If SchedulesComparer = 0 Then
      SchedulesComparer = x.WeekStartSortDate.CompareTo(y.WeekStartSortDate)

    End If

  End Function

  Private Sub SortSchedules()
    moWeeklySchedules.Sort(AddressOf SchedulesComparer)

  End Sub

End Class
