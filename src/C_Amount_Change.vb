' Holds a serializable amount change: an amount, a description, a lifespan and an identifying key.
' XmlSerializer calls the parameterless constructor, so a deserialized object first gets a fresh
' key from C_Key. A stored Key element then overwrites it. The short element names Amt, Desc and
' LfSpn are the names written to XML.
Imports System.Xml.Serialization

Public Class C_Amount_Change

    Private mcAmount As Decimal = 0D
    Private moLifeSpan As New C_Lifespan
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Key As String
        Get
            Return mtKey
        End Get
        Set(value As String)
            mtKey = value
        End Set
    End Property

    <XmlElement(ElementName:="Amt")> Public Property Amount As Decimal
        Get
            Return mcAmount
        End Get
        Set(value As Decimal)
            mcAmount = value
        End Set
    End Property

    <XmlElement(ElementName:="Desc")> Public Property Description As String
        Get
            Return mtDescription
        End Get
        Set(value As String)
            mtDescription = value
        End Set
    End Property

    <XmlElement(ElementName:="LfSpn")> Public Property LifeSpan As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(value As C_Lifespan)
            moLifeSpan = value
        End Set
    End Property

End Class
