''' <summary>
''' Supplies month and weekday names, ordinal suffixes and yyyyMMdd sort strings. Its range checks
''' turn dates into sort strings and compare them as text, inclusive at both ends. The name lookups
''' catch exceptions from the Visual Basic DateAndTime functions and return an empty string instead.
''' RangesOverlap relies on C_Date's string default property for each endpoint test and on
''' C_DateMethods to turn sort strings back into dates.
''' </summary>
Public Class C_DateProperties
    Private Const strZERO As String = "0"
    Private Const strONE As String = "1"
    Private Const strTWO As String = "2"
    Private Const strTHREE As String = "3"    
    
    ''' <summary>
    ''' Dates are reduced to sort strings first, so time of day has no effect on the result.
    ''' </summary>
    Default Public ReadOnly Property DateWithinRange(ByVal TheDate As Date, ByVal RngStart As Date, ByVal RngEnd As Date) As Boolean
    Get
		Return DateInRange(SortDateString(TheDate), SortDateString(RngStart), SortDateString(RngEnd))
    End Get
    End Property
    ''' <summary>
    ''' All three arguments must already be sort strings in the same format.
    ''' </summary>
    Default Public ReadOnly Property DateWithinRange(ByVal TheDate As String, ByVal RngStart As String, ByVal RngEnd As String) As Boolean
    Get
		Return DateInRange(TheDate, RngStart, RngEnd)
    End Get
    End Property
    
    ''' <summary>
    ''' A number the DateAndTime function rejects gives an empty string instead of an exception.
    ''' </summary>
    Public ReadOnly Property MonthName(ByVal MonthNbr As Integer) As String
	Get
		Try
			MonthName = DateAndTime.MonthName(MonthNbr, False)
		Catch exc As Exception
			MonthName = String.Empty
		End Try
	End Get
	End Property
	
    Public ReadOnly Property MonthNameAbbrev(ByVal MonthNbr As Integer) As String
	Get
		Try
			MonthNameAbbrev = DateAndTime.MonthName(MonthNbr, True)
		Catch exc As Exception
			MonthNameAbbrev = String.Empty
		End Try
	End Get
	End Property
	
	''' <summary>
	''' Fills twelve names starting at FirstMonth and wrapping past December, so 7 gives July
	''' through June.
	''' </summary>
	Public ReadOnly Property MonthNames(Optional ByVal FirstMonth As Integer = 1) As String()
	Get
		Dim MNames(11) As String
		For X As Integer = 0 To 11
			MNames(X) = DateAndTime.MonthName(FirstMonth, False)
			FirstMonth += 1
			If FirstMonth > 12 Then FirstMonth = 1
		Next
		Return MNames
	End Get
	End Property
	
	Public Function OrdinalNumber(ByVal Number As Integer) As String
	OrdinalNumber = Number.ToString
	Dim OrdSfx As String = "th"
	
	' Example: 112 Mod 100 is 12, so it keeps th and gives 112th, while 21 ends in 1 and gives
	' 21st.
	Select Case Number Mod 100
	Case 11 To 13
		' --- these don't follow the rule below, but the 2-digit cases will always end with "th"
	Case Else
		Select Case OrdinalNumber.Substring(OrdinalNumber.Length - 1, 1)
		Case strONE
			OrdSfx = "st"
		Case strTWO
			OrdSfx = "nd"
		Case strTHREE
			OrdSfx = "rd"
		End Select
	End Select
	OrdinalNumber = OrdinalNumber & OrdSfx
	End Function
	
    ''' <summary>
    ''' Month and day are zero-padded but the year is not, so a four-digit year gives eight
    ''' characters that sort like the dates.
    ''' </summary>
    Public ReadOnly Property SortDateString(ByVal InDate As Date) As String
    Get
        Dim strDate As New System.Text.StringBuilder
        With strDate
            .Append(InDate.Year.ToString)
            .Append(InDate.Month.ToString.PadLeft(2, "0"c))
            .Append(InDate.Day.ToString.PadLeft(2, "0"c))
        End With
        Return strDate.ToString
    End Get
    End Property
    
    ''' <summary>
    ''' With FirstDayOfWeek.System, the day that number 1 names follows the system's
    ''' first-day-of-week setting.
    ''' </summary>
    Public ReadOnly Property WeekdayName(ByVal WeekdayNbr As Integer) As String
	Get
		Try
			WeekdayName = DateAndTime.WeekdayName(WeekdayNbr, False, Microsoft.VisualBasic.FirstDayOfWeek.System)
		Catch exc As Exception
			WeekdayName = String.Empty
		End Try
	End Get
	End Property
	
    Public ReadOnly Property WeekdayNameAbbrev(ByVal WeekdayNbr As Integer) As String
	Get
		Try
			WeekdayNameAbbrev = DateAndTime.WeekdayName(WeekdayNbr, True, Microsoft.VisualBasic.FirstDayOfWeek.System)
		Catch exc As Exception
			WeekdayNameAbbrev = String.Empty
		End Try
	End Get
	End Property
	
	Private Function DateInRange(ByVal TestDate As String, ByVal RngStart As String, ByVal RngEnd As String) As Boolean
	If TestDate >= RngStart AndAlso TestDate <= RngEnd Then
		Return True
	Else
		Return False
	End If
	End Function
    Friend Sub DisplayError(ByVal ErrMsg As String, Optional ByVal ErrTitle As String = "Error")
    ' The cursor is reset first so a busy cursor does not stay over the message box.
    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Windows.Forms.MessageBox.Show(ErrMsg, ErrTitle, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
    End Sub    

    ''' <summary>
    ''' Two ranges overlap when any endpoint of one lies inside the other. For example, 1-10 and
    ''' 5-20 overlap through 10, while 1-30 with 5-10 is caught only by the later check that 5 lies
    ''' in 1-30. A reversed range is reported through C_DisplayError and gives False.
    ''' </summary>
    Private Function RangesOverlap(ByVal RngOneStart As String, ByVal RngOneEnd As String, ByVal RngTwoStart As String, ByVal RngTwoEnd As String) As Boolean
    RangesOverlap = False
    If RngOneStart > RngOneEnd Then
        Dim DsplyErr As New C_DisplayError("First range start date is after the end date", "Error", False)
        Return RangesOverlap
    End If
    If RngTwoStart > RngTwoEnd Then
        Dim DsplyErr As New C_DisplayError("Second range start date is after the end date", "Error", False)
        Return RangesOverlap
    End If
    Dim TestDate As New C_Date(RngOneStart)
    Dim Dm As New C_DateMethods
    ' --- see if 1 is in 2
    If TestDate(RngTwoStart, RngTwoEnd) = True Then
        RangesOverlap = True
        Exit Function
    End If
    ' --- see if 1 is in 2
    TestDate.BaseDate = Dm.BuildDate(RngOneEnd)
    If TestDate(RngTwoStart, RngTwoEnd) = True Then
        RangesOverlap = True
        Exit Function
    End If
    ' --- see if 2 is in 1
    TestDate.BaseDate = Dm.BuildDate(RngTwoStart)
    If TestDate(RngOneStart, RngOneEnd) = True Then
        RangesOverlap = True
        Exit Function
    End If
    ' --- see if 2 is in 1
    TestDate.BaseDate = Dm.BuildDate(RngTwoEnd)
    If TestDate(RngOneStart, RngOneEnd) = True Then
        RangesOverlap = True
        Exit Function
    End If
    
    End Function
End Class
