' Holds one unscheduled payment for XML serialization, keeping both dates as sort-date strings in
' private fields. The Date-typed properties are marked XmlIgnore and convert to and from those
' strings through C_DateMethods and C_DateProperties, so only the string forms are written.
' GetAsOneOnlinePayment copies the description, due date and amount into a new C_Payment marked as
' paid online.
Option Explicit On
Option Strict On

Imports System.Xml.Serialization

' For the payment tab - would include transactions, cash, online, etc.
' Otherwise, unrecorded others i.e. unscheduled payments

Public Class C_Unscheduled_Payment

    Private mbOneOnlinePayment As Boolean = False

    Private mcAmount As Decimal = 0
    Private mtDatePaid As String = String.Empty
    Private mtDescription As String = String.Empty
    Private mtDueDate As String = String.Empty

    ''' <summary>
    ''' The amount goes through Math.Abs, so -25.50 and 25.50 both give a projected amount of 25.50.
    ''' </summary>
    Public Function GetAsOneOnlinePayment() As C_Payment
        GetAsOneOnlinePayment = New C_Payment

        With GetAsOneOnlinePayment

            .Name = mtDescription

            .DueDateSortDate = mtDueDate
            .ProjectedAmount = Math.Abs(Amount)
            .HowIsPaid = M_Enums.HowPaid.Online
        End With

    End Function


    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set
            mcAmount = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property DatePaid() As Date
        Get
            ' An empty stored string returns the default Date value rather than raising an error.
            If mtDatePaid.Length <= 0 Then
                Return Nothing
            Else
                Dim moDates = New C_DateMethods
                Return moDates.BuildDate(mtDatePaid)
            End If
        End Get
        Set
            ' The stored text is cleared first, so assigning Nothing leaves no paid date.
            mtDatePaid = String.Empty

            If Value <> Nothing AndAlso IsDate(Value) = True Then
                Dim moDates = New C_DateMethods
                mtDatePaid = moDates.ConvertToSortDate(Value)
            End If
        End Set
    End Property

    Public Property DatePaidSortDate() As String
        Get
            Return mtDatePaid
        End Get
        Set
            mtDatePaid = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set
            mtDescription = Value
        End Set
    End Property


    <XmlIgnore()>
    Public Property DueDate() As Date
        Get
            If mtDueDate.Length <= 0 Then
                Return Nothing
            End If

            Dim moDates = New C_DateMethods

            With mtDueDate
                ' Splits the string by position: characters 4-5, 6 onward, then 0-3. It needs at
                ' least seven characters; a shorter non-empty string throws from Substring.
                Return moDates.BuildDate(.Substring(4, 2), .Substring(6), .Substring(0, 4))
            End With

        End Get
        Set
            ' The setter converts through C_DateProperties.SortDateString while the getter
            ' rebuilds through C_DateMethods, so the string written here must fit the positions
            ' the getter slices.
            Dim moDates = New C_DateProperties

            mtDueDate = moDates.SortDateString(Value)

        End Set
    End Property

    ''' <summary>
    ''' Serialized under the element name Due; this string is the only form of the due date that is
    ''' written.
    ''' </summary>
    <XmlElement(ElementName:="Due")>
    Public Property DueDateSortString() As String
        Get
            Return mtDueDate
        End Get
        Set
            mtDueDate = Value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property HasDatePaid() As Boolean
        Get
            ' True only when the stored paid-date text is exactly eight characters; any other
            ' length, including empty, reads as False.
            Return mtDatePaid.Length = 8
        End Get

    End Property

    Public Property OneOnlinePayment() As Boolean
        Get
            Return mbOneOnlinePayment
        End Get
        Set
            mbOneOnlinePayment = Value
        End Set
    End Property


End Class
