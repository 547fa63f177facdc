''' <summary>
''' Describes a holiday by a yearly pattern, how many days it lasts, whether weekend dates are
''' observed, a list position and a next-observance year. Each HolidayDates overload hands these to
''' a new C_Pattern_Interpreter for the requested year and returns the dates it produces. Because
''' both overloads are default properties, they can be read as holiday(year) or holiday(year, start,
''' end).
''' </summary>
Public Class C_Holiday
    Private mbObserveOnWeekend As Boolean = True
    Private miListOrder As Integer = 0
    ''' <summary>
    ''' Zero by default; when set above the requested year, this year is interpreted instead.
    ''' </summary>
    Private miNextObservance As Integer = 0
    Private miNumberDays As Integer = 1
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty
    Private moPattern As New C_YearlyPattern

    ' Constructor
    Public Sub New()
        ' generate a new unique key
        Dim loKeyGenerator As New C_Key
        mtKey = loKeyGenerator.Key
    End Sub

    ' Methods
    Default Public ReadOnly Property HolidayDates(Year As Integer) As Date()
        Get
            ' Build an interpreter to establish the holiday's date
            Dim loInterpreter As New C_Pattern_Interpreter

            ' befoe we intrpret the holiday, get the year we want to use
            Dim liInterpretYear As Integer = Year
            ' Asking for year Y while NextObservance is Y + 1 interprets Y + 1; with
            ' NextObservance at its default 0, the requested year is used for any positive year.
            If miNextObservance > liInterpretYear Then liInterpretYear = miNextObservance

            ' Both the requested Year and the adjusted year go to the interpreter, along with the
            ' pattern, day count and weekend flag. Each read builds a new interpreter, so no
            ' results carry over between calls.
            loInterpreter.InterpretYearly(moPattern, True, miNumberDays, mbObserveOnWeekend, Year, liInterpretYear)
            Return loInterpreter.HolidayDates
        End Get
    End Property

    Default Public ReadOnly Property HolidayDates(Year As Integer, StartDate As Date, EndDate As Date) As Date()
        Get
            ' Build an interpreter to establish the holiday's date
            Dim loInterpreter As New C_Pattern_Interpreter

            ' befoe we intrpret the holiday, get the year we want to use
            Dim liInterpretYear As Integer = Year
            If miNextObservance > liInterpretYear Then liInterpretYear = miNextObservance

            loInterpreter.InterpretYearly(moPattern, True, miNumberDays, mbObserveOnWeekend, Year, liInterpretYear)
            ' The range overload differs only here, returning the interpreter's dates for
            ' StartDate and EndDate rather than its full list.
            Return loInterpreter.HolidayDates(StartDate, EndDate)
        End Get
    End Property

    ' Properties
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property
    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal Value As Integer)
            miListOrder = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property
    Public Property NextObservance() As Integer
        Get
            Return miNextObservance
        End Get
        Set(ByVal Value As Integer)
            miNextObservance = Value
        End Set
    End Property
    Public Property NumberDays() As Integer
        Get
            Return miNumberDays
        End Get
        Set(ByVal Value As Integer)
            miNumberDays = Value
        End Set
    End Property
    Public Property ObserveOnWeekend() As Boolean
        Get
            Return mbObserveOnWeekend
        End Get
        Set(ByVal Value As Boolean)
            mbObserveOnWeekend = Value
        End Set
    End Property
    Public Property Pattern() As C_YearlyPattern
        Get
            Return moPattern
        End Get
        Set(ByVal Value As C_YearlyPattern)
            moPattern = Value
        End Set
    End Property
End Class
