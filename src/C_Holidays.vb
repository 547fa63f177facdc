''' <summary>
''' Keeps an in-memory list of C_Holiday items that is loaded from and saved to an XML file at the
''' path given to the constructor. The list is held sorted by each item's ListOrder. Add appends an
''' item with the next order number and re-sorts, and RemoveByKey renumbers the remaining items from
''' zero so the orders stay contiguous. Lookups by key go through the default IndexOf property and
''' ItemByKey, and Items hands out the live list itself.
''' </summary>
Public Class C_Holidays

	Private moHolidays As List(Of C_Holiday) = New List(Of C_Holiday)
	Private mtCollectionPath As String = String.Empty

	Public Sub New(CollectionPath As String)
		mtCollectionPath = CollectionPath
		If IO.File.Exists(mtCollectionPath) = True Then
			Dim oStreamReader As New IO.StreamReader(mtCollectionPath)
			Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moHolidays.GetType)
			Try ' ...the data in the file is valid.
				moHolidays = CType(oXmlSerializer.Deserialize(oStreamReader), List(Of C_Holiday))
			Catch ex As Exception ' ...invalid data in the file - just leave moHolidays as an empty collection
				IO.File.Copy(mtCollectionPath, mtCollectionPath & ".bad", True) ' ...kept aside for a later Save
			End Try
			oStreamReader.Close()
			oStreamReader.Dispose()
		End If
	End Sub

	Public Sub Add(NewItem As C_Holiday)
		' With three items holding orders 0, 1 and 2, the new one gets 3 and so sorts last.
		NewItem.ListOrder = moHolidays.Count
		If ItemByKey(NewItem.Key) IsNot Nothing Then		' ...a key made in the same second is bumped until unused
			Dim K As New C_Key
			K.PreviousKey = NewItem.Key
			Do
				K.IncrementKey()
			Loop While ItemByKey(K.Key) IsNot Nothing
			NewItem.Key = K.Key
		End If
		moHolidays.Add(NewItem)
		Call SortIntoListOrderSequence()
	End Sub

	Public Sub RemoveByKey(Key As String)
		Try
			' An unknown key gives index -1, RemoveAt throws, and the catch leaves the list
			' unchanged and not renumbered.
			moHolidays.RemoveAt(Me(Key))
			Call UpdateListOrder()
		Catch ex As Exception

		End Try
	End Sub

	Public Sub Save()
		IO.File.Delete(mtCollectionPath)
		Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
		Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moHolidays.GetType)
		oXmlSerializer.Serialize(oStreamWriter, moHolidays)
		oStreamWriter.Close()
		oStreamWriter.Dispose()
	End Sub

	Public Sub SortByListOrder()
		moHolidays.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
	End Sub

	Public ReadOnly Property Count As Integer
		Get
			Return moHolidays.Count
		End Get
	End Property

	Default Public ReadOnly Property IndexOf(Key As String) As Integer
		Get
			Return moHolidays.FindIndex(Function(x) x.Key = Key)
		End Get
	End Property

	Public Property Item(Index As Integer) As C_Holiday
		Get
			Try
				Return moHolidays(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(Value As C_Holiday)
			Try
				' Setting an item re-sorts by ListOrder, so afterwards the same index may hold a
				' different item.
				moHolidays(Index) = Value
				Call SortIntoListOrderSequence()
			Catch ex As Exception
			End Try
		End Set
	End Property

	Public ReadOnly Property ItemByKey(Key As String) As C_Holiday
		Get
			Try
				Return moHolidays.Find(Function(x) x.Key = Key)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property

	Public ReadOnly Property Items As List(Of C_Holiday)
		Get
			Return moHolidays
		End Get
	End Property

	Private Sub SortIntoListOrderSequence()
		moHolidays.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
	End Sub

	Private Sub UpdateListOrder()
		' Starts at -1 so the first item gets 0; after removing the middle of orders 0, 1 and 2,
		' the two that remain become 0 and 1.
		Dim liListOrder As Integer = -1
		For Each loItem As C_Holiday In moHolidays
			liListOrder += 1
			loItem.ListOrder = liListOrder
		Next
	End Sub


End Class
