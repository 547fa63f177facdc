' Holds a list of credit card debts that is loaded from and saved to an XML file at a fixed path.
' The constructor reads the file if present, Add keeps keys unique before appending, and Save
' rewrites the file from the in-memory list. Lookups go by position, by key or by the Checked
' flag. Items exposes the list itself, so edits made through it are what Save writes.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Public Class C_Debt_Credit_Cards

  ''' <summary>
  ''' Replaced wholesale by the deserialized list when the file loads; it stays empty when there is
  ''' no file or the file cannot be read.
  ''' </summary>
  Private moCreditCards As New List(Of C_Debt_Credit_Card)
  Private mtCollectionPath As String = String.Empty

  '**********************************************************************************************
  '* Method:   New
  '**********************************************************************************************
  Public Sub New(ByVal CollectionPath As String)
    ' The path is kept even when no file exists yet, so Save can create it.
    mtCollectionPath = CollectionPath
    If IO.File.Exists(CollectionPath) Then
      ' Create a new file stream for reading the XML file
      Dim lhFs As New System.IO.StreamReader(CollectionPath)

      ' The serializer is built from the list's runtime type, List(Of C_Debt_Credit_Card), which
      ' is the same shape Save writes.
      Dim lhXml As New XmlSerializer(moCreditCards.GetType)
      Try
        moCreditCards = CType(lhXml.Deserialize(lhFs), List(Of C_Debt_Credit_Card))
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
  Public Sub Add(ByVal NewItem As C_Debt_Credit_Card)
    ' On a key clash a fresh C_Key is stepped with IncrementKey until no stored card has that key,
    ' and the card's own Key is overwritten, so the object passed in is changed. With no clash the
    ' card is appended unchanged.
    If Not ItemByKey(NewItem.Key) Is Nothing Then
      Dim loKey As New C_Key
      'Key already exists, assign new key.
      ' A key C_Key did not make (a new snowball row's payment result) is not stepped but replaced.
      If NewItem.Key.Length = loKey.Key.Length Then loKey.PreviousKey = NewItem.Key
      While Not ItemByKey(loKey.Key) Is Nothing
        loKey.IncrementKey()
      End While
      NewItem.Key = loKey.Key
    End If
    moCreditCards.Add(NewItem)
  End Sub

  '**********************************************************************************************
  '* Method:   ClearCollection
  '**********************************************************************************************
  Public Sub ClearCollection()
    moCreditCards.Clear()
  End Sub

  '**********************************************************************************************
  '* Method:   Save
  '**********************************************************************************************
  Public Sub Save()
    ' The old file is removed first, so an empty collection leaves no file and the next load
    ' starts with an empty list.
    IO.File.Delete(mtCollectionPath)
    If moCreditCards.Count > 0 Then
      Dim lhFs As New System.IO.StreamWriter(mtCollectionPath)
      Dim lhXml As New XmlSerializer(moCreditCards.GetType)
      lhXml.Serialize(lhFs, moCreditCards)
      lhFs.Close()
      lhFs.Dispose()
    End If
  End Sub
#End Region

#Region "Public Properties"

  '**********************************************************************************************
  '* Property: CheckedItems
  '**********************************************************************************************
  Public ReadOnly Property CheckedItems As List(Of C_Debt_Credit_Card)
    Get
      ' FindAll builds a new list, so adding to or removing from the result does not change the
      ' collection, though the cards in it are the same objects.
      Return moCreditCards.FindAll(Function(x) x.Checked = True)
    End Get
  End Property

  '**********************************************************************************************
  '* Property: Count
  '**********************************************************************************************
  Public ReadOnly Property Count() As Integer
    Get
      Return moCreditCards.Count
    End Get
  End Property

  '**********************************************************************************************
  '* Property: IndexOf
  '**********************************************************************************************
  Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
    Get
      Try
        ' FindIndex already yields -1 for a missing key; as the default property this lets callers
        ' write cards(key) to get an index for Item.
        Return moCreditCards.FindIndex(Function(x) x.Key = Key)
      Catch
        Return -1
      End Try
    End Get
  End Property

  '**********************************************************************************************
  '* Property: Item
  '**********************************************************************************************
  Public Property Item(ByVal Index As Integer) As C_Debt_Credit_Card
    Get
      Try
        Return moCreditCards(Index)
      Catch
        'Index out of range
        Return Nothing
      End Try
    End Get
    Set(value As C_Debt_Credit_Card)
      Try
        ' An out-of-range index is ignored without an error, just as the getter returns Nothing.
        moCreditCards(Index) = value
      Catch
        'Index out of range
      End Try
    End Set
  End Property

  '**********************************************************************************************
  '* Property: ItemByKey
  '**********************************************************************************************
  Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Debt_Credit_Card
    Get
      Try
        Return moCreditCards.Find(Function(x) x.Key = Key)
      Catch
        'Key not found
        Return Nothing
      End Try
    End Get
  End Property


  '**********************************************************************************************
  '* Property: Items
  '**********************************************************************************************
  Public ReadOnly Property Items() As List(Of C_Debt_Credit_Card)
    Get
      ' Returns the stored list itself, so items added through it bypass the key check in Add.
      Return moCreditCards
    End Get
  End Property

#End Region
End Class
