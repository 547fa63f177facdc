''' <summary>
''' Collection Manager for C_Credit_Cards_Transaction objects.
''' </summary>
Public Class C_Credit_Cards_Transactions
    ''' <summary>
    ''' Transactions are held in date order with ListOrder as the tiebreak, but only once Add has
    ''' sorted with DoSort True or SortItems has been called.
    ''' </summary>
    Private moCreditCardTransactions As New List(Of C_Credit_Cards_Transaction)
    Private mtCollectionPath As String = String.Empty

    ''' <summary>
    ''' A missing file or one that fails to deserialise leaves the list empty. The path is kept so
    ''' that Save writes back to the same file.
    ''' </summary>
    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If System.IO.File.Exists(CollectionPath) Then
            Dim loStreamReader As New System.IO.StreamReader(CollectionPath)
            Dim loXmlSerialiser As New System.Xml.Serialization.XmlSerializer(moCreditCardTransactions.GetType)

            Try
                ' This file has no Option Strict On, so the Object returned by Deserialize is
                ' converted to the list type implicitly.
                moCreditCardTransactions = loXmlSerialiser.Deserialize(loStreamReader)
            Catch ex As Exception
                ' The unreadable file is kept aside, so a later Save does not lose it.
                System.IO.File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try
            ' The reader is closed outside the Try, so the file is released whether or not
            ' deserialising succeeded.
            loStreamReader.Close()
            loStreamReader.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Add new item to the collection, using the Key to check for uniqueness. 
    ''' If an item with the Key value already exists then the item is added to the collection with a new Key value.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Credit_Cards_Transaction, Optional ByVal DoSort As Boolean = True)
        ' ListOrder is set before the item is added, which places it after the existing items.
        ' With 3 items already held, the new one gets 3.
        NewItem.ListOrder = moCreditCardTransactions.Count
        ' On a key clash, IncrementKey is repeated from the clashing key until ItemByKey finds no
        ' match. The caller's object has its Key changed.
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim loKey As New C_Key
            loKey.PreviousKey = NewItem.Key
            Do
                loKey.IncrementKey()
            Loop Until Me.ItemByKey(loKey.Key) Is Nothing
            NewItem.Key = loKey.Key
        End If
        moCreditCardTransactions.Add(NewItem)

        ' Passing False leaves the list unsorted until SortItems is called.
        If DoSort Then
            SortTransactions()
        End If

    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        Try
            ' A key that is not found gives -1, and RemoveAt(-1) throws into the empty Catch, so
            ' removing an unknown key does nothing.
            moCreditCardTransactions.RemoveAt(Me.IndexOf(Key))
            ' Renumbering keeps ListOrder at 0 to n-1, so the next Add's Count-based value is not
            ' a duplicate. For example, after removing from 0,1,2 the remaining items are 0,1 and
            ' the next Add gets 2.
            UpdateListOrder()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Delete a stand alone statement - that is one that was not imported from OFX
    ''' </summary>
    Public Sub RemoveStatement(ByVal StatementKey As String)
        Dim loStatements As New List(Of C_Credit_Cards_Transaction)
        ' The matches are collected first because removing from the list while enumerating it
        ' would throw.
        loStatements = moCreditCardTransactions.FindAll(Function(x) x.StatementKey = StatementKey)

        For Each ldItem As C_Credit_Cards_Transaction In loStatements
            moCreditCardTransactions.Remove(ldItem)
        Next
        UpdateListOrder()

    End Sub
    ''' <summary>
    ''' Save collection.
    ''' </summary>
    Public Sub Save()
        ' The list is written to memory first, so a failed write leaves the old file as it was. An
        ' empty collection leaves no file, and the constructor then starts empty.
        If moCreditCardTransactions.Count > 0 Then
            Dim loBuffer As New System.IO.MemoryStream
            Dim loStreamWriter As New System.IO.StreamWriter(loBuffer)
            Dim loXmlSerialiser As New System.Xml.Serialization.XmlSerializer(moCreditCardTransactions.GetType)

            loXmlSerialiser.Serialize(loStreamWriter, moCreditCardTransactions)
            loStreamWriter.Flush()
            System.IO.File.WriteAllBytes(mtCollectionPath, loBuffer.ToArray())
        Else
            System.IO.File.Delete(mtCollectionPath)
        End If
    End Sub
    ''' <summary>
    ''' Sorts the collection into Date order.
    ''' </summary>
    Public Sub SortItems()
        SortTransactions()
    End Sub
    ''' <summary>
    ''' Returns the count of items currently in the collection.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return moCreditCardTransactions.Count
        End Get
    End Property
    ''' <summary>
    ''' Returns the index in the collection of Key's item - returns -1 if not found. READ ONLY
    ''' </summary>
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                ' FindIndex already returns -1 when no item matches.
                Return moCreditCardTransactions.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Public ReadOnly Property NewItems As List(Of C_Credit_Cards_Transaction)
        Get
            ' VB's string = treats Nothing as equal to an empty string, so items whose
            ' StatementKey is Nothing are returned as well.
            Return moCreditCardTransactions.FindAll(Function(x) x.StatementKey = "")
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets the item whose collection index is Index.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Credit_Cards_Transaction
        Get
            ' An out-of-range index returns Nothing instead of throwing.
            Try
                Return moCreditCardTransactions.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Credit_Cards_Transaction)
            ' Setting an out-of-range index is silently ignored.
            Try
                moCreditCardTransactions.Item(Index) = Value
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns the C_Credit_Cards_Transaction  identified by Key.
    ''' </summary>
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Credit_Cards_Transaction
        Get
            Try
                ' Returns the first match only, or Nothing when no key matches.
                Return moCreditCardTransactions.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Returns the List(Of C_Credit_Cards_Transaction)  of objects matching the description.
    ''' </summary>
    Public ReadOnly Property ItemsByDescription(ByVal Description As String) As List(Of C_Credit_Cards_Transaction)
        Get
            ' This is a case-insensitive substring match using the current culture's lower-casing.
            Return moCreditCardTransactions.FindAll(Function(x) x.Description.ToLower.Contains(Description.ToLower))
        End Get
    End Property
    ''' <summary>
    ''' Returns the List(Of C_Credit_Cards_Transaction) of objects matching the Outgo Category Key.
    ''' </summary>
    Public ReadOnly Property ItemsByOutgoCategory(ByVal OutgoCategoryKey As String) As List(Of C_Credit_Cards_Transaction)
        Get
            Return moCreditCardTransactions.FindAll(Function(x) x.OutgoCategoryKey = OutgoCategoryKey)
        End Get
    End Property
    ''' <summary>
    ''' Returns the List(Of C_Credit_Cards_Transaction) of objects matching the Statement Key.
    ''' </summary>
    Public ReadOnly Property StatementItems(ByVal StatementKey As String) As List(Of C_Credit_Cards_Transaction)
        Get
            Return moCreditCardTransactions.FindAll(Function(x) x.StatementKey = StatementKey)
        End Get
    End Property
    Private Sub SortTransactions()
        ' List.Sort is not stable, so the ListOrder tiebreak in TransactionComparer is what keeps
        ' same-date items in insertion order.
        moCreditCardTransactions.Sort(AddressOf TransactionComparer)
    End Sub
    Private Function TransactionComparer(ByVal x As C_Credit_Cards_Transaction, ByVal y As C_Credit_Cards_Transaction) As Integer
        Dim lnResult As Integer
        lnResult = x.TransactionSortDate.CompareTo(y.TransactionSortDate)
        If lnResult = 0 Then
            lnResult = x.ListOrder.CompareTo(y.ListOrder)
        End If
        Return lnResult
    End Function
    Public ReadOnly Property Items() As List(Of C_Credit_Cards_Transaction)
        Get
            ' This is the internal list itself. Changes made through it skip the key checks,
            ' sorting and ListOrder upkeep.
            Return moCreditCardTransactions
        End Get
    End Property
    Private Sub UpdateListOrder()
        ' Starting at -1 gives the first item 0. Three items get 0, 1 and 2.
        Dim lnListOrder As Integer = -1

        For Each loTrans As C_Credit_Cards_Transaction In moCreditCardTransactions
            lnListOrder += 1
            loTrans.ListOrder = lnListOrder
        Next
    End Sub
End Class
