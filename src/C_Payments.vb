' Loads, edits and saves a list of C_Payment objects kept in one XML file at the path given to the
' constructor. The constructor deserializes the file if it exists and remaps two retired
' projection groups. Callers then change the list through Add, Item or the live Items list, and
' Save rewrites the whole file. Lookups filter by key, object key, outgo category or projection
' group, and Sort reorders the list in place.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Payments

	Private moPayments As List(Of C_Payment)
	Private moTemp As List(Of C_Payment)
  Private mtCollectionPath As String

  Public Sub New(ByVal CollectionPath As String)
    moPayments = New List(Of C_Payment)
    moTemp = New List(Of C_Payment)
    mtCollectionPath = String.Empty
    mtCollectionPath = CollectionPath
    'See if collection xml file is in app data folder, if so, import it.
    If IO.File.Exists(CollectionPath) Then
      ' If deserialization fails, the error is swallowed and the collection starts empty. A later
      ' Save of that empty collection then deletes the file, so it is copied aside first.
      Dim loStreamReader As New IO.StreamReader(CollectionPath)
      Dim loSerializer As New XmlSerializer(GetType(List(Of C_Payment)))
      Try
        moTemp = CType(loSerializer.Deserialize(loStreamReader), List(Of C_Payment))
      Catch ex As Exception
        IO.File.Copy(CollectionPath, CollectionPath & ".bad", True)
      End Try
      loStreamReader.Close()
      loStreamReader.Dispose()
    End If
    'Need to convert spending money and special focus to new projection
    'group numbers in order to repair projection groups
    'This can be removed in the future upon our assumption that all users have 
    'gone through this change already.
    For Each loItem As C_Payment In moTemp
      If loItem.ProjGroup = M_Enums.ProjectionGroup.SpendingMoney Then
        loItem.ProjGroup = M_Enums.ProjectionGroup.Allowance
      ElseIf loItem.ProjGroup = M_Enums.ProjectionGroup.SpecialFocusSetAsides Then
        loItem.ProjGroup = M_Enums.ProjectionGroup.SinkingFundSetAsides
      End If
      moPayments.Add(loItem)
    Next
    moTemp.Clear()
  End Sub

  Public Sub Add(ByVal NewItem As C_Payment)
    ' A duplicate key is resolved by stepping C_Key forward from the clashing key until ItemByKey
    ' finds no match. The caller's object has its Key changed.
    If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
      Dim loKey As New C_Key
			loKey.PreviousKey = NewItem.Key
      Do
				loKey.IncrementKey()
      Loop While Me.ItemByKey(loKey.Key) IsNot Nothing
      NewItem.Key = loKey.Key
    End If
    moPayments.Add(NewItem)
  End Sub

  Public Sub Save()
    ' The file is deleted before writing. File.Delete does not throw when the file is absent, and
    ' an empty collection leaves no file, which the constructor later reads as an empty list.
    IO.File.Delete(mtCollectionPath)
    If moPayments.Count > 0 Then
      Dim loStreamWriter As New IO.StreamWriter(mtCollectionPath)
      Dim loSerializer As New XmlSerializer(moPayments.GetType)
      loSerializer.Serialize(loStreamWriter, moPayments)
      loStreamWriter.Close()
      loStreamWriter.Dispose()
    End If
  End Sub

  Public Sub Sort()
    ' Sorts in two passes. Each pass builds parallel name and key arrays, sorts them together with
    ' C_String_Sort_ASC, then rebuilds the list by looking up each key. The due-date pass runs
    ' last, so due date is the primary order of the result.
    If moPayments.Count >= 2 Then
			Dim loMethods As New C_Arrays
			Dim laNames() As String = {}
			Dim laKeys() As String = {}
      Dim loItem As New C_Payment
      For Each loItem In moPayments
        loMethods.AddStringToArray(laNames, loItem.Name.ToLower)
        loMethods.AddStringToArray(laKeys, loItem.Key)
      Next
			Dim loSort As New C_String_Sort_ASC
			loSort.Sort(laNames, laKeys, True)
			moTemp = New List(Of C_Payment)
			For Each loItem In moPayments
				moTemp.Add(loItem)
			Next
      moPayments.Clear()
      For Each lt_Key As String In laKeys
        ' Keys must be unique for this rebuild to keep every item, since Find returns the first
        ' payment with a matching key.
        loItem = moTemp.Find(Function(x) x.Key = lt_Key)
        moPayments.Add(loItem)
      Next
      moTemp.Clear()

			' Sort by Due Date
			laNames = {}
			laKeys = {}
			For Each loItem In moPayments
				loMethods.AddStringToArray(laNames, loItem.DueDateSortDate)
				loMethods.AddStringToArray(laKeys, loItem.Key)
			Next
			loSort.Sort(laNames, laKeys, True)
			moTemp = New List(Of C_Payment)
			For Each loItem In moPayments
				moTemp.Add(loItem)
			Next
			moPayments.Clear()
			For Each lt_Key As String In laKeys
				loItem = moTemp.Find(Function(x) x.Key = lt_Key)
				moPayments.Add(loItem)
			Next
			moTemp.Clear()
		End If
  End Sub

  Public ReadOnly Property Count As Integer
    Get
    Return moPayments.Count
    End Get
  End Property

  Public ReadOnly Property CreditCardStatementPaid(ByVal CreditCardKey As String, _
                                                   ByVal StatementClosingSortDate As String) As Boolean
    Get
      Dim loPayments As New List(Of C_Payment)
      ' Returns True when any payment in the CreditCardPayments group belongs to the given card
      ' key and records exactly the given statement closing string.
      Return moPayments.FindAll( _
                 Function(x) x.ProjGroup = M_Enums.ProjectionGroup.CreditCardPayments). _
                 FindAll(Function(x) x.ObjectKey = CreditCardKey). _
                 FindAll(Function(x) x.LastStatementSortDate = StatementClosingSortDate).Count > 0
    End Get
  End Property

  Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
    Get
      Try
        ' FindIndex already returns -1 when nothing matches; the Catch also returns -1 if an
        ' exception occurs.
        Return moPayments.FindIndex(Function(x) x.Key = Key)
      Catch ex As Exception
        Return -1
      End Try
    End Get
  End Property

  Public ReadOnly Property IndexOfObjectKey(ByVal ObjectKey As String) As Integer
    Get
      Try
        Return moPayments.FindIndex(Function(x) x.ObjectKey = ObjectKey)
      Catch ex As Exception
        Return -1
      End Try
    End Get
  End Property

  Public Property Item(ByVal Index As Integer) As C_Payment
    Get
      Try
        ' An out-of-range index returns Nothing instead of throwing, and the setter below silently
        ' ignores one.
        Return moPayments.Item(Index)
      Catch ex As Exception
        Return Nothing
      End Try
    End Get
    Set(ByVal Value As C_Payment)
      Try
        moPayments.Item(Index) = Value
      Catch ex As Exception
      End Try
    End Set
  End Property

  Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Payment
    Get
      Try
        ' Find returns Nothing when no key matches, and Add relies on this to detect unused keys.
        Return moPayments.Find(Function(x) x.Key = Key)
      Catch ex As Exception
        Return Nothing
      End Try
    End Get
  End Property

  Public ReadOnly Property ItemsByObjectKey(ByVal ObjectKey As String) As List(Of C_Payment)
    Get
      Try
        ' FindAll returns an empty list, not Nothing, when no payment matches.
        Return moPayments.FindAll(Function(x) x.ObjectKey = ObjectKey)
      Catch ex As Exception
        Return Nothing
      End Try
    End Get
  End Property

  Public ReadOnly Property ItemsByOutgoCategory(ByVal CategoryKey As String) As List(Of C_Payment)
    Get
      Dim loList As New List(Of C_Payment)
      Return moPayments.FindAll(Function(x) x.OutgoCategoryKey = CategoryKey)
    End Get
  End Property

  Public ReadOnly Property ItemsByProjectionGroup(ByVal Group As M_Enums.ProjectionGroup,
                                                  Optional ObjectKey As String = "") As List(Of C_Payment)
    Get
      Dim loList As New List(Of C_Payment)
      loList = moPayments.FindAll(Function(x) x.ProjGroup = Group)
      ' An empty ObjectKey, which is the default, skips the second filter and returns the whole
      ' group.
      If ObjectKey.Length > 0 Then
        Return loList.FindAll(Function(x) x.ObjectKey = ObjectKey)
      Else
        Return loList
      End If
    End Get
  End Property

  Public ReadOnly Property Items As List(Of C_Payment)
    Get
      ' The live list is returned, so changes made through it go straight into what Save writes.
      Return moPayments
    End Get
  End Property


End Class
