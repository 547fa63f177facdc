Public Class F_Credit_Card_Payment_Schedule
    Private maPaymentDueDate As New C_Date
    Private mbChangesMade As Boolean = False
    Private mcNewActivity As Decimal = 0
    Private mcStmtBalance As Decimal = 0
    Private mcUncovered As Decimal = 0
    Private mtKey As String = String.Empty
    Private lvgPaid As New ListViewGroup
    Private lvgProcessed As New ListViewGroup
    Private lvgScheduled As New ListViewGroup
    Private grpKeyPaid As String = "Paid"
    Private grpKeyProcessed As String = "Refunds only"
    Private grpKeyScheduled As String = "Scheduled"

    Private Sub F_Credit_Card_Payments_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Purpose: Respond to key presses

        If e.KeyCode = Keys.Escape Then
            ' KeyPreview is on, so the form sees Escape first; suppressing it keeps the focused
            ' control from also handling the key.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Payments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Purpose: Do some initialization when the form loads

        'Initialize list groups
        lvgPaid.Header = grpKeyPaid
        ' Each group's Name is the same key string that ConfigureButtons matches against, so
        ' changing a key changes both the header and the match.
        lvgPaid.Name = grpKeyPaid
        lvwPayments.Groups.Add(lvgPaid)
        lvgProcessed.Header = grpKeyProcessed
        lvgProcessed.Name = grpKeyProcessed
        lvwPayments.Groups.Add(lvgProcessed)
        lvgScheduled.Header = grpKeyScheduled
        lvgScheduled.Name = grpKeyScheduled
        ' The groups must be in the list before DisplayPayments assigns items to them.
        lvwPayments.Groups.Add(lvgScheduled)

        'Initialize local variables
        Dim oString As New C_StringMethods

        'Initialize form controls
        If mcStmtBalance <> 0 Then txtNewBalance.Text = oString.MoneyFormat(mcStmtBalance, False, 2, False)
        txtNewActivity.Text = oString.MoneyFormat(mcNewActivity, False, 2, False)
        txtUncovered.Text = oString.MoneyFormat(mcUncovered, False, 2, False)

        'Display scheduled payments
        DisplayPayments()

        'Initialize button availability
        ConfigureButtons()
    End Sub

    Private Sub btnInfo_Click(sender As Object, e As EventArgs) Handles btnInfo.Click
        'Purpose: Display credit card information

        Dim oFrmCCCI As New F_Credit_Card_Company_Info
        oFrmCCCI.CreditCardKey = mtKey
        oFrmCCCI.ShowDialog()
        lvwPayments.Focus()
    End Sub

    Private Sub btnStatements_Click(sender As Object, e As EventArgs) Handles btnStatements.Click
        'Purpose: Display the statements

        Dim oFrmCCCS As New F_Credit_Card_Statements
        oFrmCCCS.CreditCardKey = mtKey
        oFrmCCCS.ShowDialog()
        lvwPayments.Focus()
    End Sub

    Private Sub btnHistory_Click(sender As Object, e As EventArgs) Handles btnHistory.Click
        'Purpose: Display the payment history

        Dim oFrmHP As New F_History_Payments
        oFrmHP.CreditCardKey = mtKey
        ' Unlike the other two windows, history opens modeless and owned by this form.
        oFrmHP.Show(Me)
        lvwPayments.Focus()
    End Sub

    Private Sub lvwPayments_DoubleClick(sender As Object, e As EventArgs) Handles lvwPayments.DoubleClick
        'Purpose: Edit the item

        If picEdit.Enabled Then EditItem()
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwPayments.SelectedIndexChanged
        'Purpose: React to the selection of an item

        ConfigureButtons()
    End Sub

    Private Sub picAdd_Click(sender As Object, e As EventArgs) Handles picAdd.Click
        'Purpose: Add the uncovered amount

        AddIt()
    End Sub

    Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click
        'Purpose: Edit an item

        EditItem()
    End Sub

    Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
        'Purpose: Add an item

        AddNew()
    End Sub

    Private Sub picTrash_Click(sender As Object, e As EventArgs) Handles picTrash.Click
        'Purpose: Delete an item

        DeleteIt()
    End Sub

    ''' <summary>
    ''' Set to True after any saved add, apply, edit or delete, so the caller can tell whether to
    ''' refresh.
    ''' </summary>
    Public ReadOnly Property ChangesMade As Boolean
        'Purpose: Indicates whether this form made any changes
        Get
            Return mbChangesMade
        End Get
    End Property

    Public WriteOnly Property Key As String
        'Purpose: Credit card key
        Set(value As String)
            mtKey = value
        End Set
    End Property

    ''' <summary>
    ''' NewActivity, StatementBalance and Uncovered are read only in Load, so they must be set
    ''' before the form is shown.
    ''' </summary>
    Public WriteOnly Property NewActivity As Decimal
        'Purpose: Activity from the currently selected statement

        Set(value As Decimal)
            mcNewActivity = value
        End Set
    End Property

    Public WriteOnly Property StatementBalance As Decimal
        'Purpose: Balance from the currently selected statement

        Set(value As Decimal)
            mcStmtBalance = value
        End Set
    End Property

    Public WriteOnly Property Uncovered As Decimal
        'Purpose: Uncovered amount from the currently selected statement

        Set(value As Decimal)
            mcUncovered = value
        End Set
    End Property

    Private Sub AddIt()
        'Purpose: Add the uncovered amount to the selected payment

        'Initialize local variables
        Dim oCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = oCards.ItemByKey(mtKey)
        ' The Tag holds the payment's index in the card's payment list, not the row position. A
        ' selected row is required, which ConfigureButtons ensures by enabling Apply only when one
        ' exists.
        Dim liIndex As Integer = Convert.ToInt32(lvwPayments.SelectedItems(0).Tag.ToString)
        Dim oPayment As C_Unscheduled_Payment = oCard.PaymentItem(liIndex)
        Dim oString As New C_StringMethods

        'Add the uncovered amount to the selected payment
        oPayment.Amount += oString.DecimalFromText(txtUncovered.Text)
        oCard.PaymentItem(liIndex) = oPayment
        oCards.Save()
        ' The whole unbalanced amount has now gone into this payment.
        txtUncovered.Text = String.Empty
        mbChangesMade = True
        DisplayPayments()
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub AddNew()
        'Purpose: Add a new item

        'Initialize local variables
        Dim oFrmUP As New F_Unscheduled_Payment
        Dim oString As New C_StringMethods

        'Prepare the form
        oFrmUP.Mode = M_Enums.EventMode.NewEvent
        ' A negative unbalanced amount means nothing is owed, so the new payment starts at zero
        ' instead.
        If txtUncovered.Text.StartsWith("-") = True Then
            oFrmUP.txtAmount.Text = oString.MoneyFormat(0, True, 2, False)
        Else
            oFrmUP.txtAmount.Text = txtUncovered.Text
        End If
        oFrmUP.Key = mtKey
        oFrmUP.dtpDate.Value = maPaymentDueDate.BaseDate
        oFrmUP.ItemType = M_Enums.ProjectionItemType.CreditCard
        If oFrmUP.ShowDialog = DialogResult.OK Then
            'The new item was saved

            'Update the form display and save the due date we last
            'selected in case we add another item
            maPaymentDueDate.BaseDate = oFrmUP.dtpDate.Value
            Dim lcBefore As Decimal = oString.DecimalFromText(txtUncovered.Text)
            Dim lcAfter As Decimal = oString.DecimalFromText(oFrmUP.txtAmount.Text)
            ' The new payment covers part of the unbalanced amount, e.g. 150.00 unbalanced less a
            ' 100.00 payment leaves 50.00.
            txtUncovered.Text = oString.MoneyFormat(lcBefore - lcAfter, False, 2, False)
            mbChangesMade = True
            DisplayPayments()
        End If
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub ConfigureButtons()
        'Purpose: Enables or disables buttons based on current state

        If lvwPayments.SelectedIndices.Count > 0 Then
            ' Paid rows are read-only. Refunds-only rows can be edited or have the amount applied
            ' but not deleted. Scheduled rows allow everything.
            Select Case lvwPayments.SelectedItems(0).Group.Name
                Case grpKeyPaid
                    picAdd.Enabled = False
                    picEdit.Enabled = False
                    picTrash.Enabled = False
                Case grpKeyProcessed
                    picAdd.Enabled = True
                    picEdit.Enabled = True
                    picTrash.Enabled = False
                Case Else
                    picAdd.Enabled = True
                    picEdit.Enabled = True
                    picTrash.Enabled = True
            End Select
        Else
            picAdd.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        End If

        'No point in adding zero amounts to a payment
        Dim oString As New C_StringMethods
        ' Applying a zero unbalanced amount would change nothing.
        If picAdd.Enabled AndAlso oString.DecimalFromText(txtUncovered.Text) = 0 Then picAdd.Enabled = False
    End Sub

    Private Sub DeleteIt()
        'Purpose: Delete the selected item

        'Make sure the user is serious
        Dim oFormMethods As New C_FormMethods
        If oFormMethods.UserIsSerious(Me, "The selected credit card payment will be permanently deleted", "Serious?", True, True) = False Then
            lvwPayments.Focus()
            Exit Sub
        End If

        'Initialize local variables
        Dim oCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = oCards.ItemByKey(mtKey)
        ' The amount is read from the selected row after the card is saved. This only works
        ' because the list is not rebuilt until DisplayPayments below.
        oCard.RemoveAtPayment(Convert.ToInt32(lvwPayments.SelectedItems(0).Tag))
        oCards.Save()
        Dim oString As New C_StringMethods
        Dim lcAmount As Decimal = oString.DecimalFromText(lvwPayments.SelectedItems(0).SubItems(3).Text)
        Dim lcUncovered As Decimal = oString.DecimalFromText(txtUncovered.Text)
        ' Deleting a payment returns its amount to the unbalanced amount, e.g. 50.00 plus a
        ' deleted 100.00 gives 150.00.
        txtUncovered.Text = oString.MoneyFormat(lcUncovered + lcAmount, False, 2, False)
        mbChangesMade = True
        DisplayPayments()
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub DisplayPayments()
        'Purpose: Display scheduled payments

        'Initialize local variables
        Dim liSaveSelectedIndex As Integer = 0
        Dim oDatePro As C_DateProperties
        Dim oDateMethods As C_DateMethods
        Dim lSortRef As String
        Dim lvwItem As ListViewItem
        Dim lcScheduledAmount As Decimal = 0

        'be sure we know which card is selected
        Try
            ' SelectedIndices(0) throws when nothing is selected; -1 then means no previous
            ' selection.
            liSaveSelectedIndex = lvwPayments.SelectedIndices(0)
        Catch ex As Exception
            liSaveSelectedIndex = -1
        End Try
        Dim oCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = oCards.ItemByKey(mtKey)

        'display the card name
        txtCardName.Text = oCard.CardName

        'display the statement as of date
        If oCard.HasStatement = True Then
            lblLastStatement.Text = "Last statement: " & oCard.LastStatement.ClosingDate.ToShortDateString
        Else
            lblLastStatement.Text = String.Empty
        End If

        'Display normal due day
        oDatePro = New C_DateProperties
        lblNormalDueDay.Text = "Normal due day: " & oDatePro.OrdinalNumber(oCard.PaymentDueDay)
        oDatePro = Nothing

        'find the first due date
        oDateMethods = New C_DateMethods
        If oCard.HasStatement = True Then
            'Use the last statement and its payments
            Dim oStatement As C_Credit_Cards_Statement = oCard.LastStatement
            ' With a statement, the default date for a new payment is that statement's due date.
            maPaymentDueDate.BaseDate = oStatement.PaymentDueDate
            Dim svPayments = oCard.PaymentsMade(oStatement.ClosingDate)
        Else
            'Use this month if the normal pay there has not come or next month
            'if the normal day has passed
            Select Case oCard.PaymentDueDay
                ' A due day of 0 means the last day of the month.
                Case 0
                    'choose the last day of this month
                    maPaymentDueDate.BaseDate = oDateMethods.GetLastDateInMonth(M_Members.goCurrentDate.BaseDate)
                Case Else
                    'use the normal due day of this month
                    maPaymentDueDate.BaseDate = oDateMethods.BuildDate((M_Members.goCurrentDate.BaseDate.Month).ToString, oCard.PaymentDueDay.ToString, M_Members.goCurrentDate.BaseDate.Year.ToString)
            End Select
            ' If the due date falls on or before the current date, the next month is used. For
            ' example, with due day 10 and a current date of the 15th, the 10th of next month is
            ' used.
            If maPaymentDueDate.SortDateString <= M_Members.goCurrentDate.SortDateString Then
                'this date has already passed, use next month instead
                maPaymentDueDate.AddMonths(1)
            End If
        End If

        'display the refund posting option
        lblRefundPosting.Text = oCard.RefundMsg

        'Add scheduled payments to the list
        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()
        lSortRef = oDateMethods(Now)
        Dim oString As New C_StringMethods
        For Each oPurchasePayment As C_Unscheduled_Payment In oCard.PaymentItems
            lvwItem = New ListViewItem
            If oPurchasePayment.HasDatePaid = True Then
                ' Items with a date paid whose due date sorts at or before lSortRef are paid.
                ' Later ones are refunds-only only when the card posts refunds as payments.
                If oPurchasePayment.DueDateSortString <= lSortRef Then
                    lvwItem.Group = lvgPaid
                Else
                    If oCard.PostsRefundsAsPayments = True Then
                        lvwItem.Group = lvgProcessed
                    Else
                        lvwItem.Group = lvgPaid
                    End If
                End If
            Else
                lcScheduledAmount += oPurchasePayment.Amount
                lvwItem.Group = lvgScheduled
            End If
            With lvwItem
                ' SubItems(0) is the zero-width hidden column. This puts the amount at
                ' SubItems(3), where EditItem and DeleteIt read it.
                .SubItems(0).Text = " "
                .SubItems.Add(oPurchasePayment.DueDate.ToShortDateString)
                .SubItems.Add(oPurchasePayment.Description)
                .SubItems.Add(oString.MoneyFormat(oPurchasePayment.Amount, False, 2, False))
                ' The index is stored as a string and converted back with Convert.ToInt32 when the
                ' row is acted on.
                .Tag = oCard.IndexOfUnscheduledPayment(oPurchasePayment).ToString
            End With
            lvwPayments.Items.Add(lvwItem)
        Next
        lvwPayments.EndUpdate()

        'show the last item that was selected
        If liSaveSelectedIndex < 0 Then
            'select the last item by default
            If lvwPayments.Items.Count > 0 Then
                lvwPayments.Items(lvwPayments.Items.Count - 1).Selected = True
            End If
        Else
            Try
                ' After a delete the saved position can be past the end and throw; the last row is
                ' then selected.
                lvwPayments.Items(liSaveSelectedIndex).Selected = True
            Catch ex As Exception
                'the selected item must have been deleted, select the last item
                If lvwPayments.Items.Count > 0 Then
                    lvwPayments.Items(lvwPayments.Items.Count - 1).Selected = True
                End If
            End Try
        End If

        'Make sure the last item in the list is visible
        Try
            ' Throws when the list is empty, which is ignored.
            lvwPayments.Items(lvwPayments.Items.Count - 1).EnsureVisible()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EditItem()
        'Purpose: edit the currently selected payment item

        'Initialize local variables
        Dim oString As New C_StringMethods
        Dim lcOrigAmount As Decimal = oString.DecimalFromText(lvwPayments.SelectedItems(0).SubItems(3).Text)
        Dim lcUncovered As Decimal = oString.DecimalFromText(txtUncovered.Text)
        Dim oFrm As New F_Unscheduled_Payment
        oFrm.Mode = M_Enums.EventMode.EditEvent
        oFrm.Key = mtKey
        oFrm.ItemType = M_Enums.ProjectionItemType.CreditCard
        oFrm.Index = Convert.ToInt32(lvwPayments.SelectedItems(0).Tag)
        ' A paid payment's amount cannot be changed here.
        If lvwPayments.SelectedItems(0).Group.Name = grpKeyPaid Then
            oFrm.txtAmount.Enabled = False
        End If

        If oFrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim lcNewAmount As Decimal = oString.DecimalFromText(oFrm.txtAmount.Text)
            If lcNewAmount <> lcOrigAmount Then
                ' The difference goes back to the unbalanced amount, e.g. 20.00 unbalanced with
                ' 100.00 edited to 80.00 gives 40.00.
                txtUncovered.Text = oString.MoneyFormat(lcUncovered + (lcOrigAmount - lcNewAmount), False, 2, False)
            End If
            mbChangesMade = True
            DisplayPayments()
        End If
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub
End Class
