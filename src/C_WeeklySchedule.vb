' Holds one week of hours for one income: a list of C_Weeks_Hours entries, the income's key, the
' schedule's own key from C_Key, and the week's start as a sort string. WeekStart converts that
' string to and from a Date. XML serialization writes only WeekStartSortDate, which
' C_WeeklySchedules also compares and sorts by.
Imports System.Xml.Serialization

Public Class C_WeeklySchedule
  Private moWeeksHours As List(Of C_Weeks_Hours)
  Private mtIncomeKey As String
  Private mtKey As String
  Private mtWeekStart As String

  Public Sub New()
    MyBase.New()

    moWeeksHours = New List(Of C_Weeks_Hours)
    mtIncomeKey = String.Empty
    mtKey = String.Empty
    mtWeekStart = String.Empty

    Dim loKey As New C_Key

    mtKey = loKey.Key

  End Sub

  Public Property IncomeKey() As String
    Get
      Return mtIncomeKey

    End Get
    Set(ByVal Value As String)
      mtIncomeKey = Value

    End Set
  End Property

  Public Property Key() As String
    Get
      Return mtKey

    End Get
    Set(ByVal Value As String)
      mtKey = Value

    End Set
  End Property

  Public Property WeeksHours() As List(Of C_Weeks_Hours)
    Get
      Return moWeeksHours

    End Get
    Set(ByVal Value As List(Of C_Weeks_Hours))
      moWeeksHours = Value

    End Set
  End Property

  <XmlIgnore()> _
  Public Property WeekStart() As Date
    Get
      ' An unset week start reads as the default Date value instead of failing in BuildDate.
      If mtWeekStart.Length <= 0 Then
        Return Nothing

      Else
        Dim loDateMethods As New C_DateMethods

        Return loDateMethods.BuildDate(mtWeekStart)

      End If

    End Get
    Set(ByVal Value As Date)
      ' Cleared first, so the field never keeps an earlier week when no new string is built.
      mtWeekStart = String.Empty

      If IsDate(Value) Then
        Dim loDate As New C_DateProperties
        mtWeekStart = loDate.SortDateString(Value)

      End If

    End Set
  End Property

  Public Property WeekStartSortDate() As String
    Get
      Return mtWeekStart

    End Get
    Set(ByVal Value As String)
      mtWeekStart = Value

    End Set
  End Property

End Class
