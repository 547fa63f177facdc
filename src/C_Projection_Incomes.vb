''' <summary>
''' Keeps a list of projection items with lookups by key, by date and by position, and on request
''' finds the earliest and latest receipt dates. Add gives each item a key not yet in the list.
''' Items exposes the live list, so callers can add to it directly without that check. FirstDate and
''' LastDate are set only by SetDateRange.
''' </summary>
Public Class C_Projection_Incomes
    ' Must be an ordered list, as FindIndex gets the nth occurence, not the nth date order

    Private maFirstDate As New C_Date
    Private maLastDate As New C_Date
    Private mbDatesInitialized As Boolean = False
    Private moProjectionIncomes As New List(Of C_Projection_Income)

    Sub Add(ByVal NewItem As C_Projection_Income)
        Dim cKey As C_Key

        ' On a duplicate key, C_Key increments from the clashing key until it finds one not in the
        ' list, and the new key is written back into the item.
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            cKey = New C_Key
            cKey.PreviousKey = NewItem.Key

            Do
                cKey.IncrementKey()
            Loop While ItemByKey(cKey.Key) IsNot Nothing

            NewItem.Key = cKey.Key

        End If

        moProjectionIncomes.Add(NewItem)

    End Sub


    Sub Remove(Item As C_Projection_Income)
        Try
            moProjectionIncomes.Remove(Item)
        Catch exc As Exception

        End Try

    End Sub

    Sub RemoveByKey(Key As String)
        Dim updCollection As New List(Of C_Projection_Income)

        For Each item As C_Projection_Income In moProjectionIncomes
            If item.Key <> Key Then
                updCollection.Add(item)
            End If
        Next

        ' The list is replaced, so a list obtained earlier from Items no longer reflects this
        ' collection.
        moProjectionIncomes = updCollection
    End Sub

    ReadOnly Property Count As Integer
        Get
            Return moProjectionIncomes.Count
        End Get
    End Property

    ReadOnly Property FirstDate As C_Date
        Get
            Return maFirstDate
        End Get
    End Property

    Default ReadOnly Property IndexOf(ByVal Key As String) As Integer

        Get
            Try
                ' Returns -1 when no item has the key.
                Return moProjectionIncomes.FindIndex(Function(x) x.Key = Key)
            Catch exc As Exception
                Return -1
            End Try

        End Get

    End Property

    ReadOnly Property IndexOfDate(ByVal ReceiptSortDate As String) As Integer

        Get
            Dim iIndex As Integer

            iIndex = moProjectionIncomes.FindIndex(Function(x) x.ReceiptSortDate = ReceiptSortDate)

            ' When no item has the exact date, the loop returns the position of the first item
            ' dated on or before it, or Count - 1 if there is none. For example, items on 1, 15
            ' and 29 March searched for 20 March give 0.
            If iIndex < 0 Then
                For Each incomeItem In moProjectionIncomes
                    iIndex += 1
                    If incomeItem.ReceiptSortDate <= ReceiptSortDate Then
                        Exit For
                    End If
                Next
            End If

            Return iIndex

        End Get

    End Property

    Property Item(ByVal Index As Integer) As C_Projection_Income


        Get

            ' An index out of range returns Nothing here, and the setter ignores it.
            Try
                Return moProjectionIncomes.Item(Index)
            Catch exc As Exception
                Return Nothing
            End Try

        End Get

        Set(Value As C_Projection_Income)

            Try
                moProjectionIncomes.Item(Index) = Value
            Catch exc As Exception

            End Try

        End Set

    End Property

    ReadOnly Property ItemByKey(ByVal Key As String) As C_Projection_Income
        Get
            Try
                Return moProjectionIncomes.Find(Function(x) x.Key = Key)
            Catch exc As Exception
                Return Nothing
            End Try

        End Get

    End Property

    ReadOnly Property Items As List(Of C_Projection_Income)
        Get
            Return moProjectionIncomes
        End Get
    End Property

    ReadOnly Property LastDate As C_Date
        Get
            Return maLastDate
        End Get
    End Property

    Sub SetDateRange()

        ' An empty list leaves FirstDate and LastDate as they were; otherwise the first item seeds
        ' both and later items widen them. The same C_Date objects are updated in place, so
        ' references taken from FirstDate and LastDate see the new values.
        mbDatesInitialized = False

        Dim [cDate] As New C_Date

        For Each incomeItem In moProjectionIncomes
            Select Case mbDatesInitialized
                Case False
                    maFirstDate.BaseDate = incomeItem.ReceiptDate
                    maLastDate.BaseDate = incomeItem.ReceiptDate
                    mbDatesInitialized = True
                Case True
                    [cDate].BaseDate = incomeItem.ReceiptDate
                    If [cDate].SortDateString < maFirstDate.SortDateString Then
                        maFirstDate.BaseDate = incomeItem.ReceiptDate
                    End If
                    If [cDate].SortDateString > maLastDate.SortDateString Then
                        maLastDate.BaseDate = incomeItem.ReceiptDate
                    End If
            End Select
        Next

    End Sub


End Class
