''' <summary>
''' Collection manager for C_Sinking_Fund objects, held in ListOrder sequence. A fund's ledger uses
''' the fund's Key as its parent key.
''' </summary>
Public Class C_Sinking_Funds
    Private moSpecialFocuses As New List(Of C_Sinking_Fund)
    Private mtCollectionPath As String = String.Empty

    ''' <summary>
    ''' A missing or unreadable file leaves the collection empty. The stored path is where Save
    ''' writes.
    ''' </summary>
    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If System.IO.File.Exists(CollectionPath) Then
            Dim loStreamReader As New System.IO.StreamReader(CollectionPath)
            Dim loXmlSerialiser As New System.Xml.Serialization.XmlSerializer(moSpecialFocuses.GetType)

            Try
                moSpecialFocuses = loXmlSerialiser.Deserialize(loStreamReader)
            Catch ex As Exception
                ' The unreadable file is kept aside, so a later Save does not lose it.
                System.IO.File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try

            loStreamReader.Close()
            loStreamReader.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Add a new Special Focus to the collection, adding a Ledger that has the same Key as the
    ''' new Special Focus
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Sinking_Fund, ByVal CreateLedger As Boolean)

        NewItem.ListOrder = moSpecialFocuses.Count

        ' The key must be made unique before the ledger is created, because the ledger is tied to
        ' NewItem.Key.
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim loKey As New C_Key
            loKey.PreviousKey = NewItem.Key
            Do
                loKey.IncrementKey()
            Loop Until ItemByKey(loKey.Key) Is Nothing
            NewItem.Key = loKey.Key
        End If

        Dim loNewLedger As New C_NewLedger

        ' The ledger is saved to its file at once, but the fund itself is persisted only when Save
        ' is called.
        If CreateLedger Then
            Dim loLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            loLedgers.Add(loNewLedger.NewLedger(M_Enums.LedgerType.SpecialFocus, NewItem.Key))
            loLedgers.Save()
        End If

        moSpecialFocuses.Add(NewItem)
        SortIntoListOrderSequence()
    End Sub
    ''' <summary>
    ''' This does not re-sort, so call SortByListOrder afterwards. An unknown Key gives index -1,
    ''' and the indexer then throws, uncaught here.
    ''' </summary>
    Public Sub ChangeListOrderAndHidden(ByVal Key As String, _
                                        ByVal ListOrder As Integer, _
                                        ByVal Shown As String)
        Dim Index As Integer = IndexOf(Key)
        moSpecialFocuses(Index).ListOrder = ListOrder

        ' Only "Yes" sets Shown to True. Any other value, including Nothing, hides the fund.
        If Shown = "Yes" Then
            moSpecialFocuses(Index).Shown = True
        Else
            moSpecialFocuses(Index).Shown = False
        End If

    End Sub
    ''' <summary>
    ''' Check if the proposed Sinking Fund Name has already been used.
    ''' </summary>
    ''' <returns>boolean</returns>
    Public Function DupName(ByVal Name As String) As Boolean
        ' Compares whole names, ignoring case.
        Return moSpecialFocuses.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function
    Public Sub RemoveByKey(ByVal Key As String)
        Try
            Dim lnIndex As Integer = IndexOf(Key)

            ' The ledger goes first. If RemoveLedger throws, the Catch skips RemoveAt, so the fund
            ' is kept.
            moSpecialFocuses(lnIndex).RemoveLedger()
            moSpecialFocuses.RemoveAt(lnIndex)
            UpdateListOrder()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Delete all items that have an ReachByDate earlier than ThresholdDate and which have
    ''' a Ledger Balance of Zero.
    ''' </summary>
    ''' <param name="ThresholdDate">Date value.</param>
    ''' <returns>Count of records deleted.</returns>
    Public Function RemoveExpired(ByVal ThresholdDate As Date) As Integer
        Dim DateMethods As New C_DateMethods

        ' The threshold is converted with the same C_DateMethods conversion as the stored dates so
        ' the strings can be compared.
        Dim ltThresholdDate As String = DateMethods(ThresholdDate)
        DateMethods = Nothing
        Dim loSpecialFocuses As New List(Of C_Sinking_Fund)

        loSpecialFocuses = moSpecialFocuses.FindAll(Function(x) x.ReachByDateSortDate < ltThresholdDate)

        ' now check if ledger balance is zero
        loSpecialFocuses = loSpecialFocuses.FindAll(Function(x) x.LedgerBalance = 0)

        For Each ldSpecialFocus As C_Sinking_Fund In loSpecialFocuses
            ldSpecialFocus.RemoveLedger()
            ' An exception from RemoveLedger ends the loop, and funds already removed stay
            ' removed. Nothing is saved here, so call Save afterwards.
            moSpecialFocuses.Remove(ldSpecialFocus)
            UpdateListOrder()
        Next

        ' Every selected fund was removed, so this equals the number deleted.
        Return loSpecialFocuses.Count

    End Function
    ''' <summary>
    ''' Save the collection.
    ''' </summary>
    Public Sub Save()
        System.IO.File.Delete(mtCollectionPath)

        If moSpecialFocuses.Count > 0 Then
            Dim loStreamWriter As New System.IO.StreamWriter(mtCollectionPath)
            Dim loXmlSerialiser As New System.Xml.Serialization.XmlSerializer(moSpecialFocuses.GetType)

            loXmlSerialiser.Serialize(loStreamWriter, moSpecialFocuses)
            loStreamWriter.Close()
            loStreamWriter.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Sort SpecialFocuse into ListOrder sequence.
    ''' </summary>
    Public Sub SortByListOrder()
        SortIntoListOrderSequence()
    End Sub
    ''' <summary>
    ''' Gets a list of all SpecialFocuse Keys in the collection.
    ''' </summary>
    ''' <returns>List of keys as strings.</returns>
    Public ReadOnly Property AllKeys() As List(Of String)
        Get
            ' A new list is built on each call, in the collection's current order.
            Dim loKeyList As New List(Of String)
            For Each loSpecialFocuse As C_Sinking_Fund In moSpecialFocuses
                loKeyList.Add(loSpecialFocuse.Key)
            Next
            Return loKeyList
        End Get
    End Property
    ''' <summary>
    ''' Gets a count of how many Sinking_Funds in the collection.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return moSpecialFocuses.Count
        End Get
    End Property
    Public ReadOnly Property CountOfShown() As Integer
        Get
            Return moSpecialFocuses.FindAll(Function(x) x.Shown = True).Count
        End Get
    End Property
    ''' <summary>
    ''' Gets the index position of Sinking_Fund with the Key value.
    ''' </summary>
    ''' <returns>Index position or -1</returns>
    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                ' FindIndex returns -1 when no fund has this Key.
                Return moSpecialFocuses.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets a reference to the Sinking_Fund at Index.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Sinking_Fund
        Get
            Try
                ' An out-of-range index returns Nothing instead of throwing.
                Return moSpecialFocuses.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Sinking_Fund)
            Try
                ' Setting an out-of-range index is silently ignored.
                moSpecialFocuses.Item(Index) = Value
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Gets the Sinking_Fund identified by Key.
    ''' </summary>
    ''' <param name="Key">Key of Sinking_Fund required.</param>
    ''' <returns>Reference to C_Sinking_Fund object.</returns>
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Sinking_Fund
        Get
            Try
                Return moSpecialFocuses.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Items() As List(Of C_Sinking_Fund)
        Get
            ' This is the internal list itself, so changes made through it bypass Add and
            ' RemoveByKey.
            Return moSpecialFocuses
        End Get
    End Property
    Public ReadOnly Property UnlinkedItems() As List(Of C_Sinking_Fund)
        Get
            Dim loSpecialFocuses As New List(Of C_Sinking_Fund)
            ' Bills and credit cards are reloaded from their files on every read. A fund is
            ' returned only when neither links its key as a ledger.
            Dim loBills As New C_Bills(gtApp_Bills_Path)
            Dim loCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
            For Each ldSpecialFocus As C_Sinking_Fund In moSpecialFocuses
                If Not loBills.LedgerIsLinked(ldSpecialFocus.Key) Then
                    If Not loCreditCards.LedgerIsLinked(ldSpecialFocus.Key) Then
                        loSpecialFocuses.Add(ldSpecialFocus)
                    End If
                End If
            Next
            loBills = Nothing
            loCreditCards = Nothing
            Return loSpecialFocuses
        End Get
    End Property
    Private Sub SortIntoListOrderSequence()
        ' List.Sort is not stable, so funds with equal ListOrder, which ChangeListOrderAndHidden
        ' can create, may swap places.
        moSpecialFocuses.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))

    End Sub
    Private Sub UpdateListOrder()
        ' This renumbers to 0 to n-1 in the current list order, closing the gaps left by removals
        ' while keeping relative order.
        Dim lnListOrder As Integer = -1

        For Each loFocus As C_Sinking_Fund In moSpecialFocuses
            lnListOrder += 1
            loFocus.ListOrder = lnListOrder
        Next
    End Sub
End Class
