Imports System.Text

''' <summary>
''' Wraps one StringBuilder; text builds up across calls until Clear is called.
''' </summary>
Public Class C_StringBuilder

    Private moSB As New System.Text.StringBuilder

#Region "CONSTRUCTORS & DESTRUCTORS (NEW() & FINALIZE())"

    '=========================================================================

    Public Sub New()

        MyBase.New()

        'clear any existing data from string builder
        Clear()

    End Sub

    '=========================================================================

    Public Sub New(ByVal InitialString As String)

        MyBase.New()

        'clear any existing data from string builder
        'and pass first string into new 
        Clear()
        moSB.Append(InitialString)

    End Sub

#End Region

#Region "PROPERTIES"

    '=========================================================================

    Public ReadOnly Property FullText() As String
        Get
            ' Builds a new string on every read, so read once after appending is done.
            Return moSB.ToString()
        End Get
    End Property

#End Region

#Region "METHODS"

    '=========================================================================

    Public Sub AppendChars(ByVal NewString As String,
                           Optional ByVal RepeatTimes As Integer = 1)

        ' A repeat count of zero or less appends nothing.
        If RepeatTimes > 0 Then
            With NewString
                Select Case .Length
                    Case 0 ' ignore it
                    Case 1 ' use Append(char, repeatcount) 
                        ' A one-character string goes through the char overload in a single call.
                        ' Example: AppendChars("-", 3) adds "---".
                        moSB.Append(CChar(NewString), RepeatTimes)
                    Case Else  ' use Append(string) X times
                        ' Longer strings are appended whole each time. Example: AppendChars("ab",
                        ' 2) adds "abab".
                        For Index As Integer = 1 To RepeatTimes
                            moSB.Append(NewString)
                        Next
                End Select
            End With
        End If

    End Sub

    '=========================================================================

    Public Sub AppendString(ByVal NewString As String)

        ' StringBuilder appends nothing for a Nothing string.
        moSB.Append(NewString)

    End Sub

    '=========================================================================

    Public Sub Clear()

        'clears string buffer 
        'Note: data from buffer won't be deleted until garbage
        '      collector reclaims it.  if you care about clearing
        '      then over-write string with spaces before calling Clear
        moSB.Length = 0

    End Sub

#End Region

End Class
