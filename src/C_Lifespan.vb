''' <summary>
''' Holds when a pattern starts and how it ends: with no end date, after a number of occurrences, or
''' at a stop date. Dates are kept as sort strings, and the Date-typed StartDate and StopDate
''' convert in and out of them. Only the string forms, the ending kind and the count are written to
''' XML. The full constructor checks its arguments and records a message instead of throwing, and
''' AnError and ErrorMsg expose that message.
''' </summary>
Public Class C_Lifespan
    ' Class to hold the details of when and how long a pattern is active

    ' Members
    Private meLifespanEnd As M_Enums.LifespanEnding = M_Enums.LifespanEnding.NoEndDate

    Private miOccursTimes As Integer = 0

    ''' <summary>
    ''' Starts non-empty, so an instance made by the parameterless constructor reports AnError. Only
    ''' the full constructor clears it, and no property setter changes it.
    ''' </summary>
    Private mtErrorMsg As String = "Lifespan object has not been populated"
    Private mtStartDate As String = String.Empty
    Private mtStopDate As String = String.Empty

    ' **************************************************************************************************
    ' Methods
    ' Constructors
    ' Parameterless used for serialisation to XML
    Public Sub New()
    End Sub

    Sub New(LifespanEnd As M_Enums.LifespanEnding _
            , StartDate As Date _
            , Optional OccursTimes As Integer = 0 _
            , Optional StopDate As Date = #12:00:00 AM#)

        meLifespanEnd = LifespanEnd
        ' The start must be stored before the stop-date check, because that check compares against
        ' mtStartDate. A stop on the same day as the start passes.
        Me.StartDate = StartDate
        mtErrorMsg = String.Empty
        Select Case LifespanEnd
            Case M_Enums.LifespanEnding.OccursNTimes
                ' A count of zero or less keeps miOccursTimes at 0 and sets the error, while
                ' meLifespanEnd still says OccursNTimes.
                If OccursTimes > 0 Then
                    miOccursTimes = OccursTimes
                Else
                    mtErrorMsg = "The Occurs N Times value must be more than zero"
                End If
            Case M_Enums.LifespanEnding.StopDate
                ' The default optional value #12:00:00 AM# is taken to mean that no stop date was
                ' given.
                If StopDate <> #12:00:00 AM# Then
                    Dim stopDateString As String = New C_DateProperties().SortDateString(StopDate)
                    If stopDateString >= mtStartDate Then
                        mtStopDate = stopDateString
                    Else
                        mtErrorMsg = "The Stop Date is before the Start Date"
                    End If
                Else
                    mtErrorMsg = "A Stop Date is required"
                End If
            Case M_Enums.LifespanEnding.NoEndDate
        End Select

    End Sub

    Public Function Clone() As C_Lifespan

        ' A shallow copy is enough here because every field is an enum, an Integer or a String.
        Return DirectCast(Me.MemberwiseClone(), C_Lifespan)

    End Function
    ' **************************************************************************************************
    ' Properties

    ReadOnly Property AnError As Boolean
        Get
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    ReadOnly Property ErrorMsg As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    <Xml.Serialization.XmlElement(ElementName:="LSE")>
    Property LifespanEnd As M_Enums.LifespanEnding
        ' Provided for XML serialization
        Get
            Return meLifespanEnd
        End Get
        Set(value As M_Enums.LifespanEnding)
            meLifespanEnd = value
        End Set
    End Property

    <Xml.Serialization.XmlElement(ElementName:="OT")>
    Property OccursTimes As Integer
        Get
            Return miOccursTimes
        End Get
        Set(value As Integer)
            miOccursTimes = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnore>
    Property StartDate() As Date
        Get
            Dim cDateMethods As New C_DateMethods
            ' Reads the sort string as four year characters, then two month characters, then the
            ' day, and passes them to BuildDate in the order month, day, year.
            Return cDateMethods.BuildDate(mtStartDate.Substring(4, 2), mtStartDate.Substring(6), mtStartDate.Substring(0, 4))
        End Get
        Set(value As Date)
            Dim cDateProperties As New C_DateProperties
            mtStartDate = cDateProperties.SortDateString(value)
        End Set
    End Property

    <Xml.Serialization.XmlElement(ElementName:="Start")>
    Property StartDateSortString As String
        ' Provided for XML serialization
        Get
            Return mtStartDate
        End Get
        Set(value As String)
            mtStartDate = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnore>
    Property StopDate() As Date
        Get
            Dim cDateMethods As New C_DateMethods
            Return cDateMethods.BuildDate(mtStopDate.Substring(4, 2), mtStopDate.Substring(6), mtStopDate.Substring(0, 4))
        End Get
        Set(value As Date)
            Dim cDateProperties As New C_DateProperties
            mtStopDate = cDateProperties.SortDateString(value)
        End Set
    End Property


    <Xml.Serialization.XmlElement(ElementName:="Stop")>
    Property StopDateSortString As String
        ' Provided for XML serialization
        Get
            Return mtStopDate
        End Get
        Set(value As String)
            mtStopDate = value
        End Set
    End Property

    ' **************************************************************************************************

End Class
