''' <summary>
''' Keeps a list of outgo categories that is loaded from and saved to an XML file. The list is held
''' sorted by ListOrder: Add appends at the end, and RemoveByKey renumbers from zero. Besides the
''' stored items, ItemByKey answers for two fixed keys, "0" for interest and "1" for fees. For these
''' it builds a new category on each call and does not add it to the list. A file that fails to
''' deserialize leaves the list empty, and Save with an empty list leaves no file.
''' </summary>
Public Class C_Outgo_Categorys
	Private moOutgoCategories As New List(Of C_Outgo_Category)
	Private mtCollectionPath As String = String.Empty
	Private mtInterestKey As String = "0"	' ...this is the hard coded, nonexistent Interest key
	Private mtFeesKey As String = "1"		' ...this is the hard coded, nonexistent extra charges (fees) key

	Public Sub New(CollectionPath As String)
		mtCollectionPath = CollectionPath
		If IO.File.Exists(CollectionPath) = True Then
			Dim oStreamReader As New IO.StreamReader(CollectionPath)
			Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moOutgoCategories.GetType)
			Try ' ...the data in the file is valid.
				moOutgoCategories = CType(oXmlSerializer.Deserialize(oStreamReader), List(Of C_Outgo_Category))
			Catch ex As Exception ' ...invalid data in the file - just leave moOutgoCategories as an empty collection
			End Try
			oStreamReader.Close()
			oStreamReader.Dispose()
		End If
	End Sub

	Public Sub Add(NewItem As C_Outgo_Category)
		NewItem.ListOrder = moOutgoCategories.Count
		If ItemByKey(NewItem.Key) IsNot Nothing Then		' ...best be sure that the new item has a unique key
			' The new key is found by stepping a C_Key on from the clashing key until ItemByKey
			' finds nothing, and that lookup also counts the fixed keys "0" and "1" as taken.
			Dim K As New C_Key
			K.PreviousKey = NewItem.Key
			Do
				K.IncrementKey()
			Loop While ItemByKey(K.Key) IsNot Nothing
			NewItem.Key = K.Key
		End If
		moOutgoCategories.Add(NewItem)
		Call SortIntoListOrderSequence()
	End Sub

	Public Function DupName(Name As String) As Boolean
		' Both names are lower-cased, so the match ignores case; the fixed interest and fees names
		' are not in the list and are never matched.
		Return moOutgoCategories.Exists(Function(x) x.Name.ToLower = Name.ToLower)
	End Function

	Public Sub RemoveByKey(Key As String)
		Try
			' An unknown key gives -1 from IndexOf, RemoveAt then throws, and the catch leaves the
			' list unchanged.
			moOutgoCategories.RemoveAt(Me(Key))
			Call UpdateListOrder()
		Catch ex As Exception
		End Try
	End Sub

	Private Sub UpdateListOrder()
		' Starts at -1 so the first item gets 0; after removing the first of orders 0, 1 and 2,
		' the remaining two become 0 and 1.
		Dim liListOrder As Integer = -1
		For Each loItem As C_Outgo_Category In moOutgoCategories
			liListOrder += 1
			loItem.ListOrder = liListOrder
		Next
	End Sub

	Public Sub Save()
		IO.File.Delete(mtCollectionPath)
		If moOutgoCategories.Count > 0 Then
			Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
			Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moOutgoCategories.GetType)
			oXmlSerializer.Serialize(oStreamWriter, moOutgoCategories)
			oStreamWriter.Close()
			oStreamWriter.Dispose()
		End If
	End Sub

	Public Sub SortByListOrder()
		moOutgoCategories.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
	End Sub

	Public ReadOnly Property Count As Integer
		Get
			Return moOutgoCategories.Count
		End Get
	End Property

	Public ReadOnly Property FeesKey As String
		Get
			Return mtFeesKey
		End Get
	End Property

	Default Public ReadOnly Property IndexOf(Key As String) As Integer
		Get
			Try
				Return moOutgoCategories.FindIndex(Function(x) x.Key = Key)
			Catch ex As Exception
				Return -1
			End Try
		End Get
	End Property

	Public ReadOnly Property InterestKey As String
        Get
            Return mtInterestKey
        End Get
    End Property

	Public Property Item(Index As Integer) As C_Outgo_Category
		Get
			Try
				Return moOutgoCategories(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(Value As C_Outgo_Category)
			Try
				' Unlike Add, replacing an item does not re-sort, so positions stay as they are
				' even if the new item's ListOrder differs.
				moOutgoCategories(Index) = Value
			Catch ex As Exception
			End Try
		End Set
	End Property

	Public ReadOnly Property ItemByKey(Key As String) As C_Outgo_Category
		Get
			Select Case Key
				' The fixed keys are checked before any stored item, and each is placed after the
				' stored ones: with five stored categories, interest gets ListOrder 5 and fees
				' gets 6.
				Case mtInterestKey
					Return HardcodedCategory(moOutgoCategories.Count, mtInterestKey, "Credit Card Interest")
				Case mtFeesKey
					Return HardcodedCategory(moOutgoCategories.Count + 1, mtFeesKey, "Credit Card Fees")
				Case Else
					Try
						Return moOutgoCategories.Find(Function(x) x.Key = Key)
					Catch ex As Exception
						Return Nothing
					End Try
			End Select
		End Get
	End Property

	Public ReadOnly Property Items As List(Of C_Outgo_Category)
		Get
			Return moOutgoCategories
		End Get
	End Property

	Public ReadOnly Property ItemsSorted As List(Of C_Outgo_Category)
		Get
			' This is a copy of the stored list: sorting it by name leaves the stored
			' order as it was.
			Dim toList As New List(Of C_Outgo_Category)(moOutgoCategories)
			toList.Sort(Function(x, y) x.Name.CompareTo(y.Name))
			Return toList
		End Get
	End Property

	Private Function HardcodedCategory(ListOrder As Integer, Key As String, Name As String) As C_Outgo_Category
		Return New C_Outgo_Category With {.ListOrder = ListOrder, .Key = Key, .Name = Name}
	End Function

	Private Sub SortIntoListOrderSequence()
		moOutgoCategories.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
	End Sub

End Class
