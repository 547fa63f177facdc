' Sorts a String array into ascending order in place with a bubble sort, moving a matching tag
' array in step; one private helper swaps both data and tags through ByRef elements.
Option Explicit On
Option Strict On

Public Class C_String_Sort_ASC

    Public Sub Sort(ByRef ArrayBeingSorted() As String,
                   Optional ByRef TagArray() As String = Nothing,
                   Optional IncludeZero As Boolean = True)

        Dim ArrayStart As Integer = 0
        Dim ArrayEnd As Integer = ArrayBeingSorted.GetUpperBound(0)
        Dim Finished As Boolean

        ' With IncludeZero False, element 0 is neither compared nor moved.
        If IncludeZero = False Then
            ArrayStart = 1
        End If

        If ArrayEnd <= ArrayStart Then Exit Sub

        Dim WithTags As Boolean = False

        ' Tags move only when the tag array has the same upper bound as the data; otherwise they
        ' are ignored without error.
        If TagArray Is Nothing = False Then
            If TagArray.GetUpperBound(0) = ArrayEnd Then
                WithTags = True
            End If
        End If

        If (ArrayEnd - ArrayStart + 1) = 2 Then
            If ArrayBeingSorted(ArrayStart) > ArrayBeingSorted(ArrayEnd) Then
                SwitchStrings(ArrayBeingSorted(ArrayStart), ArrayBeingSorted(ArrayEnd))
                If WithTags = True Then
                    SwitchStrings(TagArray(ArrayStart), TagArray(ArrayEnd))
                End If
            End If
        Else
            ' Each pass pushes the greatest remaining string to the end, and a pass with no swap
            ' ends the sort early.
            For Index = 0 To ArrayEnd
                Finished = True
                For Index2 = ArrayStart To (ArrayEnd - 1 - Index)
                    ' VB's > on strings follows the Option Compare setting in effect; equal
                    ' strings are never swapped.
                    If ArrayBeingSorted(Index2) > ArrayBeingSorted(Index2 + 1) Then
                        SwitchStrings(ArrayBeingSorted(Index2), ArrayBeingSorted(Index2 + 1))
                        If WithTags = True Then
                            SwitchStrings(TagArray(Index2), TagArray(Index2 + 1))
                        End If
                        Finished = False
                    End If
                Next
                If Finished = True Then
                    Exit For
                End If
            Next
        End If

    End Sub
    Private Sub SwitchStrings(ByRef value1 As String,
                            ByRef value2 As String)

        Dim Temp As String

        Temp = value1
        value1 = value2
        value2 = Temp

    End Sub

End Class
