''' <summary>
''' Persists the user's checked items as an XML list at a path fixed at construction, loading it if
''' the file exists and rewriting it on Save. Add keeps Key values unique. Items can be looked up by
''' list index, by Key, by ObjectKey, or by ObjectKey within a projection group through
''' ContainsItem. Items exposes the same list the collection holds, so changes made through it are
''' what Save writes.
''' </summary>
Public Class C_UserCheckedItems
#Region "Private Declarations"
  Private moUserCheckedItems As New List(Of C_UserCheckedItem)
  Private mtCollectionPath As String = String.Empty
#End Region
#Region "Constructors"
  Public Sub New(CollectionPath As String)
    mtCollectionPath = CollectionPath
    If IO.File.Exists(CollectionPath) = True Then
      Dim oReader As New IO.StreamReader(CollectionPath)
      Dim oSerializer As New System.Xml.Serialization.XmlSerializer(moUserCheckedItems.GetType)
      ' Unreadable XML is ignored and leaves the collection empty.
      Try
        moUserCheckedItems = CType(oSerializer.Deserialize(oReader), List(Of C_UserCheckedItem))
      Catch ex As Exception

      End Try
      oReader.Close()
      oReader.Dispose()
    End If
  End Sub
#End Region
#Region "Public Methods"
  Public Sub Add(NewItem As C_UserCheckedItem)
		' On a duplicate Key, IncrementKey is called starting from the clashing key until
		' ItemByKey finds nothing, and the new item takes that key.
		Dim oItem As C_UserCheckedItem = Me.ItemByKey(NewItem.Key)
		If oItem IsNot Nothing Then
			Dim oKey As New C_Key
			oKey.PreviousKey = NewItem.Key
			While oItem IsNot Nothing
				oKey.IncrementKey()
				oItem = Me.ItemByKey(oKey.Key)
			End While
			NewItem.Key = oKey.Key
		End If

		moUserCheckedItems.Add(NewItem)
  End Sub
  Public Sub Clear()
    moUserCheckedItems.Clear()
  End Sub
  Public Sub Save()
    ' Saving an empty list deletes the file and writes nothing, so the next load starts empty.
    IO.File.Delete(mtCollectionPath)
    If moUserCheckedItems.Count > 0 Then
      Dim oWriter As New IO.StreamWriter(mtCollectionPath)
      Dim oSerializer As New System.Xml.Serialization.XmlSerializer(moUserCheckedItems.GetType)
      oSerializer.Serialize(oWriter, moUserCheckedItems)
      oWriter.Close()
      oWriter.Dispose()
    End If
  End Sub
#End Region
#Region "Public Readonly Properties"
  Public ReadOnly Property ContainsItem(ProjGrp As M_Enums.ProjectionGroup, ObjKey As String) As Boolean
    Get
      If moUserCheckedItems.Count > 0 Then
        Dim oCheckedItems As New List(Of C_UserCheckedItem)
        ' True only when one item matches both the group and the object key; an item with the
        ' right ObjectKey under another group does not count.
        oCheckedItems = moUserCheckedItems.FindAll(Function(x) x.ProjectionGrp = ProjGrp)
        Dim oCheckedItem As New C_UserCheckedItem
				oCheckedItem = oCheckedItems.Find(Function(x) x.ObjectKey = ObjKey)
				Return oCheckedItem IsNot Nothing
			Else
				Return False
			End If
		End Get
	End Property

  Public ReadOnly Property Count As Integer
    Get
      Return moUserCheckedItems.Count
    End Get
  End Property
  ''' <summary>
  ''' FindIndex itself returns -1 when no key matches.
  ''' </summary>
  Public ReadOnly Property IndexOf(Key As String) As Integer
    Get
      Try
        Return moUserCheckedItems.FindIndex(Function(x As C_UserCheckedItem) x.Key = Key)
      Catch
        Return -1
      End Try
    End Get
  End Property
#End Region
#Region "Public Properties"
  Public Property Item(Index As Integer) As C_UserCheckedItem
    Get
      Try
        Return moUserCheckedItems.Item(Index)
      Catch
        Return Nothing
      End Try
    End Get
    Set(Value As C_UserCheckedItem)
      Try
        moUserCheckedItems.Item(Index) = Value
      Catch
      End Try
    End Set
  End Property
  Public ReadOnly Property ItemByKey(Key As String) As C_UserCheckedItem
    Get
      Try
        Return moUserCheckedItems.Find(Function(x As C_UserCheckedItem) x.Key = Key)
      Catch
        Return Nothing
      End Try
    End Get
  End Property

  Public ReadOnly Property ItemByObjectKey(ObjectKey As String) As C_UserCheckedItem
    Get
      Try
        ' Returns the first item with this ObjectKey regardless of projection group, or Nothing
        ' when none matches.
        Return moUserCheckedItems.Find(Function(x As C_UserCheckedItem) x.ObjectKey = ObjectKey)
      Catch
        Return Nothing
      End Try
    End Get
  End Property

  Public ReadOnly Property Items As List(Of C_UserCheckedItem)
    Get
      Return moUserCheckedItems
    End Get
	End Property

#End Region
End Class
