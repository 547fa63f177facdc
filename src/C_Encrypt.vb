Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
''' <summary>
''' Encodes text in 28-character blocks, one per run of up to 12 characters, with each character
''' complemented and placed among filler characters; decoding is handed to C_Decrypt.
''' </summary>
Public Class C_Encrypt


#Region "Declarations"
    Private _mtPlainText As String

#End Region


#Region "Constructors"
    Public Sub New()
        ' default constructor sub
    End Sub
    Public Sub New(ByVal PlainText As String)
        Me.PlainText = PlainText
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Trims the input and stores it as the current text before building blocks; all-blank input
    ''' returns an empty string and leaves the stored text unchanged.
    ''' </summary>
    Public Function GetCodedText(ByVal TheText As String) As String
        TheText = TheText.Trim
        If TheText.Length <= 0 Then Return String.Empty
        _mtPlainText = TheText
        Return EncryptedText
    End Function

    ''' <summary>
    ''' Unlike GetCodedText this does not trim its input.
    ''' </summary>
    Public Function GetPlainText(ByVal TheText As String) As String
        If TheText.Length <= 0 Then Return String.Empty
        Dim oDecrypt As New C_Decrypt(TheText)
        Return oDecrypt.PlainText
    End Function
#End Region

#Region "Public Properties"

    Public ReadOnly Property EncryptedArray() As String()
        Get
            Return EncryptedString(_mtPlainText)
        End Get
    End Property

    ''' <summary>
    ''' A 30-character text splits into chunks of 12, 12 and 6, giving three blocks and 84
    ''' characters.
    ''' </summary>
    Public ReadOnly Property EncryptedText() As String
        Get
            Dim sEncryptedText As String = ""
            If _mtPlainText.Length > 0 Then
                Dim anArray() As String = EncryptedArray
                For loop1 As Integer = 0 To anArray.GetUpperBound(0)
                    sEncryptedText &= anArray(loop1)
                Next
            End If
            Return sEncryptedText
        End Get
    End Property

    Public Property PlainText() As String
        Get
            Return _mtPlainText
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then
                _mtPlainText = ""
            Else
                _mtPlainText = value
            End If
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Function EncryptedString(ByVal OldString As String) As String()
        Dim EncryptedArray(-1) As String
        Dim TextSegment As String
        Dim Index As Integer = -1
        ' Takes 12 characters at a time from the front, the last chunk keeping whatever remains,
        ' and grows the array by one slot per chunk.
        Do While OldString.Length > 0
            If OldString.Length > 12 Then
                TextSegment = OldString.Substring(0, 12)
                OldString = OldString.Substring(12)
            Else
                TextSegment = OldString
                OldString = ""
            End If
            Index += 1
            ReDim Preserve EncryptedArray(Index)
            EncryptedArray(Index) = EncryptChunk(TextSegment)
        Loop
        Return EncryptedArray
    End Function

    Private Function EncryptChunk(ByVal XString As String) As String
        Dim TextCount As Integer = XString.Length
        Dim loop1, spot As Integer

        ' Position 1 holds the chunk length plus 33, so a full chunk gives Chr(45); positions 2 to
        ' 28 start as spaces and are all overwritten below.
        Dim NewString As String = Chr(TextCount + 33) & New String(" "c, 27)
        ' Mid positions are 1-based; these 12 text slots and the 15 filler slots of the next loop
        ' cover positions 2 to 28 once each.
        For loop1 = 1 To 12
            Select Case loop1
                Case 1 : spot = 25
                Case 2 : spot = 24
                Case 3 : spot = 22
                Case 4 : spot = 19
                Case 5 : spot = 18
                Case 6 : spot = 16
                Case 7 : spot = 13
                Case 8 : spot = 12
                Case 9 : spot = 10
                Case 10 : spot = 7
                Case 11 : spot = 6
                Case 12 : spot = 4
            End Select
            If loop1 <= TextCount Then
                ' Character code c becomes 159 - c, mapping 33..126 onto 126..33; for example A
                ' (65) becomes Chr(94).
                Mid(NewString, spot, 1) = Chr(159 - Asc(XString.Substring(loop1 - 1, 1)))
            Else
                ' Slots past the end of a short chunk get filler, so every block stays 28
                ' characters long.
                Randomize(Now.Second / Now.Millisecond)
                Mid(NewString, spot, 1) = Chr(Int((94 * CInt(Rnd())) + 33))
            End If
        Next
        For loop1 = 1 To 15
            Select Case loop1
                Case 1 : spot = 2
                Case 2 : spot = 3
                Case 3 : spot = 5
                Case 4 : spot = 8
                Case 5 : spot = 9
                Case 6 : spot = 11
                Case 7 : spot = 14
                Case 8 : spot = 15
                Case 9 : spot = 17
                Case 10 : spot = 20
                Case 11 : spot = 21
                Case 12 : spot = 23
                Case 13 : spot = 26
                Case 14 : spot = 27
                Case 15 : spot = 28
            End Select
            Randomize(Now.Second / Now.Millisecond)
            Mid(NewString, spot, 1) = Chr(Int((94 * CInt(Rnd())) + 33))
        Next
        Return NewString
    End Function
#End Region


End Class
