''' <summary>
''' Holds one entry with an amount, a description and a Side, which is Bill unless set to Income.
''' The key comes from a new C_Key at construction, so each instance starts with a generated key.
''' Each property stores and returns its value unchanged.
''' </summary>
Public Class C_DTIRatio
	Private mcAmount As Decimal
	Private moDTISide As M_Enums.DTISide
	Private mtDescription As String
	Private mtKey As String

	Sub New()
		MyBase.New
		mcAmount = 0D
		moDTISide = M_Enums.DTISide.Bill
		mtDescription = String.Empty
		mtKey = String.Empty
		Dim loKey As New C_Key
		mtKey = loKey.Key
	End Sub

	Public Property Amount As Decimal
		Get
			Return mcAmount
		End Get
		Set(value As Decimal)
			mcAmount = value
		End Set
	End Property

	Public Property Description As String
		Get
			Return mtDescription
		End Get
		Set(value As String)
			mtDescription = value
		End Set
	End Property

	Public Property Key As String
		Get
			Return mtKey
		End Get
		Set(value As String)
			mtKey = value
		End Set
	End Property

	Public Property Side As M_Enums.DTISide
		Get
			Return moDTISide
		End Get
		Set(value As M_Enums.DTISide)
			moDTISide = value
		End Set
	End Property
End Class
