Public Class F_Credit_Card_Statements
    ''' <summary>
    ''' Holds the card key that DisplayStatements looks up; it stays empty unless CreditCardKey is
    ''' set before the form loads.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty
    Private Sub F_Credit_Card_Statements_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Suppressing the key press keeps Escape from also reaching the focused control
                ' before the form closes.
                e.SuppressKeyPress = True

                Me.Close()
        End Select


    End Sub
    Private Sub F_Credit_Card_Statements_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayStatements()
    End Sub
    ''' <summary>
    ''' Set this before showing the form, because the statements are read only once, during Load.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            mtCreditCardKey = Value
        End Set
    End Property

    Private Sub DisplayStatements()
        Dim loCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

        txtCardName.Text = loCard.CardName

        lvwStatements.Items.Clear()
        ' BeginUpdate defers repainting until EndUpdate, so the list redraws once instead of once
        ' per added row.
        lvwStatements.BeginUpdate()
        Dim loStmt As C_Credit_Cards_Statement = Nothing
        Dim loStr As C_StringMethods = New C_StringMethods
        ' Walks the statements from last index to first, so the list shows them in reverse of
        ' stored order.
        For lnI As Integer = loCard.StatementItems.Count - 1 To 0 Step -1
            loStmt = loCard.StatementItem(lnI)
            ' A new item already has one blank sub-item, so the added values start in the second
            ' column.
            Dim lviX As ListViewItem = New ListViewItem
            With lviX
                .SubItems.Add(loStmt.ClosingDate.ToShortDateString)
                .SubItems.Add(loStmt.ClosingDate.DayOfWeek.ToString)
                .SubItems.Add(loStmt.PaymentDueDate.ToShortDateString)
                .SubItems.Add(loStr.MoneyFormat(loStmt.NewBalance, False, 2, False))
            End With
            lvwStatements.Items.Add(lviX)
            lviX = Nothing
        Next
        lvwStatements.EndUpdate()
    End Sub
End Class
