''' <summary>
''' Holds a display string and a hidden tag string for one ComboBox entry, which C_ComboboxMethods
''' reads back when matching and converting selections; both stay Nothing until assigned.
''' </summary>
Public Class C_ComboboxItemWithTag

    Private _DisplayText As String
    Public Property DisplayText() As String
        ' Holds the string that is displayed.
        Get
            Return _DisplayText
        End Get
        Set(ByVal value As String)
            _DisplayText = value
        End Set
    End Property

    Private _ItemTag As String
    Public Property ItemTag() As String
        ' Holds hidden value.
        Get
            Return _ItemTag
        End Get
        Set(ByVal value As String)
            _ItemTag = value
        End Set
    End Property
End Class
