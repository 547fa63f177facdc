' A dialog that lists credit cards in a combo box, closes with OK or, on Escape, Cancel, and lets
' the caller read the chosen item's tag through CreditCardKey afterwards.
Option Explicit On
Option Infer Off
Option Strict On

Public Class F_Select_Credit_Card
    Private Sub F_Select_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key stops Escape from reaching any other handler once the dialog
            ' cancels.
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub
    Private Sub F_Select_Credit_Card_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DisplayMember is set before populating so items show their DisplayText.
        cmbCreditCards.DisplayMember = "DisplayText"
        Dim populator As New C_Populate_Credit_Cards(cmbCreditCards, False, "")
        ' Guarded because index 0 is invalid on an empty list.
        If cmbCreditCards.Items.Count > 0 Then
            cmbCreditCards.SelectedIndex = 0
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Public ReadOnly Property CreditCardKey() As String
        Get
            ' Read after the dialog closes.
            CreditCardKey = (New C_ComboboxMethods).ComboboxItemTagAsString(cmbCreditCards)
        End Get
    End Property
End Class
