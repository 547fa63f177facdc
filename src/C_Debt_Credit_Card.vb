' Holds one credit card debt as a record that is saved to XML: its balance, interest rate, minimum
' payment, remaining balance, payment count and next due date. The constructor takes a key from
' C_Key. When the record is loaded from XML, the Key setter replaces that key with the stored one.
' The due date exists only as a string field. NextDueDate converts to and from that string through
' C_DateMethods and is kept out of the XML, so NextDueDateSortDate is the form that is written and
' read back.
Imports System.Xml.Serialization

Public Class C_Debt_Credit_Card

    ''' <summary>
    ''' XmlSerializer also runs this constructor when loading, so a loaded record briefly holds a
    ''' fresh key until the stored Key is assigned.
    ''' </summary>
    Sub New()
        Dim oItemKey As New C_Key
        mtKey = oItemKey.Key
    End Sub

    Property Balance As Decimal
        Get
            Return mcBalance
        End Get
        Set(value As Decimal)
            mcBalance = value
        End Set
    End Property

    Property Checked As Boolean
        Get
            Return mbChecked
        End Get
        Set(value As Boolean)
            mbChecked = value
        End Set
    End Property

    Property InterestRate As Decimal
        Get
            Return mcInterestRate
        End Get
        Set(value As Decimal)
            mcInterestRate = value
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

    Property MinimumPayment As Decimal
        Get
            Return mcMinimumPayment
        End Get
        Set(value As Decimal)
            mcMinimumPayment = value
        End Set
    End Property

    Property MinPaymentText As String
        Get
            Return mtMinPaymentText
        End Get
        Set(value As String)
            mtMinPaymentText = value
        End Set
    End Property

    Property Name As String
        Get
            Return mtName
        End Get
        Set(value As String)
            mtName = value
        End Set
    End Property

    ''' <summary>
    ''' Marked XmlIgnore so the date is written only once, as the string behind NextDueDateSortDate;
    ''' both properties read and write the same field.
    ''' </summary>
    <XmlIgnore>
    Property NextDueDate As Date
        Get
            Dim oDateMethods As New C_DateMethods

            ' An empty stored string returns Nothing, which for a Date is its default value, so
            ' callers should compare against that default rather than against a null.
            If mtNextDueDate.Length <= 0 Then
                Return Nothing
            Else
                Return oDateMethods.BuildDate(mtNextDueDate)
            End If

        End Get

        Set(ByVal NextDueDate As Date)
            Dim oDateMethods As C_DateMethods

            ' Clearing first means that assigning Nothing leaves the field empty instead of
            ' keeping the previous due date.
            mtNextDueDate = String.Empty

            If NextDueDate <> Nothing Then
                If IsDate(NextDueDate) Then

                    oDateMethods = New C_DateMethods
                    mtNextDueDate = oDateMethods(NextDueDate)

                End If
            End If

        End Set

    End Property

    ''' <summary>
    ''' Raw serialized form of the due date; whatever string is stored here is passed unchanged to
    ''' BuildDate when NextDueDate is read.
    ''' </summary>
    Property NextDueDateSortDate As String
        Get
            Return mtNextDueDate
        End Get

        Set(Value As String)
            mtNextDueDate = Value
        End Set

    End Property

    Property Payments As Integer
        Get
            Return miPayments
        End Get
        Set(value As Integer)
            miPayments = value
        End Set
    End Property

    Property RemainingBalance As Decimal
        Get
            Return mcRemainingBalance
        End Get
        Set(value As Decimal)
            mcRemainingBalance = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults give a new card zero amounts, no due date and unchecked status until values are set
    ''' or loaded.
    ''' </summary>
    Private mbChecked As Boolean = False
    Private mcBalance As Decimal = 0
    Private mcInterestRate As Decimal = 0
    Private mcMinimumPayment As Decimal = 0
    Private mcRemainingBalance As Decimal = 0
    Private miPayments As Integer = 0
    Private mtKey As String = String.Empty
    Private mtMinPaymentText As String = String.Empty
    Private mtNextDueDate As String = String.Empty
    Private mtName As String = String.Empty

End Class
