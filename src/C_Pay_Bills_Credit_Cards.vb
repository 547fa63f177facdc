''' <summary>
''' Keeps an in-memory list of C_Pay_Bills_Credit_Card items that is loaded from and saved to one
''' XML file whose path is fixed at construction. The constructor reads the file if it exists. Add
''' keeps keys unique by stepping a C_Key until ItemByKey finds no match, and Save rewrites the file
''' from the current list. Items hands out that same list, so edits made through it are written by
''' the next Save.
''' </summary>
Public Class C_Pay_Bills_Credit_Cards
#Region "Private Declarations"
  Private moPay_Bills_Credit_Cards As New List(Of C_Pay_Bills_Credit_Card)
  Private mtCollectionPath As String = String.Empty
#End Region
#Region "Constructor"
  Public Sub New(CollectionPath As String)
    mtCollectionPath = CollectionPath
    If IO.File.Exists(CollectionPath) = True Then
      Dim oReader As New IO.StreamReader(CollectionPath)
      Dim oSerializer As New System.Xml.Serialization.XmlSerializer(moPay_Bills_Credit_Cards.GetType)
      ' If the XML cannot be deserialized, the error is swallowed and the collection stays empty,
      ' and the reader is still closed below.
      Try
        moPay_Bills_Credit_Cards = CType(oSerializer.Deserialize(oReader), List(Of C_Pay_Bills_Credit_Card))
      Catch ex As Exception

      End Try
      oReader.Close()
      oReader.Dispose()
    End If
  End Sub

#End Region
#Region "Public Methods"
  Public Sub Add(NewItem As C_Pay_Bills_Credit_Card)
    ' A key collision starts the loop below: beginning from the clashing key, IncrementKey is
    ' called until the produced key is absent from the list, and that key replaces NewItem.Key.
    Dim oCC As C_Pay_Bills_Credit_Card = Me.ItemByKey(NewItem.Key)
    If oCC IsNot Nothing Then
      Dim oKey As New C_Key
      oKey.PreviousKey = NewItem.Key
      While oCC IsNot Nothing
        oKey.IncrementKey()
        oCC = Me.ItemByKey(oKey.Key)
      End While
      NewItem.Key = oKey.Key
    End If

    moPay_Bills_Credit_Cards.Add(NewItem)
  End Sub
  Public Sub Clear()
    moPay_Bills_Credit_Cards.Clear()
  End Sub
  Public Sub Save()
    ' The file is removed first, so saving an empty list leaves no file and the next construction
    ' starts with an empty collection.
    IO.File.Delete(mtCollectionPath)
    If moPay_Bills_Credit_Cards.Count > 0 Then
      Dim oWriter As New IO.StreamWriter(mtCollectionPath)
      Dim oSerializer As New System.Xml.Serialization.XmlSerializer(moPay_Bills_Credit_Cards.GetType)
      oSerializer.Serialize(oWriter, moPay_Bills_Credit_Cards)
      oWriter.Close()
      oWriter.Dispose()
    End If
  End Sub

  Public Sub Sort()
    moPay_Bills_Credit_Cards.Sort(Function(x, y) x.BillName.CompareTo(y.BillName))
    ' This sort runs last, so the list ends ordered by CardName.
    moPay_Bills_Credit_Cards.Sort(Function(x, y) x.CardName.CompareTo(y.CardName))
  End Sub
#End Region
#Region "Public Readonly Properties"
  Public ReadOnly Property Count As Integer
    Get
      Return moPay_Bills_Credit_Cards.Count
    End Get
  End Property
  Public ReadOnly Property IndexOf(Key As String) As Integer
    Get
      Try
        Return moPay_Bills_Credit_Cards.FindIndex(Function(x As C_Pay_Bills_Credit_Card) x.Key = Key)
      Catch
        Return -1
      End Try
    End Get
  End Property
#End Region
#Region "Public Properties"
  ''' <summary>
  ''' An out-of-range index returns Nothing on get and is ignored on set instead of throwing.
  ''' </summary>
  Public Property Item(Index As Integer) As C_Pay_Bills_Credit_Card
    Get
      Try
        Return moPay_Bills_Credit_Cards.Item(Index)
      Catch
        Return Nothing
      End Try
    End Get
    Set(Value As C_Pay_Bills_Credit_Card)
      Try
        moPay_Bills_Credit_Cards.Item(Index) = Value
      Catch
      End Try
    End Set
  End Property
  Public ReadOnly Property ItemByKey(Key As String) As C_Pay_Bills_Credit_Card
    Get
      Try
        Return moPay_Bills_Credit_Cards.Find(Function(x As C_Pay_Bills_Credit_Card) x.Key = Key)
      Catch
        Return Nothing
      End Try
    End Get
  End Property
  Public ReadOnly Property Items As List(Of C_Pay_Bills_Credit_Card)
    Get
      Return moPay_Bills_Credit_Cards
    End Get
  End Property
#End Region
End Class
