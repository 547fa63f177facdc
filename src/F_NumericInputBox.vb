' A modal numeric entry dialog that validates the typed or pasted number and hands it back through
' NewValue once OK succeeds. The caller sets the write-only properties before the form loads,
' because Load reads the icon path, the minus flag and the decimal override. Load creates the
' C_NumericTextbox helper that the key handlers then use to filter keystrokes and Ctrl+V.
' btnOK_Click runs the checks in order: not empty, numeric, not zero, then not above MaxValue.
' Enter on the form goes through the same OK path, and Escape cancels.
Imports System.Windows.Forms
Public Class F_NumericInputBox

    Private mbDecimalOK As Boolean = True
    Private mbMinusOK As Boolean = True
    Private mcMaxValue As Decimal = 0
    Private moNumericTextbox As C_NumericTextbox
    Private msValue As Single = 0
    Private mtIconPath As String = ""
    Private mtOverrideDecimalSeparator As String = ""
    Private Sub F_NumericInputBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case True
            Case e.Control
                '####################
                'VALIDATE PASTE DATA
                '####################
                If e.KeyCode = Keys.V Then
                    ' The key is marked handled before the active control is checked, and only
                    ' txtValue gets its paste passed to ValidateCtrlV.
                    e.Handled = True
                    Select Case Me.ActiveControl.Name
                        Case "txtValue"
                            moNumericTextbox.ValidateCtrlV(txtValue, e)
                    End Select
                End If
            Case Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Enter uses PerformClick so that it goes through all the OK validation
                        ' rather than closing the form directly.
                        btnOK.PerformClick()
                    Case Keys.Escape
                        DialogResult = System.Windows.Forms.DialogResult.Cancel
                        Me.Close()
                End Select
        End Select


    End Sub
    Private Sub F_NumericInputBox_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load


        ' The override is used only when it is exactly one character; an empty or longer string
        ' falls back to the helper's default constructor.
        Select Case mtOverrideDecimalSeparator.Length
            Case 1
                moNumericTextbox = New C_NumericTextbox(mtOverrideDecimalSeparator)
            Case Else
                moNumericTextbox = New C_NumericTextbox()
        End Select


        If mtIconPath.Length > 0 Then
            Try
                ' A missing or unreadable icon file is ignored, and the form keeps its current
                ' icon.
                Me.Icon = New System.Drawing.Icon(mtIconPath)
                Me.Refresh()
            Catch ex As Exception

            End Try
        End If

        'REPLACE MINUS IF NEGATIVE AMOUNT NOT OK
        If Not mbMinusOK AndAlso txtValue.Text.Contains("-") Then
            ' DefaultValue may already have put a negative number in the box before Load runs, so
            ' a leading minus is stripped here when negatives are not allowed.
            txtValue.Text = txtValue.Text.Replace("-", String.Empty)
        End If


    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        'VALIDATE

        '#######################
        'Value field not empty
        '#######################
        If txtValue.TextLength <= 0 Then
            ' Each failed check shows the error, refocuses the box and exits, so the dialog stays
            ' open and msValue is not changed.
            Dim Display As New C_DisplayError("A value is required", "Error", False)
            txtValue.Focus()
            Exit Sub
        End If

        '#######################
        'Value field numeric
        '#######################
        Dim lsValue As Single = 0
        Try
            ' Convert.ToSingle parses with the current culture, so separators must match the
            ' user's locale.
            lsValue = Convert.ToSingle(txtValue.Text)
        Catch ex As Exception
            Dim Display As New C_DisplayError("The value is not valid", "Error", False)
            txtValue.Focus()
            Exit Sub
        End Try

        '#######################
        'Value field over zero
        '#######################
        If lsValue = 0 Then
            Dim Display As New C_DisplayError("The value must be more than zero", "Error", False)
            txtValue.Focus()
            Exit Sub
        End If

        '#######################
        'Value not more than maximum
        '#######################
        If mcMaxValue > 0 Then
            Dim lcValue As Decimal
            ' The limit is compared as a Decimal parsed from the text, falling back to the Single
            ' value if that parse fails. For example, with MaxValue 100 and input "150", the box
            ' is rewritten to the formatted maximum and that text appears in the message.
            If Not Decimal.TryParse(txtValue.Text, System.Globalization.NumberStyles.Float Or System.Globalization.NumberStyles.AllowThousands, Nothing, lcValue) Then
                lcValue = CDec(lsValue)
            End If
            If lcValue > mcMaxValue Then
                Dim sMoneyFormat As New C_StringMethods
                txtValue.Text = sMoneyFormat.MoneyFormat(mcMaxValue, True, 2, False)
                Dim Display As New C_DisplayError("The value cannot be more than " & txtValue.Text, "Error", False)
                txtValue.Focus()
                Exit Sub
            End If
        End If

        'MOVE VALUES TO PROPERTIES
        msValue = lsValue

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown

        ' This relies on moNumericTextbox having been created in Load.
        moNumericTextbox.ValidateKeystroke(sender, e, mbMinusOK, mbDecimalOK)

    End Sub

    Public WriteOnly Property DecimalOK() As Boolean
        Set(ByVal value As Boolean)
            mbDecimalOK = value
        End Set
    End Property
    Public WriteOnly Property DefaultValue() As String
        Set(ByVal value As String)
            ' Empty or non-numeric defaults are ignored, and the box keeps its current text.
            If value.Length > 0 AndAlso IsNumeric(value) Then
                txtValue.Text = value
            End If
        End Set
    End Property
    Public WriteOnly Property FormText() As String
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    Public WriteOnly Property IconPath() As String
        Set(ByVal value As String)
            mtIconPath = value
        End Set
    End Property
    Public WriteOnly Property MaxValue() As Decimal
        Set(ByVal value As Decimal)
            mcMaxValue = value
        End Set
    End Property
    Public WriteOnly Property Message() As String
        Set(ByVal value As String)
            Me.lblMsg.Text = value
        End Set
    End Property
    Public WriteOnly Property MinusOK() As Boolean
        Set(ByVal value As Boolean)
            mbMinusOK = value
        End Set
    End Property
    Public ReadOnly Property NewValue() As Single
        Get
            Return msValue
        End Get
    End Property
    Public WriteOnly Property OverrideDecimal() As String
        Set(ByVal value As String)
            mtOverrideDecimalSeparator = value
        End Set
    End Property


    ''' <summary>
    ''' Shows a message box with OK and a stop icon; the title defaults to "Error".
    ''' </summary>
    Public Sub DisplayError(ByVal ErrMsg As String, Optional ByVal ErrTitle As String = "Error")
        System.Windows.Forms.MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Sub
End Class
