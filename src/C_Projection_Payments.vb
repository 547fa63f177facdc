''' <summary>
''' Ordered list of projected payments with lookup by position or by key. Add keeps keys unique
''' within the collection. Lookups and the indexed setter catch exceptions and return Nothing or -1
''' instead of throwing. Items exposes the live list, so changes made through it affect the
''' collection directly.
''' </summary>
Public Class C_Projection_Payments

    Private moProjectionPayments As New List(Of C_Projection_Payment)

    Public Sub Add(ByVal NewItem As C_Projection_Payment)
        ' A duplicate key is replaced by incrementing from it until a key is found that no stored
        ' payment uses.
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim loKey As New C_Key
            loKey.PreviousKey = NewItem.Key
            Do
                loKey.IncrementKey()
            Loop While Me.ItemByKey(loKey.Key) IsNot Nothing
            NewItem.Key = loKey.Key
        End If

        moProjectionPayments.Add(NewItem)

    End Sub
    Public Sub Remove(ByVal Item As C_Projection_Payment)

        Try
            moProjectionPayments.Remove(Item)
        Catch ex As Exception
        End Try

    End Sub
    ReadOnly Property Count As Integer
        Get
            Return moProjectionPayments.Count
        End Get
    End Property
    ''' <summary>
    ''' This is the default property, so payments(key) returns the position of that key, or -1 when
    ''' no payment has it.
    ''' </summary>
    Default ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                Return moProjectionPayments.FindIndex(Function(x As C_Projection_Payment) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try

        End Get
    End Property
    ''' <summary>
    ''' An index out of range returns Nothing on read, and a write to one is ignored.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Projection_Payment
        Get
            Try

                Return moProjectionPayments(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Projection_Payment)
            Try
                moProjectionPayments(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Projection_Payment
        Get
            Try
                Return moProjectionPayments.Find(Function(x As C_Projection_Payment) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property
    ReadOnly Property Items As List(Of C_Projection_Payment)
        Get
            Return moProjectionPayments
        End Get
    End Property
    ''' <summary>
    ''' Both ends are inclusive, and the comparison is done on sort-date strings.
    ''' </summary>
    ReadOnly Property ItemsDue(ByVal FromDate As C_Date, ByVal ToDate As C_Date) As List(Of C_Projection_Payment)
        Get
            Return moProjectionPayments.FindAll(Function(x As C_Projection_Payment) x.PaymentSortDate >= FromDate.SortDateString _
                                               And x.PaymentSortDate <= ToDate.SortDateString)
        End Get
    End Property

End Class
