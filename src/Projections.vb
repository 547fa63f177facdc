''' <summary>
''' Builds the ending date of a projection period and the holiday dates that fall in it.
''' C_Calculate_Projection_Dates picks the ending date from local settings and passes it with a
''' month count to C_Projection_Dates. The holiday classes read that object's years, expand each
''' named holiday of an income or bill into its dated days, and keep them as a de-duplicated, sorted
''' list of date strings, which the lookups then match against.
''' </summary>
Public Class C_Calculate_Projection_Dates

#Region "Member Variables"

  Private moProjectionDates As C_Projection_Dates = Nothing

#End Region 'Member Variables - End

#Region "Methods"

  Public Sub New(NbrMonths As Integer)
    Dim loEndingDate As Date
    ' A static projection ends on the day before the configured date, so a setting of 1 Jul gives
    ' 30 Jun. Otherwise the shared base date is used unchanged.
    Select Case M_Members.LocalINIValues.StaticProjection
    Case True
      Dim loDate As New C_DateMethods
      loEndingDate = loDate.BuildDate(M_Members.LocalINIValues.StaticProjectionDate)
      loEndingDate = loEndingDate.AddDays(-1)
    Case Else
      loEndingDate = M_Members.goProjectionBaseDate.BaseDate
    End Select
    moProjectionDates = New C_Projection_Dates(NbrMonths, loEndingDate)
  End Sub

#End Region 'Methods - End

#Region "Properties"
  Public ReadOnly Property ProjectionDates As C_Projection_Dates
    Get
      Return moProjectionDates
    End Get
  End Property

#End Region 'Properties - End

End Class
''' <summary>
''' Holidays observed by one income or bill, expanded into date strings for every projection year.
''' </summary>
Public Class C_Get_Holidays

#Region "Member Variables"

  Private moProjectionHolidays As List(Of String) = New List(Of String)

#End Region ' Member Variables - End

#Region "Methods"

  Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)
    Dim loHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
    Dim loHoliday As C_Holiday
    Dim laHolidays() As DateTime = {}
    Dim loCurrentDate As New C_Date
    ' Keys with no matching holiday definition are skipped.
    For Each ltHoliday As String In Income.Holidays
      loHoliday = loHolidays.ItemByKey(ltHoliday)
      If loHoliday IsNot Nothing Then
        For Each liYear As Integer In ProjectionDates.ProjectionYears
          laHolidays = loHoliday.HolidayDates(liYear)
          ' GetUpperBound(0) is -1 for an empty array, so a year with no dates adds nothing.
          For liIndx As Integer = 0 To laHolidays.GetUpperBound(0)
            loCurrentDate.BaseDate = laHolidays(liIndx)
            ' Each occurrence spans NumberDays consecutive days, so NumberDays 3 on 24 Dec adds
            ' 24, 25 and 26 Dec. The result of AddDays is not assigned, so moving to the next day
            ' depends on loCurrentDate changing itself.
            For liLoop As Integer = 1 To loHoliday.NumberDays
              ' Contains stops a day shared by overlapping holidays from being listed twice.
              If Not moProjectionHolidays.Contains(loCurrentDate.SortDateString) Then
                moProjectionHolidays.Add(loCurrentDate.SortDateString)
              End If
              loCurrentDate.AddDays(1)
            Next
          Next
        Next
      End If
    Next
    ' Sorted as strings once all days are added.
    moProjectionHolidays.Sort()
  End Sub
  ''' <summary>
  ''' Same expansion as the income constructor, driven by the bill's holiday keys.
  ''' </summary>
  Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionDates As C_Projection_Dates)
    Dim loHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
    Dim loHoliday As C_Holiday
    Dim laHolidays() As DateTime = {}
    Dim loCurrentDate As New C_Date
    For Each ltHoliday As String In Bill.Holidays
      loHoliday = loHolidays.ItemByKey(ltHoliday)
      If loHoliday IsNot Nothing Then
        For Each liYear As Integer In ProjectionDates.ProjectionYears
          laHolidays = loHoliday.HolidayDates(liYear)
          For liIndx As Integer = 0 To laHolidays.GetUpperBound(0)
            loCurrentDate.BaseDate = laHolidays(liIndx)
            For liLoop As Integer = 1 To loHoliday.NumberDays
              If Not moProjectionHolidays.Contains(loCurrentDate.SortDateString) Then
                moProjectionHolidays.Add(loCurrentDate.SortDateString)
              End If
              loCurrentDate.AddDays(1)
            Next
          Next
        Next
      End If
    Next
    moProjectionHolidays.Sort()
  End Sub
  ''' <summary>
  ''' Converts with ConvertToSortDate, so a match needs that text to equal the form produced by
  ''' C_Date.SortDateString.
  ''' </summary>
  Public Function DateIsHoliday(ByVal TheDate As Date) As Boolean
    Dim loDate As New C_DateMethods
    Dim ltDate As String = loDate.ConvertToSortDate(TheDate)
    Return moProjectionHolidays.Contains(ltDate)
  End Function
  ''' <summary>
  ''' The string must already be in SortDateString form; no conversion is done.
  ''' </summary>
  Public Function DateIsHoliday(ByVal TheDate As String) As Boolean
    Return moProjectionHolidays.Contains(TheDate)
  End Function
#End Region ' Methods - End

#Region "Properties"

  ''' <summary>
  ''' Returns the list itself, so changes made by a caller alter later lookups.
  ''' </summary>
  Public ReadOnly Property ProjectionHolidays As List(Of String)
    Get
      Return moProjectionHolidays
    End Get
  End Property

#End Region ' Properties - End

End Class
''' <summary>
''' Same expansion as C_Get_Holidays, but from an income's unpaid holiday keys.
''' </summary>
Public Class C_Get_HolidaysNotPaid

#Region "Member Variables"

  Private moProjectionHolidaysNotPaid As List(Of String) = New List(Of String)

#End Region ' Member Variables - End

#Region "Methods"

  Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)
    Dim loHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
    Dim loHoliday As C_Holiday
    Dim laHolidays() As DateTime = {}
    Dim loCurrentDate As New C_Date
    For Each ltHoliday As String In Income.UnpaidHolidays
      loHoliday = loHolidays.ItemByKey(ltHoliday)
      If loHoliday IsNot Nothing Then
        For Each liYear As Integer In ProjectionDates.ProjectionYears
          laHolidays = loHoliday.HolidayDates(liYear)
          For liIndx As Integer = 0 To laHolidays.GetUpperBound(0)
            loCurrentDate.BaseDate = laHolidays(liIndx)
            For liLoop As Integer = 1 To loHoliday.NumberDays
              If Not moProjectionHolidaysNotPaid.Contains(loCurrentDate.SortDateString) Then
                moProjectionHolidaysNotPaid.Add(loCurrentDate.SortDateString)
              End If
              loCurrentDate.AddDays(1)
            Next
          Next
        Next
      End If
    Next
    moProjectionHolidaysNotPaid.Sort()
  End Sub
  Public Sub New(ByVal Income As C_Income, ByVal FirstDate As Date, ByVal LastDate As Date)
    ' Only the years of the two end dates are expanded. When both are in the same year, that year
    ' is visited twice and the Contains check stops repeats.
    Dim laYears() As Integer = {FirstDate.Year, LastDate.Year}
    Dim loHolidays As New C_Holidays(M_Members.gtApp_Holiday_Events_Path)
    Dim loHoliday As C_Holiday
    Dim laHolidays() As DateTime = {}
    Dim loCurrentDate As New C_Date
    For Each ltHoliday As String In Income.UnpaidHolidays
      loHoliday = loHolidays.ItemByKey(ltHoliday)
      If loHoliday IsNot Nothing Then
        For Each liYear As Integer In laYears
          laHolidays = loHoliday.HolidayDates(liYear)
          For liIndx As Integer = 0 To laHolidays.GetUpperBound(0)
            loCurrentDate.BaseDate = laHolidays(liIndx)
            For liLoop As Integer = 1 To loHoliday.NumberDays
              If Not moProjectionHolidaysNotPaid.Contains(loCurrentDate.SortDateString) Then
                moProjectionHolidaysNotPaid.Add(loCurrentDate.SortDateString)
              End If
              loCurrentDate.AddDays(1)
            Next
          Next
        Next
      End If
    Next
    moProjectionHolidaysNotPaid.Sort()
  End Sub
  Public Function DateIsUnpaidHoliday(ByVal TheDate As Date) As Boolean
    Dim loDate As New C_DateMethods
    Dim ltDate As String = loDate.ConvertToSortDate(TheDate)
    Return moProjectionHolidaysNotPaid.Contains(ltDate)
  End Function
  Public Function DateIsUnpaidHoliday(ByVal TheDate As String) As Boolean
    Return moProjectionHolidaysNotPaid.Contains(TheDate)
  End Function
#End Region ' Methods - End

#Region "Properties"

  Public ReadOnly Property ProjectionHolidaysNotPaid As List(Of String)
    Get
      Return moProjectionHolidaysNotPaid
    End Get
  End Property

#End Region ' Properties - End

End Class
