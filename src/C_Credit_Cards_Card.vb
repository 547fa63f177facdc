''' <summary>
''' Holds one card's account number, name on the card, security code, member-since text and
''' expiration month and year, and takes a fresh key from C_Key when it is constructed. Expires
''' joins month and year as "month/year" without padding, so month 4 and year 9 read as "4/9".
''' Setting Expires splits the text on "/" and changes nothing unless there are exactly two parts.
''' If the month part converts but the year part does not, the month is still updated and the year
''' keeps its old value. HasExpirationDate checks only that the month is above zero.
''' </summary>
Public Class C_Credit_Cards_Card
    Private miExpirationMonth As Integer = 0
    Private miExpirationYear As Integer = 0
    Private mtAccountNumber As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtMemberSince As String = String.Empty
    Private mtNameOnCard As String = String.Empty
    Private mtSecurityCode As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property AccountNumber As String
        Get
            Return mtAccountNumber
        End Get
        Set(value As String)
            mtAccountNumber = value
        End Set
    End Property

    Public Property ExpirationMonth As Integer
        Get
            Return miExpirationMonth
        End Get
        Set(value As Integer)
            miExpirationMonth = value
        End Set
    End Property

    Public Property ExpirationYear As Integer
        Get
            Return miExpirationYear
        End Get
        Set(value As Integer)
            miExpirationYear = value
        End Set
    End Property

    Public Property Expires As String
        Get
            Return miExpirationMonth.ToString &
                "/" & miExpirationYear.ToString
        End Get

        Set(value As String)
            Dim oParts() As String = value.Split("/")

            Try
                If (oParts.GetUpperBound(0) = 1) Then
                    miExpirationMonth = Convert.ToInt32(oParts(0))
                    miExpirationYear = Convert.ToInt32(oParts(1))
                End If
            Catch ex As Exception

            End Try

        End Set
    End Property

    Public ReadOnly Property HasExpirationDate As Boolean
        Get
            Return miExpirationMonth > 0
        End Get
    End Property

    Public Property Key As String
        Get
            Return mtKey
        End Get
        Set(value As String)
            mtKey = value
        End Set
    End Property

    Public Property MemberSince As String
        Get
            Return mtMemberSince
        End Get
        Set(value As String)
            mtMemberSince = value
        End Set
    End Property

    Public Property NameOnCard As String
        Get
            Return mtNameOnCard
        End Get
        Set(value As String)
            mtNameOnCard = value
        End Set
    End Property

    Public Property SecurityCode As String
        Get
            Return mtSecurityCode
        End Get
        Set(value As String)
            mtSecurityCode = value
        End Set
    End Property
End Class
