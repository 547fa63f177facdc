' Describes one amount change: a key, a description, the new amount, and the date it takes effect.
' The date is stored only as a sort string, serialized as Start. StartDate converts it to and from
' a Date and is excluded from XML.
Imports System.Xml.Serialization

Public Class C_Spending_Moneys_Change
  Public Sub New()
    ' Each new instance gets a fresh key, which AddAmountChange may replace if it collides.
    Dim oKey As New C_Key
    mtKey = oKey.Key
  End Sub
  Private mtKey As String = String.Empty
  Private mtStartDate As String = String.Empty
  Public Property Description As String = String.Empty
  Public Property Key As String
    Get
      Return mtKey
    End Get
    Set(value As String)
      mtKey = value
    End Set
  End Property
  Public Property NewAmount As Decimal = 0
  <XmlIgnore()>
  Public Property StartDate As Date
    Get
      Dim oDtMethods As New C_DateMethods
      ' Reads the year from characters 0 to 3, the month from 4 to 5, and the day from 6 onward.
      ' The stored string needs at least six characters, so set a start date before reading this
      ' or StartDateObject.
      Return oDtMethods.BuildDate(mtStartDate.Substring(4, 2), mtStartDate.Substring(6), mtStartDate.Substring(0, 4))
    End Get
    Set(value As Date)
      Dim oDtPop As New C_DateProperties
      mtStartDate = oDtPop.SortDateString(value)
    End Set
  End Property
  Public ReadOnly Property StartDateObject As C_Date
    Get
      Return New C_Date With {.BaseDate = StartDate}
    End Get
  End Property
  <XmlElement(ElementName:="Start")>
  Public Property StartDateSortString As String
    Get
      Return mtStartDate
    End Get
    Set(value As String)
      mtStartDate = value
    End Set
  End Property
End Class
