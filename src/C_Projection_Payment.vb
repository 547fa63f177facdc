''' <summary>
''' Holds one projected payment: its amount, date, description and a key. The key is generated when
''' the payment is created and can be replaced later. The date can be read or written either as a
''' Date or as a sort-date string, and both forms share one stored value.
''' </summary>
Public Class C_Projection_Payment

    Private mcPaymentAmount As Decimal
    Private moPaymentDate As C_Date
    Private mtDescription As String = " "
    Private mtKey As String = String.Empty

    ''' <summary>
    ''' Each new payment gets a fresh key from C_Key, which the collection's Add later makes unique
    ''' if needed.
    ''' </summary>
    Sub New()
        Dim loKey As New C_Key
        mtKey = loKey.Key
    End Sub
    Public Property Description As String
        Get
            Return mtDescription
        End Get
        Set(value As String)
            mtDescription = value
        End Set
    End Property
    Public Property Key As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property
    Public Property PaymentAmount As Decimal
        Get
            Return mcPaymentAmount
        End Get
        Set(value As Decimal)
            mcPaymentAmount = value
        End Set
    End Property
    Public Property PaymentDate As Date
        Get
            ' A date must be assigned before either date getter is read, because moPaymentDate
            ' starts as Nothing.
            Return moPaymentDate.BaseDate
        End Get
        Set(value As Date)
            ' A new C_Date is built on every assignment, so this payment never shares its stored
            ' date object with the caller.
            Dim loDate As New C_Date
            loDate.BaseDate = value
            moPaymentDate = loDate
        End Set
    End Property
    Public Property PaymentSortDate As String
        Get
            Return moPaymentDate.SortDateString
        End Get
        Set(value As String)
            Dim loDate As New C_Date
            Dim loDateMethods As New C_DateMethods
            ' The sort string is turned back into a Date by BuildDate, so both date properties
            ' read the same value.
            loDate.BaseDate = loDateMethods.BuildDate(value)
            moPaymentDate = loDate
        End Set
    End Property
End Class
