''' <summary>
''' Holds one statement's key, taken from C_Key at construction, along with its new balance, closing
''' date and payment due date. Both dates are stored as strings from C_DateMethods, and the due date
''' is written to XML as the "Due" element. The Date properties are XML-ignored views that turn an
''' empty string into Nothing and back. HasBeenPaid compares the stored due string with today's
''' string as text. NextProbableClosingDate treats a day of zero or less as month-end. With a
''' previous closing date, it steps forward a month at a time until the date is not before today.
''' Without one, it uses this month and moves on one month if that day has already passed.
''' </summary>
Public Class C_Credit_Cards_Statement
    Private mcNewBalance As Decimal = 0
    Private mtClosingDate As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtPaymentDueDate As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    <Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ClosingDate As Date
        Get
            If (mtClosingDate.Length <= 0) Then
                Return Nothing
            Else
                Dim oDates As New C_DateMethods
                Return oDates.BuildDate(mtClosingDate)
            End If
        End Get
        Set(value As Date)
            mtClosingDate = String.Empty

            If (value <> Nothing) Then
                If (IsDate(value) = True) Then
                    Dim oDates As New C_DateMethods
                    mtClosingDate = oDates(value)
                End If
            End If
        End Set
    End Property

    Public Property ClosingDateSortDate As String
        Get
            Return mtClosingDate
        End Get
        Set(value As String)
            mtClosingDate = value
        End Set
    End Property

    Public ReadOnly Property HasBeenPaid As Boolean
        Get
            Dim oDates As New C_DateMethods

            Return mtPaymentDueDate <
                     oDates(Now)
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

    Public Property NewBalance As Decimal
        Get
            Return mcNewBalance
        End Get
        Set(value As Decimal)
            mcNewBalance = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnoreAttribute()>
    Default Public ReadOnly Property NextProbableClosingDate(
        ByVal StatementClosingDay As Integer) As Date
        Get
            Dim oDate As New C_Date
            Dim dtToDate As C_Date

            Dim oDates As New C_DateMethods
            oDate.BaseDate = Me.ClosingDate

            If Me.ClosingDate <> Nothing Then ' find the next probable closing date
                dtToDate = New C_Date

                If StatementClosingDay <= 0 Then ' current or last closing date is last day in the month
                    Do Until (oDate.SortDateString >= dtToDate.SortDateString)
                        oDate.BaseDate = oDates.GetFirstDateInMonth(oDate.BaseDate)
                        oDate.AddMonths(1)
                        oDate.BaseDate = oDates.GetLastDateInMonth(oDate.BaseDate)
                    Loop
                Else
                    oDate.BaseDate =
                        oDates.BuildDate(Me.ClosingDate.Month.ToString,
                                         StatementClosingDay.ToString,
                                         Me.ClosingDate.Year.ToString)

                    Do Until (oDate.SortDateString >= dtToDate.SortDateString)
                        oDate.AddMonths(1)
                    Loop

                    ' The result is the first candidate that is not earlier than dtToDate.
                End If

            Else ' there is NO current or last closing date
                If StatementClosingDay <= 0 Then
                    oDate.BaseDate =
                        oDates.GetLastDateInMonth(Now)
                Else
                    oDate.BaseDate =
                        oDates.BuildDate(Now.Month.ToString,
                                         StatementClosingDay.ToString,
                                         Now.Year.ToString)
                    If (oDate.SortDateString <
                        oDates(Now)) Then
                        oDate.AddMonths(1)
                    End If
                End If
            End If

            Return oDate.BaseDate
        End Get
    End Property

    <Xml.Serialization.XmlIgnoreAttribute()>
    Public Property PaymentDueDate As Date
        Get
            If (mtPaymentDueDate.Length <= 0) Then
                Return Nothing
            Else
                Dim oDates As New C_DateMethods
                Return oDates.BuildDate(mtPaymentDueDate)
            End If
        End Get
        Set(value As Date)
            mtPaymentDueDate = String.Empty

            If (value <> Nothing) Then
                If (IsDate(value) = True) Then
                    Dim oDates As New C_DateMethods
                    mtPaymentDueDate = oDates(value)
                End If
            End If
        End Set
    End Property

    <Xml.Serialization.XmlElement(ElementName:="Due")>
    Public Property PaymentDueDateSortDate As String
        Get
            Return mtPaymentDueDate
        End Get
        Set(value As String)
            mtPaymentDueDate = value
        End Set
    End Property
End Class
