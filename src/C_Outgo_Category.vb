''' <summary>
''' Holds one outgo category's name, key and ListOrder position; a new instance takes its key from a
''' fresh C_Key, and C_Outgo_Categorys.Add assigns ListOrder.
''' </summary>
Public Class C_Outgo_Category
	Private miListOrder As Integer = 0
	Private mtKey As String = String.Empty
	Private mtName As String = String.Empty

	Public Sub New()
		Dim K As New C_Key
		mtKey = K.Key
	End Sub

	Public Property Key As String
		Get
			Return mtKey
		End Get
		Set(Value As String)
			mtKey = Value
		End Set
	End Property

	Public Property ListOrder As Integer
		Get
			Return miListOrder
		End Get
		Set(Value As Integer)
			miListOrder = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Return mtName
		End Get
		Set(Value As String)
			mtName = Value
		End Set
	End Property

End Class
