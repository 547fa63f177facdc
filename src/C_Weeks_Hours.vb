' Holds one entry of a weekly schedule: regular hours, overtime hours and an overtime multiplier,
' all Decimal and zero until set. SchedulesInDateRange in C_WeeklySchedules maps each entry to one
' day of its week.
Imports System.Xml.Serialization

Public Class C_Weeks_Hours
  Private mcOvertimeMultiplier As Decimal
  Private miOvertimeHours As Decimal
  Private miRegularHours As Decimal

  Public Property OvertimeHours() As Decimal
    Get
      Return miOvertimeHours

    End Get
    Set(ByVal Value As Decimal)
      miOvertimeHours = Value

    End Set
  End Property

  Public Property OvertimeMultiplier() As Decimal
    Get
      Return mcOvertimeMultiplier

    End Get
    Set(ByVal Value As Decimal)
      mcOvertimeMultiplier = Value

    End Set
  End Property

  Public Property RegularHours() As Decimal
    Get
      Return miRegularHours

    End Get
    Set(ByVal Value As Decimal)
      miRegularHours = Value

    End Set
  End Property

End Class
