' Manages the whole set of savings, which is stored as a single XML file at the path passed to the
' constructor. The constructor loads that file if it exists, and Save rewrites it. Add and
' RemoveAt change only the in-memory list and the ledger file, so Save must be called to keep
' changes to savings. The list is kept in ListOrder order: Add gives a new item the next number
' and re-sorts, and RemoveAt renumbers the items from zero. Ledgers are matched to savings by Key,
' so Add makes the key unique before a ledger is created with it.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Savings

    ''' <summary>
    ''' If the file is missing, the list stays empty. If the file cannot be deserialized, a copy is
    ''' written beside it with ".bad" appended, overwriting any earlier copy, and the list also
    ''' stays empty.
    ''' </summary>
    Public Sub New(CollectionPath As String)

        mtCollectionPath = CollectionPath

        If System.IO.File.Exists(CollectionPath) Then
            '  'LOAD IT
            Dim oReader As New StreamReader(CollectionPath)
            ' The serializer is built from the list's runtime type, List(Of C_Saving), which must
            ' match the root of the file that Save writes.
            Dim x As New XmlSerializer(moSavings.GetType)

            Try
                moSavings = DirectCast(x.Deserialize(oReader), List(Of C_Saving))

            Catch ex As Exception
                File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try

            oReader.Close()
            oReader.Dispose()

        End If
    End Sub

    Public Sub Add(NewItem As C_Saving, CreateLedger As Boolean)
        Dim oItemKey As C_Key
        Dim tTempKey As String
        Dim oNewLedger As C_NewLedger
        Dim oLedgers As C_Ledgers

        '  'GIVE THE NEW ITEM A LIST ORDER
        '  'AND ADD IT
        NewItem.ListOrder = moSavings.Count

        '  'AVOID THE POSIBILITY OF A DUP KEY
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            '  'USE THIS KEY TO CALC A NEW ONE
            oItemKey = New C_Key
            ' C_Key is seeded with the clashing key, and IncrementKey is repeated until ItemByKey
            ' finds no saving with the result, so the loop ends on the first free key.
            oItemKey.PreviousKey = NewItem.Key

            Do
                oItemKey.IncrementKey()
                tTempKey = oItemKey.Key
            Loop While ItemByKey(tTempKey) IsNot Nothing

            NewItem.Key = tTempKey

        End If

        oNewLedger = New C_NewLedger

        If CreateLedger = True Then
            'WE STILL CREATE A LEDGER
            'EVEN IF THE SAVING WILL NOT BE ENTERED ON A CALENDAR
            'THIS IS BECAUSE THE LEDGER CONTAINS INFO LIKE CURRENT BALANCE ETC
            oLedgers = New C_Ledgers(gtApp_Ledgers_Path)
            ' The ledger is created with the final key, after any change, so the saving and its
            ' ledger share that key.
            oLedgers.Add(oNewLedger.NewLedger(LedgerType.Savings, NewItem.Key))
            oLedgers.Save()
        End If

        ' The new item has a ListOrder equal to the old count, for example 3 when the existing
        ' items are numbered 0 to 2, so the sort places it last.
        moSavings.Add(NewItem)
        SortIntoListOrderSequence()

    End Sub

    ''' <summary>
    ''' IndexOf returns -1 for an unknown key, and indexing with -1 throws. Only the exact string
    ''' "Yes" shows the item. The list is not re-sorted here, so SortByListOrder should be called
    ''' afterwards.
    ''' </summary>
    Public Sub ChangeListOrderAndHidden(Key As String, ListOrder As Integer, Shown As String)
        Dim iIndex As Integer

        iIndex = Me.IndexOf(Key)
        moSavings(iIndex).ListOrder = ListOrder

        If Shown = "Yes" Then
            moSavings(iIndex).Shown = True
        Else
            moSavings(iIndex).Shown = False
        End If

    End Sub

    ''' <summary>
    ''' Both sides are lowered before comparing, so "Rent" and "rent" count as the same name.
    ''' </summary>
    Public Function DupName(Name As String) As Boolean

        Return moSavings.Exists(Function(x) x.Name.ToLower = Name.ToLower)

    End Function

    ''' <summary>
    ''' An index out of range makes Item return Nothing, the RemoveLedger call on it throws, and the
    ''' Catch leaves the collection unchanged. On success the remaining items are renumbered.
    ''' </summary>
    Sub RemoveAt(Index As Integer)
        Dim oSaving As C_Saving

        Try
            oSaving = Me.Item(Index)

            oSaving.RemoveLedger()
            moSavings.Remove(oSaving)

            UpdateListOrder()

        Catch ex As Exception

        End Try

    End Sub

    Sub Save()
        Dim oWriter As StreamWriter
        Dim x As XmlSerializer

        ' Deleting first means that an empty collection leaves no file, which the constructor then
        ' reads as an empty list.
        System.IO.File.Delete(mtCollectionPath)

        If moSavings.Count > 0 Then
            oWriter = New StreamWriter(mtCollectionPath)
            x = New XmlSerializer(moSavings.GetType)
            x.Serialize(oWriter, moSavings)
            oWriter.Close()
            oWriter.Dispose()
        End If

    End Sub

    Sub SortByListOrder()
        SortIntoListOrderSequence()
    End Sub

    ''' <summary>
    ''' The loop stops at the first saving whose IncomeKey matches.
    ''' </summary>
    ReadOnly Property AnySavingsTiedToIncome(IncomeKey As String) As Boolean
        Get
            Dim bReturnVal As Boolean

            bReturnVal = False

            For Each Saving As C_Saving In moSavings
                If Saving.IncomeKey = IncomeKey Then
                    bReturnVal = True
                    Exit For

                End If
            Next

            Return bReturnVal

        End Get
    End Property

    ReadOnly Property AllKeys As List(Of String)
        Get
            Dim oReturnVal As New List(Of String)

            For Each oSaving As C_Saving In moSavings
                oReturnVal.Add(oSaving.Key)

            Next

            Return oReturnVal

        End Get
    End Property

    ReadOnly Property Count() As Integer
        Get
            Return moSavings.Count
        End Get
    End Property

    ReadOnly Property CountOfShown() As Integer
        Get
            Return moSavings.FindAll(Function(x) x.Shown = True).Count
        End Get
    End Property

    ''' <summary>
    ''' FindIndex already returns -1 when the key is absent; the Catch is a second path to the same
    ''' value.
    ''' </summary>
    ReadOnly Property IndexOf(Key As String) As Integer
        Get

            Try
                Return moSavings.FindIndex(Function(x) x.Key = Key)

            Catch ex As Exception
                Return -1
            End Try

        End Get
    End Property

    ''' <summary>
    ''' The getter returns Nothing for an index out of range, and the setter ignores one. Setting
    ''' does not re-sort by ListOrder.
    ''' </summary>
    Property Item(Index As Integer) As C_Saving
        Get
            Try
                Return moSavings.Item(Index)

            Catch ex As Exception
                Return Nothing
            End Try

        End Get

        Set(Value As C_Saving)
            Try
                moSavings.Item(Index) = Value

            Catch ex As Exception

            End Try

        End Set
    End Property

    ReadOnly Property ItemByKey(Key As String) As C_Saving
        Get
            Dim oReturnVal As C_Saving

            Try
                oReturnVal = moSavings.Find(Function(x) x.Key = Key)

            Catch ex As Exception
                oReturnVal = Nothing
            End Try

            Return oReturnVal
        End Get

    End Property

    ReadOnly Property Items() As List(Of C_Saving)
        Get
            Return moSavings
        End Get
    End Property

    ReadOnly Property SavingsTiedToIncome(IncomeKey As String) As List(Of C_Saving)
        Get
            Return moSavings.FindAll(Function(x) x.IncomeKey = IncomeKey)
        End Get
    End Property

    ''' <summary>
    ''' Adds up the Amount of every saving tied to the income; for example, amounts 5 and 10 give
    ''' 15.
    ''' </summary>
    ReadOnly Property TotalIncomeSavingPercent(IncomeKey As String) As Decimal
        Get
            Dim cReturnVal As Decimal
            Dim oSavings As List(Of C_Saving)

            cReturnVal = 0

            oSavings = SavingsTiedToIncome(IncomeKey)

            For Each Saving As C_Saving In oSavings
                cReturnVal += Saving.Amount

            Next

            Return cReturnVal

        End Get
    End Property

    ''' <summary>
    ''' Loads the bill and credit card collections from their files on each read and keeps only the
    ''' savings whose Key neither collection reports as linked.
    ''' </summary>
    ReadOnly Property UnlinkedItems As List(Of C_Saving)
        Get
            Dim oReturnVal As New List(Of C_Saving)
            Dim oBills As C_Bills
            Dim oCreditCards As C_Credit_Cards

            oBills = New C_Bills(M_Members.gtApp_Bills_Path)
            oCreditCards = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)

            For Each Saving As C_Saving In moSavings
                If oBills.LedgerIsLinked(Saving.Key) = False Then
                    If oCreditCards.LedgerIsLinked(Saving.Key) = False Then
                        oReturnVal.Add(Saving)
                    End If
                End If
            Next

            oBills = Nothing
            oCreditCards = Nothing

            Return oReturnVal

        End Get
    End Property

    Private Sub SortIntoListOrderSequence()
        ' List.Sort is not stable, so items with equal ListOrder values can come back in either
        ' order.
        moSavings.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    ''' <summary>
    ''' Numbers the items 0 to n-1 by their current position; for example, after the middle one of
    ''' orders 0, 1 and 2 is removed, the remaining two become 0 and 1.
    ''' </summary>
    Private Sub UpdateListOrder()
        Dim iItemIndex As Integer

        iItemIndex = -1

        For Each Saving As C_Saving In moSavings
            iItemIndex += 1
            Saving.ListOrder = iItemIndex
        Next

    End Sub

    Private mtCollectionPath As String = String.Empty
    Private moSavings As New List(Of C_Saving)

End Class
