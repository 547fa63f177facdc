Option Strict On
Option Explicit On
Option Infer Off
Public Class C_Integer_Sort_DEC

#Region "Public Methods"
    ''' <summary>
    ''' Same bubble sort as the ascending version with the comparison reversed, so the largest value
    ''' ends at the start of the range; TagArray follows each swap only when its upper bound
    ''' matches, and IncludeZero False keeps index 0 fixed.
    ''' </summary>
    Public Sub Sort(ByRef ArrayBeingSorted() As Integer, Optional ByRef TagArray() As String = Nothing, Optional ByVal IncludeZero As Boolean = True)
        Dim iStartIndex As Integer = 0
        Dim iEntries As Integer = ArrayBeingSorted.GetUpperBound(0)
        If IncludeZero = False Then iStartIndex = 1

        ' An upper bound at or below the start index leaves zero or one element, so the array is
        ' returned unchanged.
        If iEntries <= iStartIndex Then Exit Sub

        Dim bTagArr As Boolean = False

        ' if I was passed the tagarr() array, presumably the integer value in string format,
        ' reflect any switch done in arrtobesorted to the tagarr array
        If TagArray IsNot Nothing Then
            If TagArray.GetUpperBound(0) = iEntries Then bTagArr = True
        End If

        Select Case iEntries - iStartIndex + 1

            Case 2
                If ArrayBeingSorted(iStartIndex) < ArrayBeingSorted(iEntries) Then
                    SwitchValues(ArrayBeingSorted(iStartIndex), ArrayBeingSorted(iEntries))
                    If bTagArr Then SwitchStrings(TagArray(iStartIndex), TagArray(iEntries))
                End If

            Case Else

                Dim bNoSwitch As Boolean
                ' Each pass moves the smallest remaining value to the end of the range and the
                ' next pass stops one slot earlier; a pass without swaps ends the loop. For 1,3,2
                ' the first pass gives 3,2,1. Ties are left in their order.
                For loop1 As Integer = 0 To iEntries
                    bNoSwitch = True
                    For loop2 As Integer = iStartIndex To iEntries - 1 - loop1
                        If ArrayBeingSorted(loop2) < ArrayBeingSorted(loop2 + 1) Then
                            SwitchValues(ArrayBeingSorted(loop2), ArrayBeingSorted(loop2 + 1))
                            If bTagArr Then SwitchStrings(TagArray(loop2), TagArray(loop2 + 1))
                            bNoSwitch = False
                        End If
                    Next
                    If bNoSwitch Then Exit For
                Next
        End Select
    End Sub
#End Region

#Region "Private Methods"
    Private Sub SwitchValues(ByRef value1 As Integer, ByRef value2 As Integer)
        Dim temp As Integer = value1
        value1 = value2
        value2 = temp
    End Sub
    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim temp As String = value1
        value1 = value2
        value2 = temp
    End Sub
#End Region

End Class
