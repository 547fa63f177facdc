''' <summary>
''' Holds one memo text with its key; each new instance takes its key from a fresh C_Key.
''' </summary>
Public Class C_Memo
	Private mtKey As String = String.Empty
	Private mtMemo As String = String.Empty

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

	Public Property Memo As String
		Get
			Return mtMemo
		End Get
		Set(Value As String)
			mtMemo = Value
		End Set
	End Property
End Class
