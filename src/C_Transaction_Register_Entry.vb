' Represents one register entry that XmlSerializer reads and writes. Dates are held as sort
' strings made by C_DateMethods. The Date properties convert to and from these strings and are
' excluded from XML, while the matching SortDate string properties are the ones serialized. The
' constructor assigns a new C_Key, which deserialization overwrites when the file holds a Key.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Public Class C_Transaction_Register_Entry

  Private mcAmount As Decimal = 0D
  Private meTransType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Add
  Private miListOrder As Integer = 0
  Private mtCheckNumber As String = String.Empty
  ''' <summary>
  ''' Empty means not cleared; HasDateCleared needs exactly eight characters, so any other length
  ''' also counts as uncleared.
  ''' </summary>
  Private mtDateCleared As String = String.Empty
  Private mtDescription As String = String.Empty
  Private mtEntryDate As String = String.Empty
  Private mtKey As String = String.Empty
  Private mtMemo As String = String.Empty
  Private mtStatementDate As String = String.Empty

  Public Sub New()
    Dim oKey As New C_Key
    mtKey = oKey.Key
  End Sub

  ''' <summary>
  ''' The XML element names are fixed here, so changing one makes values saved under the old name
  ''' load as defaults.
  ''' </summary>
  <XmlElement(ElementName:="Amt")>
  Public Property Amount As Decimal
    Get
      Return mcAmount
    End Get
    Set(value As Decimal)
      mcAmount = value
    End Set
  End Property

  Public Property CheckNumber() As String
    Get
      Return mtCheckNumber
    End Get
    Set(value As String)
      mtCheckNumber = value
    End Set
  End Property

  <XmlIgnore()>
  Public Property DateCleared() As Date
    Get
      ' An empty string gives Nothing, which for a Date is its default value rather than a null.
      If mtDateCleared.Length <= 0 Then Return Nothing
      Dim loDateMethods As New C_DateMethods
      Return loDateMethods.BuildDate(mtDateCleared)
    End Get
    Set(value As Date)
      ' Assigning Nothing (the default Date) clears the stored string; any other value is
      ' converted by the C_DateMethods default member.
      mtDateCleared = String.Empty
      If value <> Nothing Then
        If Not IsDate(value) Then
        Else
          Dim loDateMethods As New C_DateMethods
          mtDateCleared = loDateMethods(value)
        End If
      End If
    End Set
  End Property

  <XmlElement(ElementName:="DteClrd")>
  Public Property DateClearedSortDate() As String
    Get
      Return mtDateCleared
    End Get
    Set(value As String)
      mtDateCleared = value
    End Set
  End Property

  <XmlElement(ElementName:="Desc")>
  Public Property Description() As String
    Get
      Return mtDescription
    End Get
    Set(value As String)
      mtDescription = value
    End Set
  End Property

  <XmlIgnore()>
  Public Property EntryDate() As Date
    Get
      If mtEntryDate.Length <= 0 Then Return Nothing
      Dim loDateMethods As New C_DateMethods
      Return loDateMethods.BuildDate(mtEntryDate)
    End Get
    Set(value As Date)
      mtEntryDate = String.Empty
      If value <> Nothing Then
        If Not IsDate(value) Then
        Else
          Dim loDateMethods As New C_DateMethods
          mtEntryDate = loDateMethods(value)
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' This string is what the XML holds and what sorting and date filters compare; assigning it
  ''' directly skips any conversion.
  ''' </summary>
  <XmlElement(ElementName:="EntDte")>
  Public Property EntryDateSortDate() As String
    Get
      Return mtEntryDate
    End Get
    Set(value As String)
      mtEntryDate = value
    End Set
  End Property

  Public ReadOnly Property HasDateCleared() As Boolean
    Get
      Return (mtDateCleared.Length = 8)
    End Get
  End Property

  Public ReadOnly Property HasStatementDate() As Boolean
    Get
      ' Any non-empty string counts as a statement date, unlike the exact-length test for the
      ' clear date.
      Return (mtStatementDate.Length > 0)
    End Get
  End Property

  Public Property Key() As String
    Get
      Return mtKey
    End Get
    Set(value As String)
      mtKey = value
    End Set
  End Property

  Public Property ListOrder As Integer
    Get
      Return miListOrder
    End Get
    Set(value As Integer)
      ' Serialized with the entry, so values from the file remain after loading and are what
      ' Comparer uses for same-date ties.
      miListOrder = value
    End Set
  End Property
  Public Property Memo() As String
    Get
      Return mtMemo
    End Get
    Set(value As String)
      mtMemo = value
    End Set
  End Property

  <XmlIgnore()>
  Public Property StatementDate() As Date
    Get
      If mtStatementDate.Length <= 0 Then Return Nothing
      Dim loDateMethods As New C_DateMethods
      Return loDateMethods.BuildDate(mtStatementDate)
    End Get
    Set(value As Date)
      mtStatementDate = String.Empty
      If value <> Nothing Then
        If Not IsDate(value) Then
        Else
          Dim loDateMethods As New C_DateMethods
          mtStatementDate = loDateMethods(value)
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Without an XmlElement attribute this is serialized under its own property name, as are
  ''' CheckNumber, Key, ListOrder, Memo and TransType.
  ''' </summary>
  Public Property StatementDateSortDate() As String
    Get
      Return mtStatementDate
    End Get
    Set(value As String)
      mtStatementDate = value
    End Set
  End Property

  Public Property TransType As M_Enums.LedgerTransType
    Get
      Return meTransType
    End Get
    Set(value As M_Enums.LedgerTransType)
      meTransType = value
    End Set
  End Property

End Class
