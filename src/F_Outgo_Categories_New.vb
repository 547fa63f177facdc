''' <summary>
''' Asks for the name of a new or renamed outgo category. OK returns the trimmed text in
''' NewValue; Escape or closing the box returns Cancel. The caller checks for duplicates.
''' </summary>
Public Class F_Outgo_Categories_New

    Private mbValueRequired As Boolean = False
    Private mtValue As String = String.Empty

    Private Sub F_Outgo_Categories_New_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                btnOK.PerformClick()
            Case Keys.Escape
                e.SuppressKeyPress = True
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        'VALIDATE

        '#######################
        'Value field not empty
        '#######################
        If mbValueRequired AndAlso txtValue.Text.Trim.Length <= 0 Then
            Dim Display As New C_DisplayError("A value is required", "Error", False)
            txtValue.Focus()
            Exit Sub
        End If

        'MOVE VALUES TO PROPERTIES
        mtValue = txtValue.Text.Trim

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As System.EventArgs) Handles txtValue.GotFocus
        txtValue.SelectAll()
    End Sub

    Public WriteOnly Property DefaultValue() As String
        Set(ByVal value As String)
            txtValue.Text = value
        End Set
    End Property
    Public WriteOnly Property FormText() As String
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    Public WriteOnly Property Message() As String
        Set(ByVal value As String)
            Me.lblMsg.Text = value
        End Set
    End Property
    Public ReadOnly Property NewValue() As String
        Get
            Return mtValue
        End Get
    End Property
    Public WriteOnly Property ValueRequired() As Boolean
        Set(ByVal value As Boolean)
            mbValueRequired = value
        End Set
    End Property

End Class
