' Keeps a list of C_DTIRatio entries that is backed by one XML file. The constructor deserializes
' that file when it exists. Add, RemoveByKey and the Item setter change only the in-memory list,
' so nothing reaches disk until Save is called. Lookups match on Key, and Add keeps keys unique.
' BillItems and IncomeItems split the entries by Side.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_DTIRatios
	Private moDTI_Items As New List(Of C_DTIRatio)
	Private mtCollectionPath As String = String.Empty
	''' <summary>
	''' Set when the file exists but will not deserialize. The list then stays empty, and the next
	''' Save first copies the unreadable file to ".bad" so it is not simply overwritten.
	''' </summary>
	Private mbLoadFailed As Boolean = False

	Sub New(ByVal CollectionPath As String)
		MyBase.New
		mtCollectionPath = CollectionPath
		If File.Exists(CollectionPath) = True Then
			Dim reader As New StreamReader(CollectionPath)
			Dim x As New XmlSerializer(moDTI_Items.GetType)

			Try
				moDTI_Items = CType(x.Deserialize(reader), List(Of C_DTIRatio))
			Catch ex As Exception
				mbLoadFailed = True
			End Try

			reader.Close()
			reader.Dispose()
		End If
	End Sub
	Public Sub Add(ByVal NewItem As C_DTIRatio)
		' When the key is already taken, a C_Key seeded with it increments until no entry matches.
		' The item's own Key is changed in place, so the caller's object carries the new key
		' afterwards.
		If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
			Dim loKey As New C_Key : loKey.PreviousKey = NewItem.Key
			Do
				loKey.IncrementKey()
			Loop Until Me.ItemByKey(loKey.Key) Is Nothing
			NewItem.Key = loKey.Key
		End If
		moDTI_Items.Add(NewItem)
	End Sub
	Public Sub RemoveByKey(ByVal Key As String)
		Try
			' IndexOf gives -1 for an unknown key, so RemoveAt throws. The empty catch turns that
			' into a silent no-op.
			moDTI_Items.RemoveAt(Me.IndexOf(Key))
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' An empty collection leaves no file; otherwise the list is written to a temporary file that
	''' then replaces the old one. A file that failed to load is copied aside first. The constructor reads a
	''' missing file back as empty.
	''' </summary>
	Public Sub Save()
		If mbLoadFailed AndAlso File.Exists(mtCollectionPath) Then File.Copy(mtCollectionPath, mtCollectionPath & ".bad", True)
		mbLoadFailed = False
		If moDTI_Items.Count > 0 Then
			Dim ltTempPath As String = mtCollectionPath & ".tmp"
			Dim w As New StreamWriter(ltTempPath)
			Try
				Dim x As New XmlSerializer(moDTI_Items.GetType)
				x.Serialize(w, moDTI_Items)
			Finally
				w.Close()
				w.Dispose()
			End Try
			' File.Delete does not throw when the target is absent, so the first Save, with no
			' existing file, still succeeds.
			File.Delete(mtCollectionPath)
			File.Move(ltTempPath, mtCollectionPath)
		Else
			File.Delete(mtCollectionPath)
		End If
	End Sub

	Public ReadOnly Property Count As Integer
		Get
			Return moDTI_Items.Count
		End Get
	End Property
	''' <summary>
	''' This is the default property, so collection("key") returns the position of the first entry
	''' with that key, or -1 when none matches.
	''' </summary>
	Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
		Get
			Try
				Return moDTI_Items.FindIndex(Function(x As C_DTIRatio) x.Key = Key)
			Catch ex As Exception
				Return -1
			End Try
		End Get
	End Property
	Public Property Item(ByVal Index As Integer) As C_DTIRatio
		Get
			Try
				Return moDTI_Items(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(value As C_DTIRatio)
			Try
				moDTI_Items(Index) = value
			Catch ex As Exception
			End Try
		End Set
	End Property
	Public ReadOnly Property ItemByKey(ByVal Key As String) As C_DTIRatio
		Get
			Try
				Return moDTI_Items.Find(Function(x As C_DTIRatio) x.Key = Key)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property
	''' <summary>
	''' Returns the live list. Items added through it skip Add's key check but are still written by
	''' the next Save.
	''' </summary>
	Public ReadOnly Property Items As List(Of C_DTIRatio)
		Get
			Return moDTI_Items
		End Get
	End Property

	Public ReadOnly Property BillItems As List(Of C_DTIRatio)
		Get
			Dim loList As New List(Of C_DTIRatio)
			' The returned list is new, but it holds the same item objects. Editing an item
			' changes the collection, while adding to or removing from this list does not.
			loList = moDTI_Items.FindAll(Function(x As C_DTIRatio) x.Side = M_Enums.DTISide.Bill)
			Return loList
		End Get
	End Property
	Public ReadOnly Property IncomeItems As List(Of C_DTIRatio)
		Get
			Dim loList As New List(Of C_DTIRatio)
			loList = moDTI_Items.FindAll(Function(x As C_DTIRatio) x.Side = M_Enums.DTISide.Income)
			Return loList
		End Get
	End Property
End Class
