''' <summary>
''' Dialog listing bill payments charged to credit cards. Escape closes it because the designer sets
''' KeyPreview, so the form sees keys before the list does.
''' </summary>
Public Class F_Credit_Card_Charged_Payments
#Region "Class variables and objects"
    Private moPaymentsStartDate As New C_Date
#End Region
#Region "Event handlers"
    Private Sub F_Pay_Bills_Credit_Cards_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Handles Shown rather than Load, so focus is set once the form is visible.
    ''' </summary>
    Private Sub F_Pay_Bills_Credit_Cards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Focus()
    End Sub
#End Region
#Region "Property procedures"
    ' ************************************************************************************************
    '   PaymentsStartDate()
    '
    '   Purpose:    write-only property to store the date to ignore before when supplying the
    '               data to screen.
    '
    '   Parameters: none
    '   Returns:    nothing
    '
    '   Notes:      none
    ' ************************************************************************************************
    Public WriteOnly Property PaymentsStartDate() As C_Date
        Set(ByVal Value As C_Date)
            ' Replaces the C_Date created with the form.
            moPaymentsStartDate = Value
        End Set
    End Property
#End Region
End Class
