''' <summary>
''' Pairs a description text with a key that the constructor takes from C_Key; C_Descriptions looks
''' entries up by that key.
''' </summary>
Public Class C_Description
    Private mtKey As String = String.Empty
    Private mtDescription As String = String.Empty

    ' Constructor
    Sub New()
        ' generate a new key
        Dim loKeyGenerator As New C_Key
        mtKey = loKeyGenerator.Key
    End Sub

    ' Properties
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            ' C_Descriptions.Add replaces this when a stored entry already has the same key.
            mtKey = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal Value As String)
            mtDescription = Value
        End Set
    End Property
End Class
