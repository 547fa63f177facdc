' Keeps the register's entries in a list loaded from and saved to an XML file. Add gives each
' entry a unique key and a ListOrder equal to its position at insertion. Save sorts by entry date,
' breaking ties by ListOrder, before rewriting the file, so entries added together on one date
' keep their order. Date filters compare the entries' sort-date strings rather than Date values,
' and changes such as RemoveByDate stay in memory until Save is called.
Option Strict On
Option Explicit On


Imports System.Xml.Serialization

Public Class C_Transaction_Register_Entries

  ''' <summary>
  ''' Replaced by the deserialized list when the file loads; an unreadable file leaves it empty
  ''' after the copy to .bad is made.
  ''' </summary>
  Private moNonCheckEntries As New List(Of C_Transaction_Register_Entry)
  Private mtCollectionPath As String = String.Empty

  '**********************************************************************************************
  '* Method:   New
  '**********************************************************************************************
  Public Sub New(ByVal CollectionPath As String)
    mtCollectionPath = CollectionPath
    If IO.File.Exists(CollectionPath) Then
      ' Create a new file stream for reading the XML file
      Dim lhFs As New System.IO.StreamReader(CollectionPath)

      Dim lhXml As New XmlSerializer(moNonCheckEntries.GetType)
      Try
        moNonCheckEntries = CType(lhXml.Deserialize(lhFs), List(Of C_Transaction_Register_Entry))
      Catch lhEx As Exception
        'Keep the unreadable file aside, so a later Save does not lose it
        IO.File.Copy(CollectionPath, CollectionPath & ".bad", True)
      End Try
      lhFs.Close()
      lhFs.Dispose()
    End If
  End Sub

#Region "Public Methods"

  '**********************************************************************************************
  '* Function: Add
  '**********************************************************************************************
  Public Sub Add(ByVal NewItem As C_Transaction_Register_Entry)
    ' Unlike the credit card collection, the clashing key is always handed to PreviousKey.
    ' IncrementKey then steps until no entry has the candidate key, and the entry's Key is
    ' overwritten.
    If Not ItemByKey(NewItem.Key) Is Nothing Then
      Dim loKey As New C_Key
      'Key already exists, assign new key.
      loKey.PreviousKey = NewItem.Key
      While Not ItemByKey(loKey.Key) Is Nothing
        loKey.IncrementKey()
      End While
      NewItem.Key = loKey.Key
    End If
    ' ListOrder is the count before appending, so entries added one after another get rising
    ' values. For example, a deposit, its Move to Unallocated and its savings moves, all on one
    ' date, stay in that order after Save sorts.
    NewItem.ListOrder = moNonCheckEntries.Count
    moNonCheckEntries.Add(NewItem)
  End Sub

  '**********************************************************************************************
  '* Function: RemoveByDate
  '* Removes all transactions older than a threshold date.
  '* Does NOT add the difference to Cushion Pocket.
  '**********************************************************************************************
  Public Function RemoveByDate(ThresholdDate As Date) As Integer
    Dim ltOriginalFiscalYearSortDate As String
    Dim loDateMethods As New C_DateMethods

    ' The threshold is converted by the C_DateMethods default member into the same sort-string
    ' form as EntryDateSortDate, and the comparison below is made on those strings.
    ltOriginalFiscalYearSortDate = loDateMethods(ThresholdDate)
    loDateMethods = Nothing

    'Create the oldmoEntry list
    Dim loOldEntries As New List(Of C_Transaction_Register_Entry)
    ' The old entries are collected first so that the loop below walks this separate list while
    ' removing from the main one; removing during a For Each over the main list would throw.
    loOldEntries = moNonCheckEntries.FindAll(Function(x) x.EntryDateSortDate < ltOriginalFiscalYearSortDate)

    Dim liOldTransCount As Integer = 0
    'remove the older transactions
    For Each loEntry As C_Transaction_Register_Entry In loOldEntries
      ' Only cleared entries are removed; an old entry without a clear date stays, and the
      ' returned count covers removed entries only. The file is not touched until Save.
      If loEntry.HasDateCleared Then
        moNonCheckEntries.Remove(loEntry)
        liOldTransCount += 1
      End If
    Next
    Return liOldTransCount
  End Function

  '**********************************************************************************************
  '* Method:   Save
  '**********************************************************************************************
  Public Sub Save()
    ' Sorting here also reorders the list returned by Items.
    moNonCheckEntries.Sort(AddressOf Comparer)

    ' Deleting first means an empty list leaves no file, and the next load starts empty.
    IO.File.Delete(mtCollectionPath)
    If moNonCheckEntries.Count > 0 Then
      Dim lhFs As New IO.StreamWriter(mtCollectionPath)
      Dim lhXml As New XmlSerializer(moNonCheckEntries.GetType)
      lhXml.Serialize(lhFs, moNonCheckEntries)
      lhFs.Close()
      lhFs.Dispose()
    End If
  End Sub

#End Region

#Region "Public Properties"
  '**********************************************************************************************
  '* Property: Count
  '**********************************************************************************************
  Public ReadOnly Property Count() As Integer
    Get
      Return moNonCheckEntries.Count
    End Get
  End Property

  '**********************************************************************************************
  '* Property: IndexOf
  '**********************************************************************************************
  Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
    Get
      Try
        ' As the default property this lets callers write entries(key) to get an index; FindIndex
        ' gives -1 for a missing key.
        Return moNonCheckEntries.FindIndex(Function(x) x.Key = Key)
      Catch
        Return -1
      End Try
    End Get
  End Property

  '**********************************************************************************************
  '* Property: Item
  '**********************************************************************************************
  Public Property Item(ByVal Index As Integer) As C_Transaction_Register_Entry
    Get
      Try
        Return moNonCheckEntries(Index)
      Catch
        'Index out of range
        Return Nothing
      End Try
    End Get
    Set(value As C_Transaction_Register_Entry)
      Try
        ' Out-of-range writes are dropped without an error.
        moNonCheckEntries(Index) = value
      Catch
        'Index out of range
      End Try
    End Set
  End Property

  '**********************************************************************************************
  '* Property: ItemByKey
  '**********************************************************************************************
  Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Transaction_Register_Entry
    Get
      Try
        Return moNonCheckEntries.Find(Function(x) x.Key = Key)
      Catch
        'Key not found
        Return Nothing
      End Try
    End Get
  End Property

  '**********************************************************************************************
  '* Property: ItemsSinceDate
  '* Returns all entries on or after a given date.
  '**********************************************************************************************
  Public ReadOnly Property ItemsSinceDate(SinceDate As C_Date) As List(Of C_Transaction_Register_Entry)
    Get
      ' On or after is decided by comparing sort-date strings as text, so the result follows date
      ' order only insofar as those strings sort that way.
      Return moNonCheckEntries.FindAll(Function(x) x.EntryDateSortDate >= SinceDate.SortDateString)
    End Get
  End Property

  '**********************************************************************************************
  '* Property: Items
  '**********************************************************************************************
  Public ReadOnly Property Items() As List(Of C_Transaction_Register_Entry)
    Get
      ' This is the stored list, not a copy; additions made through it get no key check or
      ' ListOrder.
      Return moNonCheckEntries
    End Get
  End Property

  '**********************************************************************************************
  '* Property: UnclearedItems
  '* Returns all entries that have not yet been cleared.
  '**********************************************************************************************
  Public ReadOnly Property UnclearedItems As List(Of C_Transaction_Register_Entry)
    Get
      ' Uncleared means the cleared sort string is not exactly eight characters long, which
      ' includes an empty one.
      Return moNonCheckEntries.FindAll(Function(x) x.HasDateCleared = False)
    End Get
  End Property

  '**********************************************************************************************
  '* Property: StatementDates
  '* Returnds the distinct list of statement dates, in ascending order.
  '**********************************************************************************************
  Public ReadOnly Property StatementDates As List(Of String)
    Get
      Dim lshSortedList As New List(Of String)
      ' Distinct sort strings are gathered first and sorted as text. Each is then turned back into
      ' a Date by BuildDate and into a string by CStr, which follows the current culture. Three
      ' entries sharing two statement dates yield two strings.
      For Each lshEntry As C_Transaction_Register_Entry In moNonCheckEntries
        If lshEntry.HasStatementDate = True Then
          If lshSortedList.Contains(lshEntry.StatementDateSortDate) = False Then
            lshSortedList.Add(lshEntry.StatementDateSortDate)
          End If
        End If
      Next
      lshSortedList.Sort()
      Dim lshReturnList As New List(Of String)
      Dim oDateMethods As New C_DateMethods
      For Each lsh In lshSortedList
        lshReturnList.Add(CStr(oDateMethods.BuildDate(lsh)))
      Next
      Return lshReturnList
    End Get
  End Property

  '**********************************************************************************************
  '* Property: StatementDatesDescending
  '* Returnds the distinct list of statement dates, in descending order.
  '**********************************************************************************************
  Public ReadOnly Property StatementDatesDescending As List(Of String)
    Get
      Dim lshSortedList As New List(Of String)
      For Each lshEntry As C_Transaction_Register_Entry In moNonCheckEntries
        If lshEntry.HasStatementDate = True Then
          If lshSortedList.Contains(lshEntry.StatementDateSortDate) = False Then
            lshSortedList.Add(lshEntry.StatementDateSortDate)
          End If
        End If
      Next
      lshSortedList.Sort()
      Dim lshReturnList As New List(Of String)
      Dim oDateMethods As New C_DateMethods
      ' Uses the same collection and sort as StatementDates, read from the end so the highest sort
      ' string comes first.
      For liCount As Integer = lshSortedList.Count - 1 To 0 Step -1
        lshReturnList.Add(CStr(oDateMethods.BuildDate(lshSortedList(liCount))))
      Next
      Return lshReturnList
    End Get
  End Property

  '**********************************************************************************************
  '* Function: Comparer
  '**********************************************************************************************
  Private Function Comparer(ByVal x As C_Transaction_Register_Entry, ByVal y As C_Transaction_Register_Entry) As Integer
    ' Orders by entry-date sort string, then by ListOrder, so two entries on the same date keep
    ' insertion order. List.Sort is not stable, so this tie-break is what holds them in place.
    Dim liResult As Integer = x.EntryDateSortDate.CompareTo(y.EntryDateSortDate)
    If liResult = 0 Then
      liResult = x.ListOrder.CompareTo(y.ListOrder)
    End If
    Return liResult
  End Function

#End Region
End Class
