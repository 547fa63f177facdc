''' <summary>
''' Holds one expected receipt: its date, amount, optional hours, a description, the key of the
''' income it came from and its own key. The date is held in a C_Date and exposed both as a Date and
''' as a sort string.
''' </summary>
Public Class C_Projection_Income
    ' Used to store expected income details for use in projections
    ' Members
    Private mcHours As Decimal = 0D
    Private mcReceiptAmount As Decimal = 0
    Private moReceiptDate As C_Date
    Private mtDescription As String = " "
    Private mtIncomeKey As String = String.Empty
    Private mtKey As String = String.Empty

    ' Methods
    ' Constructors
    Sub New()
        ' Each new item gets its own key from C_Key. C_Projection_Incomes.Add may still replace
        ' that key if another item in the list already has it.
        Dim cKey As New C_Key

        mtKey = cKey.Key
    End Sub
    ' Properties
    Property Description As String
        Get
            Return mtDescription
        End Get
        Set(value As String)
            mtDescription = value
        End Set
    End Property

    Property Hours As Decimal
        Get
            Return mcHours
        End Get
        Set(value As Decimal)
            mcHours = value
        End Set
    End Property

    Property IncomeKey As String
        Get
            Return mtIncomeKey
        End Get
        Set(value As String)
            mtIncomeKey = value
        End Set
    End Property

    Property Key As String
        Get
            Return mtKey
        End Get
        Set(value As String)
            mtKey = value
        End Set
    End Property

    Property ReceiptAmount As Decimal
        Get
            Return mcReceiptAmount
        End Get
        Set(value As Decimal)
            mcReceiptAmount = value
        End Set
    End Property

    Property ReceiptDate As Date
        Get
            ' moReceiptDate starts as Nothing, so ReceiptDate or ReceiptSortDate must be set
            ' before either is read.
            Return moReceiptDate.BaseDate
        End Get
        Set(value As Date)
            ' A new C_Date is made on each set, so the stored date is not shared with the caller
            ' or with other items.
            Dim [cDate] As New C_Date

            [cDate].BaseDate = value
            moReceiptDate = [cDate]
        End Set
    End Property

    Property ReceiptSortDate As String

        Get
            Return moReceiptDate.SortDateString
        End Get

        Set(value As String)
            Dim [cDate] As New C_Date
            Dim cDateMethods As New C_DateMethods

            [cDate].BaseDate = cDateMethods.BuildDate(value)
            moReceiptDate = [cDate]
        End Set

    End Property
End Class
