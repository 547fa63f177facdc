' Keeps the program's credit cards as an in-memory list of C_Credit_Card objects that is read from
' and written to one XML file. The constructor loads the file at the given path if it exists, and
' Save writes the list back to that same path. Add puts each new card at the end of the display
' order and gives it a key no other card uses, and it can also create and save a matching ledger.
' After each add the list is re-sorted by ListOrder, and after each removal ListOrder is
' renumbered from zero. Other members look cards up by key, index, first letter or login ID, or
' scan every card for holiday, ledger or category use.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Class C_Credit_Cards
    Private moCreditCards As New List(Of C_Credit_Card)
    ''' <summary>
    ''' The path is kept so that Save writes back to the same file the constructor read.
    ''' </summary>
    Private mtCollectionPath As String = String.Empty

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath
        If (File.Exists(CollectionPath)) Then
            Dim oReader As New StreamReader(CollectionPath)
            Dim oXML As New XmlSerializer(moCreditCards.GetType)

            Try
                ' If the file cannot be deserialized, moCreditCards stays the empty list created
                ' in the field initializer.
                moCreditCards = oXML.Deserialize(oReader)
            Catch ex As Exception
                ' The unreadable file is kept under the same name plus ".bad", replacing any
                ' earlier copy. The collection starts empty, so a later Save overwrites the
                ' original file.
                File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try
            oReader.Close()
            oReader.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Setting ListOrder to the current count puts the card last when the existing cards are
    ''' numbered 0 to n-1. For example, with three cards the new one gets 3.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Credit_Card, ByVal CreateLedger As Boolean)
        'assign ListOrder value
        NewItem.ListOrder = moCreditCards.Count

        'check for conflict in key
        If (Me.ItemByKey(NewItem.Key) IsNot Nothing) Then
            ' A C_Key is seeded with the clashing key and incremented until ItemByKey finds no
            ' card with that key. The loop body runs at least once.
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key

            Do
                oKey.IncrementKey()
            Loop Until Me.ItemByKey(oKey.Key) Is Nothing

            NewItem.Key = oKey.Key
        End If

        '10-09-11: add new ledger if required
        If (CreateLedger) Then
            ' The key clash is settled before this point, so the ledger is created with the card's
            ' final key. The ledger file is saved at once, even though the card list itself is
            ' written only when Save is called.
            Dim oLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
            Dim oNewLedger As New C_NewLedger
            oLedgers.Add(oNewLedger.NewLedger(
                M_Enums.LedgerType.CreditCard, NewItem.Key))
            oLedgers.Save()
        End If

        moCreditCards.Add(NewItem)
        ' Without this sort the list would not stay in ListOrder sequence after a card is added.
        Me.SortIntoListOrderSequence()
    End Sub

    ''' <summary>
    ''' This method does not re-sort the list, so callers use SortByListOrder afterwards. Active
    ''' must be exactly "Yes" to become True; "yes" or any other text sets it to False.
    ''' </summary>
    Public Sub ChangeListOrderAndActive(ByVal Key As String,
                                        ByVal ListOrder As Integer,
                                        ByVal Active As String)
        'find index of object from moCreditCards
        Dim oIndex As Integer = Me.IndexOf(Key)
        moCreditCards(oIndex).ListOrder = ListOrder

        If (Active = "Yes") Then
            moCreditCards(oIndex).Active = True
        Else
            moCreditCards(oIndex).Active = False
        End If
    End Sub

    Public Sub DeleteHoliday(ByVal HolidayKey As String)
        For Each oEvent In moCreditCards
            oEvent.RemoveHoliday(HolidayKey)
        Next
    End Sub

    Public Function LedgerIsLinked(ByVal LedgerKey As String) _
        As Boolean
        Dim oCard =
            moCreditCards.Find(Function(x) x.LinkLedgerKey = LedgerKey)

        If (oCard Is Nothing) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' CCKey receives the key of the first card linked to the ledger, and it is left unchanged when
    ''' no card is linked.
    ''' </summary>
    Public Function LedgerIsLinked(ByVal LedgerKey As String,
                                   ByRef CCKey As String) As Boolean
        Dim oCard =
            moCreditCards.Find(Function(x) x.LinkLedgerKey = LedgerKey)

        If (oCard Is Nothing) Then
            Return False
        Else
            CCKey = oCard.Key
            Return True
        End If
    End Function

    Public Sub MoveTransaction(ByVal FromCCKey As String,
                               ByVal FromTRKey As String,
                               ByVal ToCCKey As String)
        ' The transaction is read from the source card before it is removed, so the same object
        ' can then be added to the destination card.
        Dim oCreditCard =
            moCreditCards.Find(Function(x) x.Key = FromCCKey)
        Dim oTrans As C_Credit_Cards_Transaction = oCreditCard.TransactionItem(FromTRKey)

        Dim oDestCard =
            moCreditCards.Find(Function(x) x.Key = ToCCKey)
        oCreditCard.RemoveTransaction(FromTRKey)
        oDestCard.AddTransaction(oTrans, True)
    End Sub

    ''' <summary>
    ''' An out-of-range index makes Item return Nothing, so the call on oCard throws and the empty
    ''' Catch leaves the list unchanged. The ledger is removed before the card is taken out of the
    ''' list.
    ''' </summary>
    Public Sub RemoveAt(ByVal Index As Integer)
        Try
            Dim oCard As C_Credit_Card = Me.Item(Index)
            oCard.RemoveLedger()

            moCreditCards.Remove(oCard)
            ' The remaining cards are renumbered without gaps. For example, removing ListOrder 1
            ' from 0, 1, 2, 3 leaves 0, 1, 2.
            Me.UpdateListOrder()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Save()
        ' File.Delete does not throw when the file is missing. An empty collection therefore
        ' leaves no file, and the next load starts with an empty list.
        File.Delete(mtCollectionPath)

        If (moCreditCards.Count > 0) Then
            Dim oWriter As New StreamWriter(mtCollectionPath)
            Dim oXML As New XmlSerializer(moCreditCards.GetType)
            oXML.Serialize(oWriter, moCreditCards)
            oWriter.Close()
            oWriter.Dispose()
        End If
    End Sub

    Public Sub SortByListOrder()
        Me.SortIntoListOrderSequence()
    End Sub

    Public ReadOnly Property AllKeys As List(Of String)
        Get
            Dim oKeys As New List(Of String)

            For Each oCard In moCreditCards
                oKeys.Add(oCard.Key)
            Next

            Return oKeys
        End Get
    End Property

    ''' <summary>
    ''' As the Default property, this can be read as cards(categoryKey). It returns True at the
    ''' first card that has any activity with that outgo category.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Default Public ReadOnly Property CategoryKeyInUse(ByVal CategoryKey As String) _
        As Boolean
        Get
            For Each oCC In moCreditCards
                If oCC.AllActivity.Any(Function(x) x.OutgoCategoryKey = CategoryKey) Then _
                    Return True
            Next
            Return False
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return moCreditCards.Count
        End Get
    End Property

    Public ReadOnly Property CountOfActive As Integer
        Get
            Return moCreditCards.FindAll(Function(x) x.Active = True).Count
        End Get
    End Property

    Public ReadOnly Property CountOfHoliday(ByVal HolidayKey As String) _
        As Integer
        Get
            Dim iNumber As Integer = 0

            For Each oCard In moCreditCards
                If (oCard.HolidayAssigned(HolidayKey)) Then
                    iNumber = iNumber + 1
                End If
            Next

            Return iNumber
        End Get
    End Property

    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                ' FindIndex returns -1 when no card has the key.
                Dim iIndex As Integer =
                    moCreditCards.FindIndex(Function(x) x.Key = Key)
                Return iIndex
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The getter returns Nothing for an index outside 0 to Count-1, and the setter ignores such an
    ''' index.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Credit_Card
        Get
            Try
                Return moCreditCards(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(value As C_Credit_Card)
            Try
                moCreditCards(Index) = value
            Catch

            End Try
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Credit_Card
        Get
            Try
                ' Find returns Nothing when no card has the key.
                Return moCreditCards.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property ItemsByLetter(ByVal FirstLetter As String) As List(Of C_Credit_Card)
        Get
            ' A card matches when its name starts with the letter as given or with its lowercase
            ' form. "A" matches both "Amex" and "amex", but "a" does not match "Amex".
            Return moCreditCards.FindAll(Function(x) x.CardName.StartsWith(FirstLetter) OrElse
              x.CardName.StartsWith(FirstLetter.ToLower))
        End Get
    End Property

    Public ReadOnly Property ItemsByLoginID(ByVal LoginID As String) As List(Of C_Credit_Card)
        Get
            ' Only the argument is lowercased, so a card's LogonID must already be lowercase to
            ' match. For example, "Bob" is looked up as "bob".
            Dim tLoginID As String = LoginID.ToLower
            Return moCreditCards.FindAll(Function(x) x.LogonID = tLoginID)
        End Get
    End Property

    Public ReadOnly Property Items As List(Of C_Credit_Card)
        Get
            ' This returns the live list, so any change a caller makes to it changes this
            ' collection.
            Return moCreditCards
        End Get
    End Property

    Private Sub SortIntoListOrderSequence()
        ' List.Sort is not a stable sort, so cards that share a ListOrder value may change places
        ' relative to each other.
        moCreditCards.Sort(
            Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Private Sub UpdateListOrder()
        ' Starting at -1 means the first card in the current order gets ListOrder 0.
        Dim iListOrder = -1

        For Each oAccount In moCreditCards
            iListOrder = iListOrder + 1
            oAccount.ListOrder = iListOrder
        Next
    End Sub
End Class
