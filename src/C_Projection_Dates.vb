''' <summary>
''' Builds the projection's column dates and answers questions about them. The array alternates
''' between the 1st and the 15th of each month, each day shifted by the ColumnAdjustment INI value.
''' maDates(0) starts the income range (plus one day) and maDates(1) starts the payments range; the
''' second-last entry ends the income range and the last entry ends the payments range. The other
''' properties derive ranges, years and strings from these entries, which are built in the
''' constructor and never change afterwards.
''' </summary>
Public Class C_Projection_Dates


    ' Members, these called the backing stores
    Private maDates() As Date
    ' Methods
    ' Constructors
    Sub New(Months As Integer)
        BuildDates(Months, goCurrentDate.BaseDate)
    End Sub

    Sub New(Months As Integer, BaseDate As Date)
        BuildDates(Months, BaseDate)
    End Sub
    ' Properties
    Default Public ReadOnly Property DateInIncomeRange(ByVal InDate As C_Date) As Boolean
        Get
            ' Both ends are inclusive and the comparison is on sort strings. Because
            ' IncomeStartDate adds a day, a date equal to maDates(0) falls outside the range.
            If InDate.SortDateString >= IncomeStartDate.SortDateString _
                    AndAlso InDate.SortDateString <= IncomeEndDate.SortDateString Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property

    Public ReadOnly Property DateInPaymentRange(ByVal InDate As C_Date) As Boolean
        Get
            If InDate.SortDateString >= PaymentsStartDate.SortDateString _
                    AndAlso InDate.SortDateString <= PaymentsEndDate.SortDateString Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property

    ReadOnly Property IncomeEndDate() As C_Date
        Get

            Return New C_Date With {.BaseDate = maDates(UBound - 1)}

        End Get
    End Property

    ReadOnly Property IncomeStartDate() As C_Date
        Get

            Return New C_Date With {.BaseDate = maDates(0).AddDays(1)}

        End Get
    End Property

    ReadOnly Property Item(Index As Integer _
                          , Optional ByVal PlusOne As Boolean = False) As Date

        Get
            ' Added Option plus one for lifespan range processing
            Select Case PlusOne
                Case True
                    Return maDates(Index).AddDays(1)
                Case False
                    Return maDates(Index)
            End Select

        End Get

    End Property

    ReadOnly Property PaymentOverdueDate As C_Date
        Get
            ' The day before the first payment date, e.g. 14 March when maDates(1) is 15 March.
            Return New C_Date With {.BaseDate = maDates(1).AddDays(-1)}

        End Get
    End Property

    ReadOnly Property PaymentsEndDate(Optional ColumnNbr As Integer = -1) As C_Date
        Get
            Dim [cDate] As C_Date = New C_Date
            If ColumnNbr < 0 Then
                [cDate].BaseDate = maDates(UBound)
            Else
                ' For a given column the end is the day before the next entry, e.g. column 1 ends
                ' on 31 March when maDates(2) is 1 April.
                [cDate].BaseDate = maDates(ColumnNbr + 1).AddDays(-1)
            End If
            Return [cDate]
        End Get
    End Property

    ReadOnly Property PaymentsStartDate As C_Date
        Get
            Return New C_Date With {.BaseDate = maDates(1)}

        End Get
    End Property

    ReadOnly Property ProjectionYears As Integer()
        Get
            ' Lists every calendar year from the first entry to the last, e.g. 1 December 2024 to
            ' 15 June 2025 gives 2024 then 2025.
            Dim projYear As Integer = maDates(0).Year
            Dim projYearEnd As Integer = maDates(UBound).Year
            Dim projYears(0) As Integer
            Dim cArrays As New C_Arrays

            projYears(0) = projYear

            For iYear = projYear + 1 To projYearEnd
                cArrays.AddIntegerToArray(projYears, iYear)
            Next


            Return projYears
        End Get
    End Property

    ReadOnly Property SortDateString(ByVal Index As Integer) As String

        Get
            Dim cDateProperties As New C_DateProperties
            Try
                Return cDateProperties.SortDateString(maDates(Index))
            Catch exc As Exception
                Throw
            End Try

        End Get

    End Property

    Public ReadOnly Property SpendingMoneyStartDate(ByVal Funded As M_Enums.FundedOn) As C_Date
        Get
            Select Case Funded
                Case M_Enums.FundedOn.Both
                    Return IncomeStartDate
                Case Else
                    ' For other funding choices the start is one month before the first payment
                    ' date, plus a day, e.g. 16 February when maDates(1) is 15 March.
                    Return New C_Date With {.BaseDate = maDates(1).AddMonths(-1).AddDays(1)}
            End Select


        End Get
    End Property

    ReadOnly Property UBound As Integer
        Get
            Return maDates.GetUpperBound(0)
        End Get
    End Property

    ReadOnly Property Year(Index As Integer) As Integer

        Get
            Try
                Return maDates(Index).Year
            Catch exc As Exception
                ' An index outside the array returns 0 rather than throwing.
                Return 0
            End Try

        End Get

    End Property

    ' Functions
    Private Sub BuildDates(ByVal Months As Integer, BaseDate As Date)
        ' Although the array is odd in that it has two payments dates either side of an income date, it is actually the opposite - 2 
        ' income dates with payments in between. On screen one Baseline income date is immediately followed by it's two payment dates.
        ' Perversely, even though the method of the calculation is two income dates and two payment dates either side of each month
        ' change; it is simpler to define the array as, apparently, two payment dates with two income dates in between.
        ' Thus, in order to have the required pattern the starting income date has to be the fifteenth of month, not the 1st.
        Dim iDates As Integer = (Months * 2) + 2
        ' Months * 2 + 2 is the upper bound, so 6 months gives 15 entries (0 to 14) before the
        ' trim at the end.
        ReDim maDates(iDates)

        Dim incomeDate As Date = BaseDate
        Dim incomeDay As Integer = incomeDate.Day

        Dim columnAdj As Integer = Convert.ToInt32(LocalINIValues.ColumnAdjustment)

        Dim cDateMethods As New C_DateMethods


        ' With no adjustment, a base day of 1 stays, days 2 to 15 move to the 15th, and later days
        ' move to the 1st of the next month. For example, 10 March gives 15 March and 20 March
        ' gives 1 April.
        If columnAdj = 0 Then
            Select Case incomeDay
                Case 1
                    ' Do Nothing
                Case Is <= 15
                    incomeDay = 15
                Case Else
                    incomeDay = 1
                    ' Day 20 is only used for the month step; later code reads just the month and
                    ' the year of the result.
                    BaseDate = cDateMethods.BuildDate(BaseDate.Month.ToString _
                                                      , "20" _
                                                      , BaseDate.Year.ToString)

                    BaseDate = BaseDate.AddMonths(+1)
            End Select

        Else
            ' With an adjustment the same split is shifted by it. With ColumnAdjustment 2, days 1
            ' to 3 become the 3rd, days 4 to 17 become the 17th, and later days become the 3rd of
            ' the next month.
            Select Case incomeDay
                Case 1 To 1 + columnAdj
                    incomeDay = 1 + columnAdj
                Case 2 + columnAdj To 15 + columnAdj
                    incomeDay = 15 + columnAdj
                Case Else
                    incomeDay = 1 + columnAdj
                    BaseDate = cDateMethods.BuildDate(BaseDate.Month.ToString _
                                                      , "20" _
                                                      , BaseDate.Year.ToString)

                    BaseDate = BaseDate.AddMonths(+1)
            End Select

        End If

        incomeDate = cDateMethods.BuildDate(BaseDate.Month.ToString _
                                            , incomeDay.ToString _
                                            , BaseDate.Year.ToString)

        maDates(1) = incomeDate

        ' maDates(0) is the half-month column before maDates(1): the previous month's 15th when
        ' maDates(1) is a 1st, or the same month's 1st when it is a 15th.
        Select Case incomeDay
            Case 1 + columnAdj
                BaseDate = incomeDate.AddMonths(-1)
                maDates(0) = cDateMethods.BuildDate(BaseDate.Month.ToString _
                                                    , (15 + columnAdj).ToString _
                                                    , BaseDate.Year.ToString)

            Case 15 + columnAdj
                maDates(0) = cDateMethods.BuildDate(incomeDate.Month.ToString _
                                                    , (1 + columnAdj).ToString _
                                                    , incomeDate.Year.ToString)

        End Select

        ' Each step moves from a 1st to the 15th of the same month, or from a 15th to the 1st of
        ' the next month. incomeDay is re-read from the new date to pick the next step.
        For i = 2 To maDates.GetUpperBound(0)
            Select Case incomeDay
                Case 1 + columnAdj
                    incomeDate = cDateMethods.BuildDate(incomeDate.Month.ToString _
                                                        , (15 + columnAdj).ToString _
                                                        , incomeDate.Year.ToString)

                Case 15 + columnAdj
                    incomeDate = incomeDate.AddMonths(1)
                    incomeDate = cDateMethods.BuildDate(incomeDate.Month.ToString _
                                                        , (1 + columnAdj).ToString _
                                                        , incomeDate.Year.ToString)

            End Select

            maDates(i) = incomeDate
            incomeDay = incomeDate.Day
        Next

        ' When maDates(1) and maDates(2) fall in different months the last entry is dropped. For a
        ' base of 10 March with 6 months, 15 March and 1 April differ, so the upper bound goes
        ' from 14 to 13.
        If maDates(1).Month <> maDates(2).Month Then
            ReDim Preserve maDates(maDates.GetUpperBound(0) - 1)
        End If

    End Sub
    ' **************************************************************************************************


End Class
