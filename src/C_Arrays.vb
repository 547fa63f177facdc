''' <summary>
''' Grows or reorders one-dimensional arrays of several element types in place. Each Add method
''' takes the array ByRef, reallocates it one slot longer with ReDim Preserve and writes the new
''' value into the last slot, so the caller's variable ends up holding the new, larger array. Each
''' Move method swaps an element with the one AmountToMove positions away, but only after
''' ElementCanMove confirms the target index is inside the bounds; a move that fails that check does
''' nothing and raises no error. Errors inside the Try blocks are rethrown as ApplicationException
''' carrying only the original message.
''' </summary>
Public Class C_Arrays

    Public Sub AddBooleanToArray(ByRef BooleanArray() As Boolean, ByVal NewElement As Boolean)
        Try
            ' The new upper bound is the old one plus one: a 3-element array (upper bound 2)
            ' becomes 4 elements, and the values at 0..2 are kept. An empty array (upper bound -1)
            ' grows to a single slot at index 0, while a Nothing array fails in GetUpperBound and
            ' surfaces as ApplicationException.
            ReDim Preserve BooleanArray(BooleanArray.GetUpperBound(0) + 1)
            ' After the ReDim the upper bound is the index of the slot just added, so NewElement
            ' lands at the end.
            BooleanArray(BooleanArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            ' Only the message survives; the original exception type and stack trace are not
            ' attached as InnerException.
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddColorToArray(ByRef ColorArray() As System.Drawing.Color, ByVal NewElement As System.Drawing.Color)
        Try
            ' Same grow-by-one step as AddBooleanToArray; every call copies the whole array, so
            ' adding n items one at a time does work proportional to n squared.
            ReDim Preserve ColorArray(ColorArray.GetUpperBound(0) + 1)
            ColorArray(ColorArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddDateToArray(ByRef DateArray() As Date, ByVal NewElement As Date)
        Try
            ' The caller's array variable is replaced here, so any other variable still pointing
            ' at the old array does not see the new element.
            ReDim Preserve DateArray(DateArray.GetUpperBound(0) + 1)
            DateArray(DateArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddDecimalToArray(ByRef DecimalArray() As Decimal, ByVal NewElement As Decimal)
        Try
            ReDim Preserve DecimalArray(DecimalArray.GetUpperBound(0) + 1)
            DecimalArray(DecimalArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddIntegerToArray(ByRef IntegerArray() As Integer, ByVal NewElement As Integer)
        Try
            ReDim Preserve IntegerArray(IntegerArray.GetUpperBound(0) + 1)
            IntegerArray(IntegerArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddSingleToArray(ByRef SingleArray() As Single, ByVal NewElement As Single)
        Try
            ReDim Preserve SingleArray(SingleArray.GetUpperBound(0) + 1)
            SingleArray(SingleArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewElement As String)
        Try
            ReDim Preserve StringArray(StringArray.GetUpperBound(0) + 1)
            StringArray(StringArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    Public Sub ClearArray(ByRef TheArray As Array)
        ' Resets every element to its type's default (False, 0, Nothing) without changing the
        ' length; this method has no Try, so a Nothing argument throws directly rather than as
        ' ApplicationException.
        Array.Clear(TheArray, 0, TheArray.Length)
    End Sub

    ''' <summary>
    ''' With AmountToMove of +1 or -1 this moves one element by one place, but any other amount
    ''' swaps just the two positions: (A,B,C,D) with ElementToMove 0 and AmountToMove 2 becomes
    ''' (C,B,A,D), leaving B where it was. ElementToMove itself is not range-checked before the
    ''' swap; a bad index surfaces as ApplicationException from the Try.
    ''' </summary>
    Public Sub MoveBooleanArrayItem(ByRef Array() As Boolean, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                ' The target value is saved first so it is not lost when the source is copied over
                ' it.
                Dim TemporaryElement As Boolean = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same swap as MoveBooleanArrayItem; a zero AmountToMove is rejected by ElementCanMove, so the
    ''' array stays as it is.
    ''' </summary>
    Public Sub MoveColorArrayItem(ByRef Array() As System.Drawing.Color, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As System.Drawing.Color = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    Public Sub MoveDateArrayItem(ByRef Array() As Date, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As Date = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    Public Sub MoveDecimalArrayItem(ByRef Array() As Decimal, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As Decimal = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    Public Sub MoveIntegerArrayItem(ByRef Array() As Integer, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As Integer = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    Public Sub MoveSingleArrayItem(ByRef Array() As Single, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As Single = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Swapping strings exchanges the references held in the two slots; a Nothing entry moves like
    ''' any other value.
    ''' </summary>
    Public Sub MoveStringArrayItem(ByRef Array() As String, ByVal ElementToMove As Integer, ByVal AmountToMove As Integer)
        ' AmountToMove is usually +1 when moving down or -1 when moving up.
        ' Checks that element '(ElementToMove + AmountToMove) exists.
        If ElementCanMove(AmountToMove, ElementToMove, Array.GetUpperBound(0)) = True Then
            Try
                Dim TemporaryElement As String = Array(ElementToMove + AmountToMove)
                Array(ElementToMove + AmountToMove) = Array(ElementToMove)
                Array(ElementToMove) = TemporaryElement
            Catch ex As Exception
                Throw New ApplicationException(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns False for a zero amount and for any target index outside 0..ArraysUpperBound, and
    ''' True otherwise. With upper bound 4, element 4 and amount +1 the target is 5 &gt; 4, so
    ''' False; element 0 and amount -1 gives -1, so False; element 2 and amount -1 gives 1, so True.
    ''' </summary>
    Private Function ElementCanMove(ByVal AmountToMove As Integer, ByVal ElementToMove As Integer, ByVal ArraysUpperBound As Integer) As Boolean
        Select Case AmountToMove
            Case Is = 0
                Return False
            Case Is < 0
                If ElementToMove + AmountToMove >= 0 Then
                    ' EXISTS.
                Else
                    Return False
                End If
            Case Else
                ' Assume amount to move down = 1.
                If ElementToMove + AmountToMove <= ArraysUpperBound Then
                    ' EXISTS
                Else
                    Return False
                End If
        End Select
        ' Reached only when the target index was found inside the bounds by one of the branches
        ' above.
        Return True
    End Function

End Class
