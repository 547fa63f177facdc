''' <summary>
''' Memo texts offered for autocomplete, stored as XML; no ListOrder, sorted by text.
''' </summary>
Public Class C_Memos
	Private moMemos As New List(Of C_Memo)
	Private mtCollectionPath As String = String.Empty

	Public Sub New(CollectionPath As String)
		mtCollectionPath = CollectionPath
		If IO.File.Exists(CollectionPath) = True Then
			Dim oStreamReader As New IO.StreamReader(CollectionPath)
			Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moMemos.GetType)
			Try ' ...the data in the file is valid.
				moMemos = CType(oXmlSerializer.Deserialize(oStreamReader), List(Of C_Memo))
			Catch ex As Exception ' ...invalid data in the file - just leave moMemos as an empty collection
				IO.File.Copy(mtCollectionPath, mtCollectionPath & ".bad", True) ' ...kept aside for a later Save
			End Try
			oStreamReader.Close()
			oStreamReader.Dispose()
		End If
	End Sub

	Public Sub Add(NewItem As C_Memo)
		' Starting from the clashing key, C_Key is incremented until ItemByKey finds no match, so
		' keys stay unique within the list.
		If ItemByKey(NewItem.Key) IsNot Nothing Then		' ...best be sure that the new item has a unique key
			Dim K As New C_Key
			K.PreviousKey = NewItem.Key
			Do
				K.IncrementKey()
			Loop While ItemByKey(K.Key) IsNot Nothing
			NewItem.Key = K.Key
		End If
		moMemos.Add(NewItem)
	End Sub

	''' <summary>
	''' Exact, case-sensitive match.
	''' </summary>
	Public Function DupMemo(Memo As String) As Boolean
		Return moMemos.Exists(Function(x) x.Memo = Memo)
	End Function

	Public Sub RemoveByKey(Key As String)
		Try
			' An unknown key gives -1, RemoveAt throws and nothing is removed.
			moMemos.RemoveAt(Me(Key))
		Catch ex As Exception
		End Try
	End Sub

	Public Sub Save()
		' With no memos the file is deleted and not recreated; the next load starts empty. The
		' memos are written to memory first, so a failed write leaves the old file as it was.
		If moMemos.Count > 0 Then
			Dim oBuffer As New IO.MemoryStream
			Dim oStreamWriter As New IO.StreamWriter(oBuffer)
			Dim oXmlSerializer As New Xml.Serialization.XmlSerializer(moMemos.GetType)
			oXmlSerializer.Serialize(oStreamWriter, moMemos)
			oStreamWriter.Flush()
			IO.File.WriteAllBytes(mtCollectionPath, oBuffer.ToArray())
		Else
			IO.File.Delete(mtCollectionPath)
		End If
	End Sub

	Public Sub Sort()
		moMemos.Sort(Function(x, y) x.Memo.CompareTo(y.Memo))
	End Sub

	''' <summary>
	''' Built fresh on each call from the current memo texts.
	''' </summary>
	Public ReadOnly Property AutoCompleteCollection As AutoCompleteStringCollection
		Get
			Dim AutoCompleteItems As New AutoCompleteStringCollection
			For Each loItem As C_Memo In moMemos
				AutoCompleteItems.Add(loItem.Memo)
			Next
			Return AutoCompleteItems
		End Get
	End Property

	Public ReadOnly Property Count As Integer
		Get
			Return moMemos.Count
		End Get
	End Property

	Default Public ReadOnly Property IndexOf(Key As String) As Integer
		Get
			Try
				Return moMemos.FindIndex(Function(x) x.Key = Key)
			Catch ex As Exception
				Return -1
			End Try
		End Get
	End Property

	Public Property Item(Index As Integer) As C_Memo
		Get
			Try
				Return moMemos(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(Value As C_Memo)
			Try
				moMemos(Index) = Value
			Catch ex As Exception
			End Try
		End Set
	End Property

	Public ReadOnly Property ItemByKey(Key As String) As C_Memo
		Get
			Try
				Return moMemos.Find(Function(x) x.Key = Key)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property

	Public ReadOnly Property Items As List(Of C_Memo)
		Get
			Return moMemos
		End Get
	End Property

	Public ReadOnly Property ItemsByLetter(FirstLetter As String) As List(Of C_Memo)
		Get
			' Matches the letter as passed or lower-cased: "B" finds "Bank" and "bank", but "b"
			' finds only "bank".
			Return moMemos.FindAll(Function(x) x.Memo.StartsWith(FirstLetter) OrElse x.Memo.StartsWith(FirstLetter.ToLower))
		End Get
	End Property

End Class
