''' <summary>
''' Records one item a user has checked, tying an object key and projection group to an optional
''' check number, check memo and credit card key, and carrying its own Key. The projection group
''' defaults to MoneyOnHand.
''' </summary>
Public Class C_UserCheckedItem
#Region "Private Declarations"
  Private moProjectionGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.MoneyOnHand
  Private mtCheckMemo As String = String.Empty
	Private mtCheckNumber As String = String.Empty
  Private mtCreditCardKey As String = String.Empty
  Private mtKey As String = String.Empty
  Private mtObjectKey As String = String.Empty
#End Region
#Region "Constructors"
  ''' <summary>
  ''' XmlSerializer calls this constructor when loading, so a fresh key is generated first and then
  ''' overwritten through the Key property if the XML contains one.
  ''' </summary>
  Public Sub New()
    'generate a key for thisitem
    Dim oKey As New C_Key
    mtKey = oKey.Key
  End Sub
#End Region
#Region "Public Properties"
  Public Property CheckMemo As String
    Get
      Return mtCheckMemo
    End Get
    Set(value As String)
      mtCheckMemo = value
    End Set
  End Property
  Public Property CheckNumber As String
    Get
      Return mtCheckNumber
    End Get
    Set(value As String)
      mtCheckNumber = value
    End Set
  End Property
  Public Property CreditCardKey As String
    Get
      Return mtCreditCardKey
    End Get
    Set(value As String)
      mtCreditCardKey = value
    End Set
  End Property
  ''' <summary>
  ''' Writable so that C_UserCheckedItems.Add can replace a clashing key.
  ''' </summary>
  Public Property Key As String
    Get
      Return mtKey
    End Get
    Set(Value As String)
      mtKey = Value
    End Set
  End Property
  Public Property ObjectKey As String
    Get
      Return mtObjectKey
    End Get
    Set(Value As String)
      mtObjectKey = Value
    End Set
  End Property
  Public Property ProjectionGrp As M_Enums.ProjectionGroup
    Get
      Return moProjectionGroup
    End Get
    Set(value As M_Enums.ProjectionGroup)
      moProjectionGroup = value
    End Set
  End Property
#End Region
End Class
