''' <summary>
''' Restricts a WinForms TextBox to digits, at most one decimal separator and, when allowed, one
''' leading minus. The caller passes each KeyDown to ValidateKeystroke, which may edit the box
''' itself and suppress the key; the verdict is read back through KeystrokeAllowed. Pastes go
''' through HandleCtrlV, either from Ctrl+V inside ValidateKeystroke or from ValidateCtrlV, and they
''' reuse the minus and separator flags saved by the latest ValidateKeystroke call. The separator
''' comes from the current culture unless the constructor is given a one-character replacement.
''' </summary>
Public Class C_NumericTextbox
    Private mbKeystrokeAllowed As Boolean = False
    Private mbPasteMinusOK As Boolean = True
    Private mbPasteDecimalOK As Boolean = True
    Private mtDecimalPoint As String = String.Empty
    Private mtOSDecimalPoint As String = String.Empty
    Private Const strMINUS As String = "-"

    Public Sub New()
        OSDecimalSeparator()
    End Sub

    ''' <summary>
    ''' Any other length keeps the culture's separator; a null argument throws on Length.
    ''' </summary>
    Public Sub New(DecimalPoint As String)
        OSDecimalSeparator()

        If DecimalPoint.Length = 1 Then
            mtDecimalPoint = DecimalPoint
        End If
    End Sub


    Public Sub ValidateCtrlV(ByRef InBox As TextBox, ByRef e As KeyEventArgs)
        ' Suppressing the key stops the TextBox from running its own paste as well as HandleCtrlV.
        e.SuppressKeyPress = True
        HandleCtrlV(InBox)
    End Sub


    ''' <summary>
    ''' This overload is for callers without a key event, so nothing is suppressed.
    ''' </summary>
    Public Sub ValidateCtrlV(ByRef InBox As TextBox)
        HandleCtrlV(InBox)
    End Sub


    Public Sub ValidateKeystroke(ByRef tBox As TextBox, ByRef e As KeyEventArgs, Optional MinusOK As Boolean = False, Optional DecimalOK As Boolean = True)
        ' bAllowed is never changed, so it serves as the constant True in later comparisons.
        Dim bAllowed As Boolean = True
        Dim bDecimalRelated As Boolean = False
        ' A paste through ValidateCtrlV follows the rules of the last key checked here, the Ctrl
        ' pressed before V.
        mbPasteMinusOK = MinusOK
        mbPasteDecimalOK = DecimalOK

        If e.Alt = True Then
            e.SuppressKeyPress = True

        ElseIf e.Control = True Then

            Select Case e.KeyCode

                Case Keys.V
                    'paste
                    HandleCtrlV(tBox)
                    e.SuppressKeyPress = True

                ' Copy, select all and cut pass through untouched.
                Case Keys.C, Keys.A, Keys.X
                    'ok. do nothing

                Case Else
                    e.SuppressKeyPress = True

            End Select

        ElseIf e.Shift = True Then
            ' With Shift held, only navigation keys pass, so selections can be extended but
            ' shifted digits and symbols are blocked.
            Select Case e.KeyCode
                Case Keys.End, Keys.Home, Keys.Left, Keys.Right
                Case Else
                    e.SuppressKeyPress = True
            End Select

        Else

            Select Case e.KeyCode

                ' Cases with no body let the key through unsuppressed.
                Case Keys.Back
                Case Keys.Clear
                Case Keys.Delete
                Case Keys.Home
                Case Keys.End
                Case Keys.Left
                Case Keys.Right

                Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9
                Case Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9

                Case Keys.OemPeriod, Keys.Decimal
                    If DecimalOK = True Then
                        If tBox.Text.Contains(mtDecimalPoint) Then

                            ' Here a separator already exists, so typing one is accepted only if
                            ' it replaces the whole text or a selection containing the old one.
                            ' For example, "12.5" with ".5" selected becomes "12." with the caret
                            ' at 3.
                            If tBox.SelectionLength = tBox.TextLength Then
                                tBox.Text = mtDecimalPoint
                                tBox.SelectionStart = tBox.TextLength
                            ElseIf tBox.SelectionLength > 0 AndAlso tBox.SelectedText.Contains(mtDecimalPoint) Then
                                tBox.SelectedText = mtDecimalPoint
                                tBox.SelectionStart = tBox.Text.IndexOf(mtDecimalPoint) + 1
                            Else
                                e.SuppressKeyPress = True
                            End If

                            ' The code has inserted the separator itself, so the real key press is
                            ' suppressed to avoid a second one, while bDecimalRelated still marks
                            ' the key as allowed.
                            If e.SuppressKeyPress = False Then
                                e.SuppressKeyPress = True
                                bDecimalRelated = True
                            End If

                        Else
                            ' With no selection the separator is appended at the end whatever the
                            ' caret position; for example, "123" with the caret at 1 becomes
                            ' "123." with the caret at 4.
                            If tBox.SelectionLength > 0 Then
                                tBox.SelectedText = mtDecimalPoint
                            Else
                                tBox.Text += mtDecimalPoint
                                tBox.SelectionStart = tBox.TextLength
                            End If

                            e.SuppressKeyPress = True
                            bDecimalRelated = True

                        End If
                    Else
                        e.SuppressKeyPress = True
                    End If

                Case Keys.OemMinus, Keys.Subtract
                    If MinusOK = True Then
                        ' A minus is accepted only at position 0. It is refused when the text
                        ' already starts with one and nothing is selected, but a selection from 0
                        ' lets it replace the selection.
                        If tBox.SelectionStart = 0 Then
                            If tBox.Text.StartsWith(strMINUS) = bAllowed _
                            AndAlso tBox.SelectionLength = 0 Then
                                e.SuppressKeyPress = True
                            End If
                        Else
                            e.SuppressKeyPress = True
                        End If
                    Else
                        e.SuppressKeyPress = True
                    End If

                Case Else
                    e.SuppressKeyPress = True

            End Select

        End If

        ' A handled separator counts as allowed even though its key press was suppressed.
        If bDecimalRelated = bAllowed Then
            mbKeystrokeAllowed = True
        Else
            mbKeystrokeAllowed = Not e.SuppressKeyPress
        End If

    End Sub


    Public ReadOnly Property CurrentDecimal() As String
        Get
            Return mtDecimalPoint
        End Get
    End Property


    Public ReadOnly Property KeystrokeAllowed() As Boolean
        Get
            Return mbKeystrokeAllowed
        End Get
    End Property


    Private Sub HandleCtrlV(ByRef tBox As TextBox)
        Dim tPasted As String = Clipboard.GetText()

        ' Non-numeric clipboard text, including an empty clipboard, is ignored.
        If IsNumeric(tPasted) = True Then

            Try
                ' Converting and reformatting normalises the text under the current culture; for
                ' example, "1,000" in a comma-grouping culture becomes "1000".
                tPasted = CDec(tPasted).ToString

                'replace the "OS vernacular" decimal separator with the local vernacular decimal separator?
                If mtDecimalPoint <> mtOSDecimalPoint Then
                    tPasted = tPasted.Replace(mtOSDecimalPoint, mtDecimalPoint)
                End If

                If tPasted.Length > 0 Then
                    Dim nCurrentSelectionStart As Integer = tBox.SelectionStart
                    Dim nCurrentSelectionLength As Integer = tBox.SelectionLength

                    Dim tCurrentText As String = tBox.Text

                    ' The selection is removed before the checks, so the checks see the text that
                    ' will remain; pasting "2.5" over a selected "." is therefore accepted.
                    tBox.SelectedText = String.Empty

                    ' The paste is accepted only if it has no separator, or separators are allowed
                    ' and the remaining text has none. It must also have no leading minus, or a
                    ' minus must be allowed, the paste must start at 0, and the remaining text
                    ' must have no minus.
                    If (tPasted.Contains(mtDecimalPoint) = False _
                    OrElse (mbPasteDecimalOK AndAlso tBox.Text.Contains(mtDecimalPoint) = False)) _
                    AndAlso (tPasted.StartsWith(strMINUS) = False _
                    OrElse (mbPasteMinusOK AndAlso nCurrentSelectionStart = 0 AndAlso tBox.Text.StartsWith(strMINUS) = False)) Then
                        tBox.SelectedText = tPasted
                        ' The caret is placed just after the pasted text.
                        tBox.SelectionStart = nCurrentSelectionStart + tPasted.Length

                    Else
                        ' The paste breaks the separator or minus rules, so the original text and
                        ' selection are restored and nothing is pasted.
                        tBox.Text = tCurrentText
                        tBox.SelectionStart = nCurrentSelectionStart
                        tBox.SelectionLength = nCurrentSelectionLength

                    End If

                End If

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both constructors call this first, so a custom separator set afterwards overrides the
    ''' culture's.
    ''' </summary>
    Private Sub OSDecimalSeparator()
        'determine the "OS vernacular" and local vernacular decimal separators
        mtOSDecimalPoint = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        mtDecimalPoint = mtOSDecimalPoint
    End Sub

End Class
