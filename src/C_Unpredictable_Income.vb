' Holds one unpredictable income entry: an amount, a description and a due date. The due date is
' stored only as a sort string, which XML serialization writes under Due. The ignored Date
' property converts to and from that string through C_DateProperties and C_DateMethods.
Imports System.Xml.Serialization

Public Class C_Unpredictable_Income
  Private mtDescription As String
  Private mtDueDate As String
  Private msAmount As Decimal

  Public Sub New()
    MyBase.New()

    mtDescription = String.Empty
    mtDueDate = String.Empty
    msAmount = 0

  End Sub

  Public Property Amount() As Decimal
    Get
      Return msAmount

    End Get
    Set(ByVal Value As Decimal)
      msAmount = Value

    End Set
  End Property

  Public Property Description() As String
    Get
      Return mtDescription

    End Get
    Set(ByVal Value As String)
      mtDescription = Value

    End Set
  End Property

  <XmlIgnore()> _
  Public Property DueDate() As Date
    Get
      Dim loDateMethods As New C_DateMethods

      ' Splits the stored string by position into characters 4-5, characters 6 to the end, and
      ' characters 0-3, so 12345678 gives 56, 78 and 1234. Fewer than six characters, including
      ' the empty default, makes Substring throw.
      Return loDateMethods.BuildDate(mtDueDate.Substring(4, 2), mtDueDate.Substring(6), mtDueDate.Substring(0, 4))

    End Get
    Set(ByVal Value As Date)
      Dim loDate As New C_DateProperties
      mtDueDate = loDate.SortDateString(Value)

    End Set
  End Property

  <XmlElement(ElementName:="Due")> _
  Public Property DueDateSortString() As String
    Get
      Return mtDueDate

    End Get
    Set(ByVal Value As String)
      mtDueDate = Value

    End Set
  End Property

End Class
