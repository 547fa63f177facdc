Option Strict On
Option Explicit On
Option Infer Off
Public Class C_Key

#Region "Declarations"
    Private miSeq As Integer = -1
    Private mtKey As String = ""
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The format gives 14 timestamp digits followed by a literal 0000 sequence part, 18 characters
    ''' in all.
    ''' </summary>
    Public Sub New()
        'set the key to today_4digits
        mtKey = Now.ToString("yyyyMMddHHmmss0000")
    End Sub
#End Region

#Region "Public Methods"
    Public Sub IncrementKey()
        miSeq += 1
        ' The sequence wraps after 9999 back to 0 and is padded to four digits after the first 14
        ' characters, so 42 becomes 0042.
        If miSeq > 9999 Then miSeq = 0
        mtKey = mtKey.Substring(0, 14) & miSeq.ToString.PadLeft(4, "0"c)
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    Public WriteOnly Property PreviousKey() As String
        Set(ByVal value As String)
            mtKey = value
            Try
                ' Takes the sequence from the characters after position 14; if they do not parse,
                ' the previous miSeq is kept.
                miSeq = Convert.ToInt32(mtKey.Substring(14))
            Catch ex As Exception
            End Try
        End Set
    End Property
#End Region

End Class
