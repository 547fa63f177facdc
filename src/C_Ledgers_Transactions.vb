' Keeps a list of ledger transactions that is loaded from an XML file at construction and written
' back by Save. Each Add stamps a list order, gives the item a key no other entry has, and
' re-sorts by sort date with list order breaking ties, so the list stays in date order. The date
' queries compare sort-date strings with a date converted by C_DateMethods, so they rely on that
' text ordering the same way as the dates. A file that fails to load leaves the list empty and a
' copy under the .bad name.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Ledgers_Transactions
    Private moLedgerTransactions As New List(Of C_Ledgers_Transaction)
    Private mtCollectionPath As String = String.Empty

    ' constructor
    Public Sub New(ByVal CollectionPath As String)
        ' open the collection if it exists
        mtCollectionPath = CollectionPath
        If File.Exists(CollectionPath) Then
            ' Create a reader from the path passed in
            Dim FileReader As New StreamReader(CollectionPath)

            ' Create a (de)serializer based on type
            Dim XmlSerializer As New XmlSerializer(moLedgerTransactions.GetType)

            ' Deserialize the collection from disk.
            Try
                moLedgerTransactions =
                    DirectCast(XmlSerializer.Deserialize(FileReader), List(Of C_Ledgers_Transaction))
            Catch ex As Exception
                ' Keep the unreadable file aside, so a later Save does not lose it
                File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try

            ' close the reader
            FileReader.Close()
            FileReader.Dispose()
        End If
    End Sub 'New

    ' Add
    Public Sub Add(ByVal NewItem As C_Ledgers_Transaction)
        ' Taking the count before adding puts the new item after existing entries on the same
        ' date. With three items numbered 0 to 2, the new one gets 3 and sorts behind a same-date
        ' item numbered 1. After removals with UpdateOrder False, numbers can repeat.
        NewItem.ListOrder = moLedgerTransactions.Count

        ' On a key clash, IncrementKey is repeated from the clashing key until no stored item has
        ' the result.
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim loKeyGenerator As New C_Key
            loKeyGenerator.PreviousKey = NewItem.Key
            Do
                loKeyGenerator.IncrementKey()
            Loop While Me.ItemByKey(loKeyGenerator.Key) IsNot Nothing

            NewItem.Key = loKeyGenerator.Key
        End If

        moLedgerTransactions.Add(NewItem)
        SortTransactions()
    End Sub

    Public Function PctSavingsDeposits(ByVal Since As Date) As Integer
        Dim liRtn As Integer = 0
        Dim loDM As New C_DateMethods
        Dim lsDate As String = loDM.ConvertToSortDate(Since)
        loDM = Nothing

        Dim loTransactions As List(Of C_Ledgers_Transaction) = moLedgerTransactions.FindAll(
            Function(x) x.TransactionSortDate >= lsDate)
        ' The result is a count: the number of transactions dated on or after Since whose
        ' OutgoCategoryKey is exactly "X".
        liRtn = loTransactions.FindAll(Function(x) x.OutgoCategoryKey = "X").Count

        Return liRtn
    End Function

    Sub RemoveByKey(ByVal Key As String,
                    Optional ByVal UpdateOrder As Boolean = True)
        Try
            moLedgerTransactions.RemoveAt(Me.IndexOf(Key))
            ' Renumbering runs only after a successful removal; a missing key makes RemoveAt
            ' throw, and both steps are skipped.
            If UpdateOrder Then Me.UpdateListOrder()
        Catch ex As Exception
        End Try
    End Sub

    Sub Save()
        ' Deleting first means an empty list leaves no file behind.
        File.Delete(mtCollectionPath)

        If moLedgerTransactions.Count > 0 Then
            ' Create a writer
            Dim XmlWriter As New StreamWriter(mtCollectionPath)

            ' Create a (ser)ializer based on type
            Dim MySerializer As New XmlSerializer(moLedgerTransactions.GetType)

            ' Serialize the collection to disk.
            MySerializer.Serialize(XmlWriter, moLedgerTransactions)

            ' Close
            XmlWriter.Close()
            XmlWriter.Dispose()
        End If
    End Sub

    Public Sub UpdateTheListOrder()
        ' Sorting before renumbering makes ListOrder follow date order, numbered from 0.
        SortTransactions()
        UpdateListOrder()
    End Sub

    ' Properties accessible by VB code
    Public ReadOnly Property Count() As Integer
        Get
            Return moLedgerTransactions.Count
        End Get
    End Property
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                Return moLedgerTransactions.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Public Property Item(ByVal Index As Integer) As C_Ledgers_Transaction
        Get
            Try
                Return moLedgerTransactions(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Ledgers_Transaction)
            Try
                moLedgerTransactions(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Ledgers_Transaction
        Get
            Try
                Return moLedgerTransactions.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Items() As List(Of C_Ledgers_Transaction)
        Get
            Return moLedgerTransactions
        End Get
    End Property
    Public ReadOnly Property ItemsBeforeDate(ByVal Threshold As Date) As List(Of C_Ledgers_Transaction)
        Get
            Dim loDM As New C_DateMethods
            Dim lsDate As String = loDM.ConvertToSortDate(Threshold)
            loDM = Nothing

            ' Strictly before: a transaction on the same sort date as Threshold is not returned.
            Return moLedgerTransactions.FindAll(Function(x) x.TransactionSortDate < lsDate)
        End Get
    End Property
    Public ReadOnly Property ItemsInDayRange(NbrDays As Integer) As List(Of C_Ledgers_Transaction)
        Get
            Dim loDM As New C_DateMethods
            ' Keeps transactions whose sort date is strictly after the date NbrDays before
            ' goCurrentDate.BaseDate. With NbrDays 7, an item on the same sort date as seven days
            ' back is left out.
            Dim lsDate As String = loDM.ConvertToSortDate(goCurrentDate.BaseDate.AddDays(-NbrDays))
            loDM = Nothing

            Return moLedgerTransactions.FindAll(Function(x) x.TransactionSortDate > lsDate)
        End Get
    End Property

    ' Functions & Methods
    Private Sub SortTransactions()
        moLedgerTransactions.Sort(AddressOf TransactionComparer)
    End Sub
    Private Function TransactionComparer(ByVal x As C_Ledgers_Transaction,
                                         ByVal y As C_Ledgers_Transaction) As Integer
        TransactionComparer = x.TransactionSortDate.CompareTo(y.TransactionSortDate)
        ' Ties on sort date fall back to ListOrder, so same-date items keep the order they were
        ' numbered in.
        If TransactionComparer = 0 Then TransactionComparer = x.ListOrder.CompareTo(y.ListOrder)
    End Function

    Private Sub UpdateListOrder()
        ' Starting at -1 makes the first item 0 and the last Count - 1.
        Dim liListOrder As Integer = -1

        For Each loLgr In moLedgerTransactions
            liListOrder += 1
            loLgr.ListOrder = liListOrder
        Next
    End Sub

End Class
