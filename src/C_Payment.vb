' Describes one payment entry: how it is paid, its amount, projection group and pattern type,
' check details, the card used, and keys that link it to another object and to an outgo category.
' Dates are kept as sort-date strings. Each Date property converts through C_DateMethods on every
' get and set and is marked XmlIgnore, so only the string forms reach the XML file. Several
' properties carry short XmlElement names, which fix the element names in saved files
' independently of the property names.
Imports System.Xml.Serialization

Public Class C_Payment
  Private mbAutomatic As Boolean
  Private mbHasCreditCardAssigned As Boolean
  Private mcProjectedAmount As Decimal
  Private meHowPaid As M_Enums.HowPaid
  Private mePatternType As M_Enums.PatternType
  Private meProjectionGroup As M_Enums.ProjectionGroup
  Private mtCheckMemo As String
  Private mtCheckNumber As String
  Private mtCreditCardUsedForPayment As String
  Private mtDueDate As String
  Private mtKey As String
  Private mtLastStatementClosingDate As String
  Private mtName As String
  Private mtObjectKey As String
  Private mtOutgoCategoryKey As String
  Private mtProjectionDate As String

  Public Sub New()
    ' Every string starts empty rather than Nothing, so the Length checks in the getters below
    ' work on a fresh object. Storing Nothing through one of the string setters would make those
    ' checks throw.
    mbAutomatic = False
    mbHasCreditCardAssigned = False
    mcProjectedAmount = 0
    meHowPaid = M_Enums.HowPaid.Other
    mePatternType = M_Enums.PatternType.None
    meProjectionGroup = M_Enums.ProjectionGroup.BillPayments
    mtCheckMemo = String.Empty
    mtCheckNumber = String.Empty
    mtCreditCardUsedForPayment = String.Empty
    mtDueDate = String.Empty
    mtKey = String.Empty
    mtLastStatementClosingDate = String.Empty
    mtName = String.Empty
    mtObjectKey = String.Empty
    mtOutgoCategoryKey = String.Empty
    mtProjectionDate = String.Empty
		' A fresh key is made for each instance; on load the Key setter overwrites it with the
		' saved value.
		Dim loKey As New C_Key
		mtKey = loKey.Key
  End Sub

  Public Property AutomaticPayment As Boolean
    Get
      Return mbAutomatic
    End Get
    Set(ByVal Value As Boolean)
      mbAutomatic = Value
    End Set
  End Property

  Public Property CheckMemo As String
    Get
      Return mtCheckMemo
    End Get
    Set(ByVal Value As String)
      mtCheckMemo = Value
    End Set
  End Property

  Public Property CheckNumber As String
    Get
      Return mtCheckNumber
    End Get
    Set(ByVal Value As String)
      mtCheckNumber = Value
    End Set
  End Property

  Public Property CreditCardUsedForPayment As String
    Get
      Return mtCreditCardUsedForPayment
    End Get
    Set(ByVal Value As String)
      mtCreditCardUsedForPayment = Value
    End Set
  End Property

  <XmlIgnoreAttribute()> _
  Public Property DueDate As Date
    Get
      ' An empty string means no date and is reported as Date.MinValue; otherwise BuildDate parses
      ' the stored sort-date string.
      If mtDueDate.Length <= 0 Then Return Date.MinValue
      Dim loDate As New C_DateMethods
      Return loDate.BuildDate(mtDueDate)
    End Get
    Set(ByVal Value As Date)
      ' Because the field is cleared first, Date.MinValue, or any value that is not converted,
      ' leaves it empty, and the getter turns that back into Date.MinValue.
      mtDueDate = String.Empty
      If Value <> Date.MinValue Then
        If IsDate(Value) Then
          Dim loDate As New C_DateMethods
          mtDueDate = loDate.ConvertToSortDate(Value)
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Gives raw access to the same field that DueDate uses. This is the form XmlSerializer writes
  ''' and reads, and it stores whatever string it is given without checking.
  ''' </summary>
  Public Property DueDateSortDate As String
    Get
      Return mtDueDate
    End Get
    Set(ByVal Value As String)
      mtDueDate = Value
    End Set
  End Property

  Public Property HasCreditCardAssigned As Boolean
    Get
      Return mbHasCreditCardAssigned
    End Get
    Set(ByVal Value As Boolean)
      mbHasCreditCardAssigned = Value
    End Set
  End Property

  <XmlIgnoreAttribute()> _
  Public ReadOnly Property HasLastStatement As Boolean
    Get
      ' Only a stored string of exactly 8 characters counts as a statement date. An empty string,
      ' or one set through LastStatementSortDate with another length, gives False.
      Return (mtLastStatementClosingDate.Length = 8)
    End Get
  End Property

  ''' <summary>
  ''' Saved files contain the element name given in the attribute, not the property name, so
  ''' changing the attribute stops existing files from reading back into this property.
  ''' </summary>
  <XmlElement(ElementName:="HwPd")> _
  Public Property HowIsPaid As M_Enums.HowPaid
    Get
      Return meHowPaid
    End Get
    Set(ByVal Value As M_Enums.HowPaid)
      meHowPaid = Value
    End Set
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
    Set(ByVal Value As String)
      mtKey = Value
    End Set
  End Property

  <XmlIgnoreAttribute()> _
  Public Property LastStatementClosingDate As Date
    Get
      ' Applies the same rule as DueDate, where an empty string means Date.MinValue, to the
      ' statement closing date.
      If mtLastStatementClosingDate.Length <= 0 Then Return Date.MinValue
      Dim loDate As New C_DateMethods
      Return loDate.BuildDate(mtLastStatementClosingDate)
    End Get
    Set(ByVal Value As Date)
      mtLastStatementClosingDate = String.Empty
      If Value <> Date.MinValue Then
        If IsDate(Value) Then
          Dim loDate As New C_DateMethods
          mtLastStatementClosingDate = loDate.ConvertToSortDate(Value)
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Shares its field with LastStatementClosingDate. CreditCardStatementPaid in C_Payments compares
  ''' this string directly.
  ''' </summary>
  <XmlElement(ElementName:="LstStmt")> _
  Public Property LastStatementSortDate As String
    Get
      Return mtLastStatementClosingDate
    End Get
    Set(ByVal Value As String)
      mtLastStatementClosingDate = Value
    End Set
  End Property

  Public Property Name As String
    Get
      Return mtName
    End Get
    Set(ByVal Value As String)
      mtName = Value
    End Set
  End Property

  Public Property ObjectKey As String
    Get
      Return mtObjectKey
    End Get
    Set(ByVal Value As String)
      mtObjectKey = Value
    End Set
  End Property

  Public Property OutgoCategoryKey As String
    Get
      Return mtOutgoCategoryKey
    End Get
    Set(ByVal Value As String)
      mtOutgoCategoryKey = Value
    End Set
  End Property

  <XmlElement(ElementName:="ProjAmt")> _
  Public Property ProjectedAmount As Decimal
    Get
      Return mcProjectedAmount
    End Get
    Set(ByVal Value As Decimal)
      mcProjectedAmount = Value
    End Set
  End Property

  <XmlIgnoreAttribute()> _
  Public Property ProjectionDate As Date
    Get
      ' Uses the same string-backed scheme as DueDate. C_Payment_Files reads
      ' ProjectionDateSortDate from the first payment in each file.
      If mtProjectionDate.Length <= 0 Then Return Date.MinValue
      Dim loDate As New C_DateMethods
      Return loDate.BuildDate(mtProjectionDate)
    End Get
    Set(ByVal Value As Date)
      mtProjectionDate = String.Empty
      If Value <> Date.MinValue Then
        If IsDate(Value) Then
          Dim loDate As New C_DateMethods
          mtProjectionDate = loDate.ConvertToSortDate(Value)
        End If
      End If
    End Set
  End Property

  <XmlElement(ElementName:="ProDte")> _
  Public Property ProjectionDateSortDate As String
    Get
      Return mtProjectionDate
    End Get
    Set(ByVal Value As String)
      mtProjectionDate = Value
    End Set
  End Property

  <XmlElement(ElementName:="ProjGrp")> _
  Public Property ProjGroup As M_Enums.ProjectionGroup
    Get
      Return meProjectionGroup
    End Get
    Set(ByVal Value As M_Enums.ProjectionGroup)
      meProjectionGroup = Value
    End Set
  End Property

  <XmlElement(ElementName:="TOP")> _
  Public Property TypeOfPattern As M_Enums.PatternType
    Get
      Return mePatternType
    End Get
    Set(ByVal Value As M_Enums.PatternType)
      mePatternType = Value
    End Set
  End Property

  ''' <summary>
  ''' Returns True whenever any non-empty card string is stored. It is independent of
  ''' HasCreditCardAssigned, which is set separately.
  ''' </summary>
  Public ReadOnly Property UsedCreditCard As Boolean
    Get
      Return (mtCreditCardUsedForPayment.Length > 0)
    End Get
  End Property

End Class
