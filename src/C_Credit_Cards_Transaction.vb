''' <summary>
''' Holds one card transaction: a key taken from C_Key, the amount, a type that starts as Charge, a
''' description, a memo, a list position, an outgo category key written to XML as "CatKey", and a
''' statement key. A transaction counts as cleared once its statement key is non-empty. ClearedFlag
''' then returns "X"; otherwise it returns a single space. The date is stored as a C_DateMethods
''' string. TransactionDate is an XML-ignored view over that string that returns Nothing when the
''' string is empty, and setting it to Nothing stores an empty string.
''' </summary>
Public Class C_Credit_Cards_Transaction
    Private mcAmount As Decimal = 0
    Private meTransactionType As M_Enums.LedgerTransType =
        M_Enums.LedgerTransType.Charge
    Private miListOrder As Integer = 0
    Private mtDate As String = String.Empty
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtMemo As String = String.Empty
    Private mtOutgoCategoryKey As String = String.Empty
    Private mtStatementKey As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Amount As Decimal
        Get
            Return mcAmount
        End Get
        Set(value As Decimal)
            mcAmount = value
        End Set
    End Property

    Public ReadOnly Property ClearedFlag As String
        Get
            If (Me.IsCleared = True) Then
                Return "X"
            Else
                Return " "
            End If
        End Get
    End Property

    Public Property Description As String
        Get
            Return mtDescription
        End Get
        Set(value As String)
            mtDescription = value
        End Set
    End Property

    Public ReadOnly Property HasCategoryKey As Boolean
        Get
            Return mtOutgoCategoryKey.Length > 0
        End Get
    End Property

    Public ReadOnly Property IsCleared As Boolean
        Get
            Return mtStatementKey.Length > 0
        End Get
    End Property

    Public Property Key As String
        Get
            Return mtKey
        End Get
        Set(value As String)
            mtKey = value
        End Set
    End Property

    Public Property ListOrder As Integer
        Get
            Return miListOrder
        End Get
        Set(value As Integer)
            miListOrder = value
        End Set
    End Property

    Public Property Memo As String
        Get
            Return mtMemo
        End Get
        Set(value As String)
            mtMemo = value
        End Set
    End Property

    <Xml.Serialization.XmlElement(Elementname:="CatKey")>
    Public Property OutgoCategoryKey As String
        Get
            Return mtOutgoCategoryKey
        End Get
        Set(value As String)
            mtOutgoCategoryKey = value
        End Set
    End Property

    Public Property StatementKey As String
        Get
            Return mtStatementKey
        End Get
        Set(value As String)
            mtStatementKey = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnoreAttribute()>
    Public Property TransactionDate As Date
        Get
            If (mtDate.Length <= 0) Then
                Return Nothing
            Else
                Dim oDates As New C_DateMethods
                Return oDates.BuildDate(mtDate)
            End If
        End Get
        Set(value As Date)
            mtDate = String.Empty

            If (value <> Nothing) Then
                If (IsDate(value) = True) Then
                    Dim oDates As New C_DateMethods
                    mtDate = oDates(value)
                End If
            End If
        End Set
    End Property

    Public Property TransactionSortDate As String
        Get
            Return mtDate
        End Get
        Set(value As String)
            mtDate = value
        End Set
    End Property

    Public Property TransType As M_Enums.LedgerTransType
        Get
            Return meTransactionType
        End Get
        Set(value As M_Enums.LedgerTransType)
            meTransactionType = value
        End Set
    End Property
End Class
