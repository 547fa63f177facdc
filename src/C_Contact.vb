''' <summary>
''' Holds one contact record (name, address, telephone, email, URL, account number, logon ID,
''' password, notes, a favorite flag and a ContactType) behind plain get/set properties with no
''' validation. A new instance takes its Key from a fresh C_Key at construction, and every string
''' field starts as String.Empty rather than Nothing. Key stays writable, so a caller can replace
''' the generated key with a stored or different one.
''' </summary>
Public Class C_Contact
#Region "Private Declarations"
  Private mbFavorite As Boolean = False
  ''' <summary>
  ''' New contacts default to the Contact type until Type is assigned.
  ''' </summary>
  Private meType As M_Enums.ContactType = M_Enums.ContactType.Contact
  ''' <summary>
  ''' String fields start empty so an unset property reads back as String.Empty, not Nothing.
  ''' </summary>
  Private mtAccountNumber As String = String.Empty
  Private mtAddress As String = String.Empty
  Private mtContact As String = String.Empty
  Private mtEmail As String = String.Empty
  Private mtKey As String = String.Empty
  Private mtLogonID As String = String.Empty
  Private mtName As String = String.Empty
  Private mtNotes As String = String.Empty
  Private mtPassword As String = String.Empty
  Private mtTelephone As String = String.Empty
	Private mtURL As String = String.Empty
#End Region
#Region "Constructors"
  ''' <summary>
  ''' The key is taken from C_Key once here, and Key returns that same string until it is assigned.
  ''' </summary>
  Public Sub New()
    Dim oKey As New C_Key
    mtKey = oKey.Key
  End Sub
#End Region
#Region "Public Properties"
  Public Property AccountNumber As String
    Get
      Return mtAccountNumber
    End Get
    Set(Value As String)
      mtAccountNumber = Value
    End Set
	End Property
	Public Property Address As String
		Get
			Return mtAddress
		End Get
		Set(Value As String)
			mtAddress = Value
		End Set
	End Property

  Public Property Contact As String
    Get
      Return mtContact
    End Get
    Set(Value As String)
      mtContact = Value
    End Set
  End Property
  Public Property Email As String
    Get
      Return mtEmail
    End Get
    Set(Value As String)
      mtEmail = Value
    End Set
  End Property
  Public Property Favorite As Boolean
    Get
      Return mbFavorite
    End Get
    Set(Value As Boolean)
      mbFavorite = Value
    End Set
  End Property
  Public Property Key As String
    Get
      Return mtKey
    End Get
    Set(Value As String)
      mtKey = Value
    End Set
  End Property
  Public Property LogonID As String
    Get
      Return mtLogonID
    End Get
    Set(Value As String)
      mtLogonID = Value
    End Set
  End Property
  Public Property Name As String
    Get
      Return mtName
    End Get
    Set(Value As String)
      mtName = Value
    End Set
  End Property
  Public Property Notes As String
    Get
      Return mtNotes
    End Get
    Set(Value As String)
      mtNotes = Value
    End Set
  End Property
  ''' <summary>
  ''' The password is stored and returned exactly as assigned; this class applies no transformation
  ''' to it.
  ''' </summary>
  Public Property Password As String
    Get
      Return mtPassword
    End Get
    Set(Value As String)
      mtPassword = Value
    End Set
  End Property
  Public Property Telephone As String
    Get
      Return mtTelephone
    End Get
    Set(Value As String)
      mtTelephone = Value
    End Set
  End Property
  Public Property Type As M_Enums.ContactType
    Get
      Return meType
    End Get
    Set(Value As M_Enums.ContactType)
      meType = Value
    End Set
  End Property
  Public Property URL As String
    Get
      Return mtURL
    End Get
    Set(Value As String)
      mtURL = Value
    End Set
  End Property
#End Region
End Class
