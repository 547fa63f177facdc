' Holds one credit-card bill payment: an amount, an auto-payment flag, bill and card names, a key
' assigned at construction, and a due date. The due date is stored only as a sort-date string.
' DueDate converts to and from that string through C_DateMethods and is excluded from XML, so
' serialization keeps DueDateSortDate alone.
Imports System.Xml.Serialization

Public Class C_Pay_Bills_Credit_Card
  Private maDueDate As String
  Private mbAutoPayment As Boolean
  Private mcAmount As Decimal
	Private mtCardName As String
	Private mtKey As String
	Private mtBillName As String

	Public Sub New()
    maDueDate = String.Empty
    mbAutoPayment = False
    ' Assigning Nothing to a Decimal gives its default, 0.
    mcAmount = Nothing
		mtCardName = String.Empty
		mtKey = String.Empty
		mtBillName = String.Empty

		' Every new instance gets a key from C_Key. When XmlSerializer builds an object it runs
		' this constructor, then the Key setter replaces the key with the stored one.
		Dim lo_Key As New C_Key
		mtKey = lo_Key.Key
	End Sub

  Public Property Amount As Decimal
    Set(value As Decimal)
      mcAmount = value
    End Set
    Get
      Return mcAmount
    End Get

  End Property

	''' <summary>
	''' A unique key to the object, is created using a date time stamp
	''' </summary>
	''' <value>String - Key</value>
	''' <returns>String</returns>
	''' <remarks></remarks>
	Public Property Key As String
		Get
      Return mtKey
		End Get
		Set
      mtKey = Value
		End Set
	End Property

  Public Property AutoPayment As Boolean
    Set(value As Boolean)
      mbAutoPayment = value
    End Set
    Get
      Return mbAutoPayment
    End Get

  End Property

  Public Property BillName As String
    Set(value As String)
      mtBillName = value
    End Set
    Get
      Return mtBillName
    End Get

  End Property


  Public Property CardName As String
    Set(value As String)
      mtCardName = value
    End Set
    Get
      Return mtCardName
    End Get

  End Property

  <XmlIgnoreAttribute()> _
	Public Property DueDate As Date
    Set(value As Date)
      ' Date.MinValue clears the stored date, and the getter maps an empty string back to
      ' Date.MinValue, so the two values round-trip.
      maDueDate = String.Empty
      If value <> Date.MinValue Then
        If IsDate(value) Then
          Dim loDate As New C_DateMethods
          maDueDate = loDate.ConvertToSortDate(value)
        End If
      End If
    End Set
    Get
      If maDueDate.Length <= 0 Then Return Date.MinValue
      Dim loDate As New C_DateMethods
      Return loDate.BuildDate(maDueDate)
    End Get

  End Property


  Public Property DueDateSortDate As String
    Set(value As String)
      maDueDate = value
      End Set
    Get
      Return maDueDate
    End Get

  End Property

End Class
