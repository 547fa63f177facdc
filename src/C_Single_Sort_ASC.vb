' Sorts a Single array into ascending order in place with a bubble sort, moving a matching String
' tag array in step so each tag stays beside its value. Sort calls the two private swap helpers on
' ByRef array elements.
Option Explicit On
Option Strict On

Public Class C_Single_Sort_ASC

    Public Sub Sort(ByRef ArrayBeingSorted() As Single,
                   Optional ByRef TagArray() As String = Nothing,
                   Optional IncludeZero As Boolean = True)

        Dim ArrayStart As Integer = 0
        Dim ArrayEnd As Integer = ArrayBeingSorted.GetUpperBound(0)
        Dim Finished As Boolean

        ' With IncludeZero False, element 0 is neither compared nor moved.
        If IncludeZero = False Then
            ArrayStart = 1
        End If

        ' Zero or one element in range leaves nothing to sort; an empty array has upper bound -1
        ' and exits here.
        If ArrayEnd <= ArrayStart Then Exit Sub

        Dim WithTags As Boolean = False

        ' A tag array whose upper bound differs from the data's is ignored without error.
        If TagArray Is Nothing = False Then
            If TagArray.GetUpperBound(0) = ArrayEnd Then
                WithTags = True
            End If
        End If

        If (ArrayEnd - ArrayStart + 1) = 2 Then
            If ArrayBeingSorted(ArrayStart) > ArrayBeingSorted(ArrayEnd) Then
                SwitchValues(ArrayBeingSorted(ArrayStart), ArrayBeingSorted(ArrayEnd))
                If WithTags = True Then
                    SwitchStrings(TagArray(ArrayStart), TagArray(ArrayEnd))
                End If
            End If
        Else
            ' Each pass pushes the largest remaining value to the end and a pass without a swap
            ' stops early; for {3,1,2}, pass 0 yields {1,2,3} and pass 1 finds no swap.
            For Index = 0 To ArrayEnd
                Finished = True
                For Index2 = ArrayStart To (ArrayEnd - 1 - Index)
                    If ArrayBeingSorted(Index2) > ArrayBeingSorted(Index2 + 1) Then
                        SwitchValues(ArrayBeingSorted(Index2), ArrayBeingSorted(Index2 + 1))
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

    Private Sub SwitchValues(ByRef value1 As Single,
                           ByRef value2 As Single)

        Dim temp As Single

        temp = value1
        value1 = value2
        value2 = temp

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String,
                            ByRef value2 As String)

        Dim temp As String

        temp = value1
        value1 = value2
        value2 = temp

    End Sub

End Class
