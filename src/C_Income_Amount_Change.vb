''' <summary>
''' Holds one change to an income amount: a decimal amount, a description, a C_Lifespan and a string
''' key. The constructor starts with an empty description, a zero amount and a new C_Lifespan. It
''' then takes the key from a new C_Key, so each instance has a key before any property is set. XML
''' serialization writes Amount, Description and LifeSpan as the elements Amt, Desc and LfSpn, while
''' Key keeps its own name.
''' </summary>
Public Class C_Income_Amount_Change
  Private moLifeSpan As C_Lifespan
  Private mtDescription As String
  Private mtKey As String
  Private mcAmount As Decimal

  Public Sub New()
    MyBase.New()

    moLifeSpan = New C_Lifespan
    mtDescription = String.Empty
    mtKey = String.Empty
    mcAmount = 0

    Dim loKey As New C_Key

    mtKey = loKey.Key

  End Sub

  Public Property Key() As String
    Get
      Return mtKey

    End Get
    Set(ByVal Value As String)
      mtKey = Value

    End Set
  End Property

  <Xml.Serialization.XmlElementAttribute(ElementName:="Amt")> _
  Public Property Amount() As Decimal
    Get
      Return mcAmount

    End Get
    Set(ByVal Value As Decimal)
      mcAmount = Value

    End Set
  End Property

  <Xml.Serialization.XmlElementAttribute(ElementName:="Desc")> _
  Public Property Description() As String
    Get
      Return mtDescription

    End Get
    Set(ByVal Value As String)
      mtDescription = Value

    End Set
  End Property

  <Xml.Serialization.XmlElementAttribute(ElementName:="LfSpn")> _
  Public Property LifeSpan() As C_Lifespan
    Get
      Return moLifeSpan

    End Get
    Set(ByVal Value As C_Lifespan)
      moLifeSpan = Value

    End Set
  End Property

End Class
