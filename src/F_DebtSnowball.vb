Option Explicit On
Option Infer Off

Public Class F_DebtSnowball

#Region " Declarations "
    Private mbIgnoreClick As Boolean = False
    Private mbLoadingForm As Boolean = True
    Private mcPaymentNbr As Integer = 0
    Private moCN As New C_Debt_Number_Of_Payments
    Private moRB As New C_Debt_Remaining_Balance
    Private moNT As New C_NumericTextbox(gtDecimalPoint)
    Private mtMinLabel As String = String.Empty
#End Region

#Region " Form Methods "
    Private Sub F_CreditCardSnowball_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveTheCollection()
    End Sub

    Private Sub F_CreditCardSnowball_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set, so the form sees keys before the list. Up and Down move the selected
        ' debt instead of changing the selection.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        If Me.ActiveControl.Name = "txtPaying" Then
                            moNT.ValidateCtrlV(txtPaying)
                        End If
                End Select
            Case False
                Select Case e.KeyCode
                    ' Closing saves the list through FormClosing.
                    Case Keys.Escape : Me.Close()
                    Case Keys.Up
                        e.Handled = True
                        Me.MoveUp()
                    Case Keys.Down
                        e.Handled = True
                        Me.MoveDown()
                End Select
        End Select
    End Sub

    Private Sub F_CreditCardSnowball_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loDM As New C_DateMethods
        Dim loCards As New C_Debt_Credit_Cards(gtApp_CC_Path)
        Dim loItem As ListViewItem
        Dim loSM As New C_StringMethods

        ' Subitem 0 belongs to the checkbox column. Subitems 1 to 6 follow the column headers, and
        ' SaveTheCollection reads them back by these indexes.
        For Each loCard As C_Debt_Credit_Card In loCards.Items
            loItem = New ListViewItem
            With loItem
                .SubItems.Add(loCard.Name)
                .SubItems.Add(loSM.MoneyFormat(loCard.Balance, True, 2, False))
                .SubItems.Add(loSM.MoneyFormat(loCard.MinimumPayment, True, 2, False))
                .SubItems.Add(loCard.InterestRate.ToString)
                .SubItems.Add(loCard.NextDueDate.ToShortDateString)
                .SubItems.Add(loDM.GetYearsAndMonths(loCard.Payments))
                .Checked = loCard.Checked
                .Tag = loCard.Key
                lvwCards.Items.Add(loItem)
            End With
        Next

    End Sub

    Private Sub F_DebtSnowball_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mtMinLabel = lblMinimum.Text
        mbLoadingForm = False
        Me.CalculateMinimum()
        Me.ConfigureButtons()
    End Sub

#End Region

#Region " Listview Methods "
    Private Sub lvwCards_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCards.GotFocus
        ' Selecting the first item when nothing is selected gives Edit, Delete and the arrow keys
        ' an item to act on.
        If lvwCards.Items.Count > 0 Then
            If lvwCards.SelectedItems.Count <= 0 Then
                lvwCards.Items(0).Selected = True
            Else
                Try
                    If Not IsNothing(lvwCards.FocusedItem) Then
                        lvwCards.FocusedItem.Selected = True
                    End If
                Catch ex As Exception
                    'Do nothing.
                End Try
            End If
        End If
    End Sub

    Private Sub lvwCards_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwCards.ItemChecked
        Me.CalculateMinimum()
        Me.ClearListview()
    End Sub

    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCards.SelectedIndexChanged
        Me.ConfigureButtons()
    End Sub
#End Region

#Region " Picturebox Methods with ToolTips "
    Private Sub picCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        Me.CalculateSnowball()
    End Sub

    Private Sub picClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClear.Click
        Dim loFM As New C_FormMethods

        ' Declining only refocuses the list. Clearing does not save here, because the list is
        ' saved on closing or on Calculate.
        If Not loFM.UserIsSerious(Me, "All listed debts will be deleted", "Clear", True, True) Then
            lvwCards.Focus()
            Me.ClearListview()
            Exit Sub
        End If

        lvwCards.BeginUpdate()
        lvwCards.Items.Clear()
        lvwCards.EndUpdate()
        lvwCards.Focus()
        Me.ConfigureButtons()
    End Sub

    Private Sub picDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDown.Click
        Me.MoveDown()
    End Sub
    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
        Dim loD As New F_Snowball_Debt
        Dim liIndex As Integer
        Dim loItem As ListViewItem
        Dim liNumberOfPayments As Integer
        Dim lcPaymentAmount As Decimal
        Dim lbIsChecked As Boolean
        Dim loDM As New C_DateMethods
        Dim loSM As New C_StringMethods

        loD.Mode = FormMode.EditItem

        ' This needs a selected item. ConfigureButtons enables Edit only when there is a
        ' selection.
        loItem = lvwCards.SelectedItems(0)
        liIndex = lvwCards.SelectedIndices(0)

        lbIsChecked = loItem.Checked

        With loD
            .txtName.Text = loItem.SubItems(1).Text
            .txtBalance.Text = loItem.SubItems(2).Text
            .txtMinimumPayment.Text = loItem.SubItems(3).Text
            .txtInterestRate.Text = loItem.SubItems(4).Text
            ' The due date is read back from list text, so this relies on the culture that
            ' formatted it with ToShortDateString.
            .dtpDueDate.Value = Convert.ToDateTime(loItem.SubItems(5).Text)
        End With

        loItem = Nothing

        If loD.ShowDialog = Windows.Forms.DialogResult.OK Then
            loItem = New ListViewItem
            With loD
                loItem.SubItems.Add(.txtName.Text)
                loItem.SubItems.Add(.txtBalance.Text)
                loItem.SubItems.Add(.txtMinimumPayment.Text)
                loItem.SubItems.Add(.txtInterestRate.Text)
                loItem.SubItems.Add(.dtpDueDate.Value.ToShortDateString)
                loItem.Checked = lbIsChecked
            End With

            liNumberOfPayments = 0
            lcPaymentAmount = 0
            Me.CalculateNumberOfPayments(loSM.DecimalFromText(loD.txtBalance.Text), _
                                         loSM.DecimalFromText(loD.txtMinimumPayment.Text), _
                                         loSM.DecimalFromText(loD.txtInterestRate.Text), _
                                         liNumberOfPayments, _
                                         lcPaymentAmount)

            loItem.SubItems.Add(loDM.GetYearsAndMonths(liNumberOfPayments))
            ' New and edited rows keep the payment result in Tag. SaveTheCollection reads Tag as
            ' both RemainingBalance and Key.
            loItem.Tag = lcPaymentAmount.ToString

            lvwCards.BeginUpdate()
            ' The row is replaced at the same index so its place in the snowball order is kept.
            ' The checked state was copied above.
            lvwCards.Items(liIndex).Remove()
            lvwCards.Items.Insert(liIndex, loItem)
            lvwCards.EndUpdate()

        End If
        lvwCards.Focus()
        Me.ClearListview()
    End Sub
    Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click
        Dim loDM As New C_DateMethods
        Dim loForm As New F_Snowball_Debt
        Dim loItem As ListViewItem
        Dim liNumberOfPayments As Integer
        Dim lcPaymentAmount As Decimal
        Dim loKey As New C_Key
        Dim loSM As New C_StringMethods

        loForm.Mode = FormMode.NewItem

        If loForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            loItem = New ListViewItem
            With loForm
                loItem.SubItems.Add(.txtName.Text)
                loItem.SubItems.Add(.txtBalance.Text)
                loItem.SubItems.Add(.txtMinimumPayment.Text)
                loItem.SubItems.Add(.txtInterestRate.Text)
                loItem.SubItems.Add(.dtpDueDate.Value.ToShortDateString)
            End With

            liNumberOfPayments = 0
            lcPaymentAmount = 0
            Me.CalculateNumberOfPayments(loSM.DecimalFromText(loForm.txtBalance.Text), loSM.DecimalFromText(loForm.txtMinimumPayment.Text), loSM.DecimalFromText(loForm.txtInterestRate.Text), liNumberOfPayments, lcPaymentAmount)
            loItem.SubItems.Add(loDM.GetYearsAndMonths(liNumberOfPayments))
            loItem.Tag = lcPaymentAmount.ToString

            lvwCards.Items.Add(loItem)
            Me.ConfigureButtons()

        End If
        lvwCards.Focus()
    End Sub
    Private Sub picSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSelectAll.Click
        Dim loLM As New C_ListviewMethods

        loLM.CheckAll(lvwCards)
        lvwCards.Focus()
        Me.ConfigureButtons()
        Me.ClearListview()
    End Sub
    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrash.Click
        Dim loSB As New C_StringBuilder
        Dim loFM As New C_FormMethods

        With loSB
            .AppendString("Remove ")
            .AppendString(lvwCards.SelectedItems(0).SubItems(1).Text)
            .AppendString(" from the list?")
        End With

        If loFM.UserIsSerious(Me, loSB.FullText, "Delete", False, True) Then
            lvwCards.SelectedItems(0).Remove()
            Me.ConfigureButtons()
            Me.ClearListview()
        End If
        loSB = Nothing
        lvwCards.Focus()
    End Sub
    Private Sub picUnselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picUnselectAll.Click
        Dim loLM As New C_ListviewMethods

        loLM.UncheckAll(lvwCards)
        lvwCards.Focus()
        Me.ConfigureButtons()
        Me.ClearListview()
    End Sub
    Private Sub picUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picUp.Click
        Me.MoveUp()
    End Sub
#End Region

#Region " Textbox Methods "
    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaying.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub
    Private Sub txtPaying_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPaying.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub
    Private Sub txtPaying_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaying.LostFocus
        If txtPaying.TextLength > 0 Then
            Dim loSM As New C_StringMethods

            ' Entered text is reformatted as money with two decimals when focus leaves, and an
            ' empty box is left empty.
            txtPaying.Text = loSM.MoneyFormat(loSM.DecimalFromText(txtPaying.Text), False, 2, False)
        End If
    End Sub
#End Region

#Region " Other Methods "
    Private Function AddCreditCard(ByRef ss As F_Snowball_Schedule, _
                                   ByVal NextCard As C_Debt_Credit_Card, _
                                   ByVal RowDate As C_Date, _
                                   ByVal NextCardAmount As Decimal, _
                                   ByVal FirstCard As Boolean) As Boolean
        ' These Static locals keep their values between calls for the life of the form and hold
        ' the running state of one schedule build. They are reset only when FirstCard is True, so
        ' the first call for a schedule must pass True and the rest must follow in list order.
        Static moSDt As New C_Date
        Static RowNumberCounter As Integer
        Static TotalPaid As Decimal
        Static MonthsPaid As Decimal
        Dim loLastDue As C_Date
        Dim liLastDueMonth As Integer
        Dim loSDt As C_Date
        Dim lcFinalAmount As Decimal
        Dim loItem As ListViewItem
        Dim liLastCardMos As Integer
        Dim lcLastBalance As Decimal
        Dim loSM As C_StringMethods

        If FirstCard Then
            RowNumberCounter = 0
            TotalPaid = 0
            MonthsPaid = 0
            moSDt.SortDateString = RowDate.SortDateString
        End If

        'Determine the month the card will be done. This will be the last
        'due date for the card
        loLastDue = New C_Date(NextCard.NextDueDateSortDate)

        'Determine the number of months extra payments will be
        'applied
        liLastDueMonth = 0
        loSDt = New C_Date(moSDt.SortDateString)
        ' This counts the months from the schedule start to this debt's due month. With a January
        ' start and an April due date the result is 3.
        While loLastDue.YearMonth > loSDt.YearMonth
            liLastDueMonth += 1
            loSDt.AddMonths(1)
        End While

        'Based on the next card, determine the total number of months to find 
        'the number of months for the last time that will receive the remaining
        'amount. Remaining amount might not be extra payment. It could be enough
        'to pay off the card. The remaining amount might also not be enough to
        'pay off the card.

        liLastCardMos = 0
        lcLastBalance = 0

        'If the credit card will be finished
        'and there is still money to apply to the full
        'paying each month number of months before
        'finishing then indicate the payment remaining
        'is the next card's payment amount
        lcFinalAmount = NextCardAmount

        If FirstCard Then

            CalculateNumberOfPayments(NextCard.Balance, _
                                      NextCardAmount, _
                                      NextCard.InterestRate, _
                                      liLastCardMos, _
                                      lcLastBalance)

            'line below in March 2021 change
            If lcLastBalance < 0 Then
                lcFinalAmount += lcLastBalance
                lcLastBalance = 0
            ElseIf lcLastBalance > 0 Then
                lcFinalAmount = lcLastBalance
            End If
        End If

        'Application of amounts from previous cards
        'Start adding amounts to schedule with the 
        'Balance column
        If liLastDueMonth > 0 Then
            For Month As Integer = 0 To liLastDueMonth - 1
                ' Only the first debt creates rows for the months before its due date. Later debts
                ' add cells to those rows.
                Select Case FirstCard
                    Case True
                        loItem = New ListViewItem
                        loItem.UseItemStyleForSubItems = False
                        loItem.SubItems(0).Text = String.Empty
                        RowNumberCounter += 1
                        loItem.SubItems.Add(RowNumberCounter.ToString)
                        loItem.SubItems.Add(RowDate.MonthYear)
                        loItem.SubItems.Add(" ")
                        loItem.SubItems.Add(" ")

                        ss.lvwSchedule.Items.Add(loItem)
                        RowDate.AddMonths(1)
                    Case Else
                        ' These blank pairs keep column alignment in months before this debt's
                        ' first due date.
                        ss.lvwSchedule.Items(Month).SubItems.Add(" ")
                        ss.lvwSchedule.Items(Month).SubItems.Add(" ")
                End Select
            Next
        End If

        'A number of months have been established because a previous
        'card has a larger amount than this card. At the same time
        'a larger number of months might not have existed before this
        'card if it had all paid off in a shorter number of months.
        'There could be a loop at some point within the last number
        'of months this card is applied and this card paying off before
        'then. Those entries will need to end with being left off because the 
        'snowball means paying the debt at a higher amount then minimum.
        'First start with establishing the total remaining balance of
        'this credit card before entries are added for this credit card
        Dim lcTempBalance As Decimal
        Dim lcRemainingBalance As Decimal

        'establish a temporary variable to work with in this loop
        lcTempBalance = NextCard.Balance
        lcRemainingBalance = 0

        loSM = New C_StringMethods
        If FirstCard = False Then

            Dim liLastMonth As Integer

            ' Row indices run from 0 to RowNumberCounter-1. When the previous debt ended with a
            ' partial final payment (TotalPaid > 0), that last row is left out here so it can take
            ' the freed amount below.
            liLastMonth = RowNumberCounter - 1

            'Remove the final balance list row if there
            'will be still a later final amount
            If TotalPaid > 0 Then
                liLastMonth -= 1
            End If

            'Fill in the payments for existing debts, starting
            'with the balance column entries
            For Month As Integer = 0 + liLastDueMonth To liLastMonth

                'Calculate the remaining balance after this credit
                'card is applied
                If CalculateRemainingBalance(lcTempBalance, _
                                             NextCard.InterestRate, 1, _
                                             NextCard.MinimumPayment, _
                                             lcRemainingBalance) = False Then
                    Dim loErr As New C_DisplayError("Unable to complete calculations. Try reordering the debts or increasing the payment amount.", "Error", False)
                    ' Nothing converts to False for a Boolean function, and CalculateSnowball
                    ' stops on False.
                    Return Nothing
                End If

                'In the calculation above it theoretically could be found that the next card
                'being paid out is finished within this month. That would mean that the snowball
                'did not really begin with a high prioority debt or that the current card being 
                'reviewed is higher in priority than the next card and will be finished first 
                '(which might not be the case)
                If lcTempBalance < NextCard.MinimumPayment Then
                    Dim loErr As New C_DisplayError("A debt is paid off too soon. Reorder the debts.", "Error", False)
                    Return Nothing
                End If

                ss.lvwSchedule.Items(Month).SubItems.Add(loSM.MoneyFormat(NextCard.MinimumPayment, True, 2, False))
                ss.lvwSchedule.Items(Month).SubItems.Add(NextCard.NextDueDate.Day.ToString)

                'Reset the loop's temp balance with the remaining balance after
                'this month has been applied
                lcTempBalance = lcRemainingBalance
            Next

            'Make one neededed change
            Dim lcTransferRemainingBalance As Decimal

            'if a card is greater in number of months, that is balance and minimum amount
            'but less than the global snowball amount then fine; include the TotalPaid
            'column
            'but if the actual snowball amount (NextCardAmount) is greater than TotalPaid
            'then TotalPaid gets changed to the actual snowball amount paid (minus the
            'minimum that was subtracted from it in the loop above
            'test the condition again for this extra check in this sub with this variable RemainingTransferBalance variable
            If TotalPaid > 0 Then

                'This section establishes the extra payments for a card greater in months but
                'less than the snowball
                '
                lcTransferRemainingBalance = NextCardAmount - TotalPaid

                'Again caluclate the remaining balance after extra
                'payments are calculated
                If CalculateRemainingBalance(lcTempBalance, _
                                             NextCard.InterestRate, 1, _
                                             lcTransferRemainingBalance, _
                                             lcRemainingBalance) = False Then
                    Dim loErr As New C_DisplayError("Unable to complete calculations. Try reordering the debts or increasing the payment amount.", "Error", False)
                    Return Nothing
                End If

                'this condition should not ever evaluate to true but just in case and to prove it basically
                If lcTempBalance < NextCard.MinimumPayment Then
                    Dim loErr As New C_DisplayError("A debt is paid off too soon. Reorder the debts.", "Error", False)
                    Return Nothing
                End If

                ss.lvwSchedule.Items(liLastMonth + 1).SubItems.Add(loSM.MoneyFormat(lcTransferRemainingBalance, True, 2, False))
                ss.lvwSchedule.Items(liLastMonth + 1).SubItems.Add(NextCard.NextDueDate.Day.ToString)

                'Add red formatting
                Dim liCount As Integer = 0

                ' Row 0 has already received this debt's pair, so liCount is this debt's Due
                ' column. liCount-1 is this debt's amount and liCount-3 is the previous debt's
                ' amount, and both are marked red on the transfer row.
                liCount = ss.lvwSchedule.Items(0).SubItems.Count() - 1

                ss.lvwSchedule.Items(liLastMonth + 1).UseItemStyleForSubItems = False
                ss.lvwSchedule.Items(liLastMonth + 1).SubItems(liCount - 1).ForeColor = Color.Red
                ss.lvwSchedule.Items(liLastMonth + 1).SubItems(liCount - 3).ForeColor = Color.Red   'payment

                'Reset the loop's temp balance with the remaining balance after
                'this month has been applied
                lcTempBalance = lcRemainingBalance

            End If

        End If

        If FirstCard = False Then
            CalculateNumberOfPayments(lcTempBalance, _
                                      NextCardAmount, _
                                      NextCard.InterestRate, _
                                      liLastCardMos, _
                                      lcLastBalance)

            'line below in March 2021 change
            If lcLastBalance < 0 Then
                lcFinalAmount += lcLastBalance
                lcLastBalance = 0
            ElseIf lcLastBalance > 0 Then
                lcFinalAmount = lcLastBalance
            End If
        End If

        'Fill in regular , not extra, payments
        For i As Integer = 1 To liLastCardMos - 1

            loItem = New ListViewItem
            loItem.SubItems(0).Text = String.Empty
            RowNumberCounter += 1
            loItem.SubItems.Add(RowNumberCounter.ToString)
            loItem.SubItems.Add(RowDate.MonthYear)

            If FirstCard = False Then
                ' Rows added after the first debt need a blank pair for each debt already
                ' processed so this debt's values land in its own columns.
                For j As Integer = 1 To MonthsPaid
                    loItem.SubItems.Add(" ")
                    loItem.SubItems.Add(" ")
                Next
            End If

            loItem.SubItems.Add(loSM.MoneyFormat(NextCardAmount, True, 2, False))
            loItem.SubItems.Add(NextCard.NextDueDate.Day.ToString)
            ss.lvwSchedule.Items.Add(loItem)

            RowDate.AddMonths(1)

        Next

        ' A positive final amount gets its own red row and is kept in TotalPaid for the next debt.
        ' Otherwise TotalPaid is 0 and no transfer row is made. A debt with no payment left gets none.
        If lcFinalAmount > 0 AndAlso liLastCardMos > 0 Then

            loItem = New ListViewItem

            loItem.UseItemStyleForSubItems = False
            loItem.SubItems(0).Text = String.Empty
            RowNumberCounter += 1
            loItem.SubItems.Add(RowNumberCounter.ToString)
            loItem.SubItems.Add(RowDate.MonthYear)

            If FirstCard = False Then
                For j As Integer = 1 To MonthsPaid
                    loItem.SubItems.Add(" ")
                    loItem.SubItems.Add(" ")
                Next
            End If

            loItem.SubItems.Add(loSM.MoneyFormat(lcFinalAmount, True, 2, False))
            loItem.SubItems(loItem.SubItems.Count - 1).ForeColor = System.Drawing.Color.Red
            loItem.SubItems.Add(NextCard.NextDueDate.Day.ToString)

            ss.lvwSchedule.Items.Add(loItem)

            RowDate.AddMonths(1)
            TotalPaid = lcFinalAmount

        Else
            TotalPaid = 0
        End If

        'Increase for next call to this procedure
        mcPaymentNbr = RowNumberCounter
        ' This counts the debts already placed, which is used to pad later rows.
        MonthsPaid += 1

        AddCreditCard = True

    End Function
    Private Sub AddScheduleColumn(ByRef LView As ListView, ByVal ColText As String, ByVal ColWidth As Integer, ByVal ColAlign As HorizontalAlignment)
        Dim loCol As New ColumnHeader
        loCol.Text = ColText
        loCol.Width = ColWidth
        loCol.TextAlign = ColAlign
        LView.Columns.Add(loCol)
    End Sub
    Private Sub CalculateSnowball()
        If lvwCards.CheckedItems.Count <= 0 Then
            Dim loErr As New C_DisplayError("At least one debt must be checked", "Calculate", False)
            lvwCards.Focus()
            Exit Sub
        End If

        ' Saving first makes the collection match the list, including edits and order.
        ' CheckedItems then comes back in list order, which is the snowball order set with Move up
        ' and Move down.
        Me.SaveTheCollection()

        Dim loCardColl As C_Debt_Credit_Cards
        loCardColl = New C_Debt_Credit_Cards(gtApp_CC_Path)

        Dim lao_ChecKedItems As List(Of C_Debt_Credit_Card)

        lao_ChecKedItems = loCardColl.CheckedItems

        Dim loDM As New C_DateMethods
        Dim loLM As New C_ListviewMethods
        Dim ltToday As String = loDM.ConvertToSortDate(DateAndTime.Now)

        'Cycle through the list of checked items and check each
        'Next Due Date. Exit Subroutine if an error is found.
        'Select the debt where an error was found
        For Each loCC As C_Debt_Credit_Card In lao_ChecKedItems
            ' These are string comparisons, so they order correctly only if sort-date strings
            ' order like the dates they hold.
            If loCC.NextDueDateSortDate < ltToday Then
                Dim loErr As New C_DisplayError("The Next Due Date for " & loCC.Name & " is not current", "Calculate", False)
                lvwCards.Items(loLM.FindInTag(lvwCards, loCC.Key, True)).Selected = True
                lvwCards.Focus()
                Exit Sub
            End If
        Next

        'Cycle through the list of debts and make sure
        'that each has a payment amount. where one does 
        'not, select it and exit the subroutine
        Dim lcMinAmount As Decimal
        lcMinAmount = 0
        For Each loCC As C_Debt_Credit_Card In lao_ChecKedItems
            ' Payments must be above zero. lcMinAmount sums minimums over the checked debts only,
            ' and it is compared with the monthly total below.
            If loCC.Payments <= 0 Then
                Dim loErr As New C_DisplayError("The " & loCC.Name & " debt has 0 payments and cannot be included", "Calculate", False)
                lvwCards.Focus()
                Exit Sub
            Else
                lcMinAmount += loCC.MinimumPayment
            End If
        Next

        Dim loSM As New C_StringMethods
        Dim lcPayingEachMonth As Decimal = loSM.DecimalFromText(txtPaying.Text)

        If lcPayingEachMonth < lcMinAmount Then
            Dim loErr As New C_DisplayError("The total paying each month must be equal to or more then the total minimum monthly payment", "Calculate", False)
            txtPaying.Focus()
            Exit Sub
        End If

        Dim loFM As New C_FormMethods
        loFM.TurnOnHourglass()

        'Create the first row for the payment schedule based
        'on finding the earliest next paymen date within
        'the collection of checked items
        Dim loSDt As New C_Date
        ' The earliest next due date among the checked debts becomes the month of schedule row 0.
        ' Debts due later are offset by blank months in AddCreditCard.
        Dim lbInitializeDate As Boolean = True

        For Each loCC As C_Debt_Credit_Card In lao_ChecKedItems
            If lbInitializeDate Then
                loSDt.SortDateString = loCC.NextDueDateSortDate
                lbInitializeDate = False
            Else
                If loCC.NextDueDateSortDate < loSDt.SortDateString Then
                    loSDt.SortDateString = loCC.NextDueDateSortDate
                End If
            End If
        Next

        'Create the schedule form and set it up with columns
        Dim loSS As New F_Snowball_Schedule
        loSS.lvwSchedule.BeginUpdate()
        loSS.lvwSchedule.Items.Clear()
        loSS.lvwSchedule.Columns.Clear()
        With loSS
            ' A zero-width first column hides subitem 0, so visible columns start with the row
            ' number.
            AddScheduleColumn(.lvwSchedule, " ", 0, HorizontalAlignment.Left)
            AddScheduleColumn(.lvwSchedule, "", 40, HorizontalAlignment.Right)
            AddScheduleColumn(.lvwSchedule, "Mo/Yr", 60, HorizontalAlignment.Right)
            For Each loCC As C_Debt_Credit_Card In lao_ChecKedItems
                AddScheduleColumn(.lvwSchedule, loCC.Name, 60, HorizontalAlignment.Right)
                AddScheduleColumn(.lvwSchedule, "Due", 40, HorizontalAlignment.Center)
            Next
            AddScheduleColumn(.lvwSchedule, "Paid/Mo", 60, HorizontalAlignment.Right)
        End With

        loSS.lvwDebts.BeginUpdate()
        loSS.lvwDebts.Items.Clear()

        'Loop through checked items and build listview
        Dim loItem As ListViewItem
        Dim lcFinalPaymentAmt As Decimal = 0
        Dim lcMinimums As Decimal = 0
        Dim lbFirstCard As Boolean = True
        Dim loNextDate As New C_Date(loSDt.SortDateString)

        For Each loCC As C_Debt_Credit_Card In lao_ChecKedItems

            lcMinimums += loCC.MinimumPayment
            ' Each debt gets the monthly total minus the minimums of the debts still after it, so
            ' the amount snowballs down the list. For example, paying 500 with minimums 50, 100
            ' and 150 (total 300) gives 500-250=250 to the first debt, 500-150=350 to the second
            ' and 500 to the third.
            lcFinalPaymentAmt = lcPayingEachMonth - (lcMinAmount - lcMinimums)

            If AddCreditCard(loSS, loCC, loNextDate, lcFinalPaymentAmt, lbFirstCard) = False Then
                loSS.lvwSchedule.EndUpdate()
                loSS.lvwDebts.EndUpdate()
                loFM.TurnOnArrow()
                Exit Sub
            End If

            lbFirstCard = False

            With loSS.lvwDebts
                loItem = New ListViewItem
                With loItem
                    .SubItems(0).Text = loCC.Name
                    .SubItems.Add(loSM.MoneyFormat(loCC.Balance, True, 2, False))
                    .SubItems.Add(loCC.MinPaymentText)
                    .SubItems.Add(loDM.GetYearsAndMonths(mcPaymentNbr))
                End With
                loSS.lvwDebts.Items.Add(loItem)
            End With

        Next

        'Establish the Paid Month/Paid Per Month column
        'amounts
        Dim lcTempAmount As Decimal
        For LNum As Integer = 0 To loSS.lvwSchedule.Items.Count - 1
            lcTempAmount = 0
            ' Row layout is blank, row number, Mo/Yr, then an amount and Due pair per debt, so
            ' amounts sit at 3, 5, 7 and so on. Before Paid/Mo is added a full row has 3+2n
            ' subitems. With two debts Count is 7 and CNum takes 3 and 5, the amount columns only.
            For CNum As Integer = 3 To loSS.lvwSchedule.Items(LNum).SubItems.Count - 2 Step 2
                lcTempAmount += loSM.DecimalFromText(loSS.lvwSchedule.Items(LNum).SubItems(CNum).Text)
            Next
            loSS.lvwSchedule.Items(LNum).SubItems.Add(loSM.MoneyFormat(lcTempAmount, True, 2, False))
        Next

        loSS.lvwSchedule.EndUpdate()
        loSS.lvwDebts.EndUpdate()

        loFM.TurnOnArrow()

        'Save the totatl payign each month value to the schedule form
        'which could be different from the totalpaying each month
        'value on this form
        loSS.PayingEachMonth = loSM.DecimalFromText(txtPaying.Text)

        'Show the new form modlessly
        loSS.Show(M_Members.moF_MDIMain)
        loSS.Focus()

    End Sub
    Private Sub CalculateMinimum()
        ' mtMinLabel is empty until Shown, so running this during Load would drop the label
        ' prefix. ItemChecked can fire while Load adds checked items.
        If mbLoadingForm Then
            Exit Sub
        End If

        If lvwCards.CheckedItems.Count <= 0 Then
            lblMinimum.Text = mtMinLabel
            Exit Sub
        End If

        'Calculate the minimum monthly payment for a chosen debt(s)
        Dim lcTotalMonthlyPament As Decimal
        Dim loSM As C_StringMethods

        lcTotalMonthlyPament = 0
        loSM = New C_StringMethods

        For Each loItem As ListViewItem In lvwCards.CheckedItems
            lcTotalMonthlyPament = lcTotalMonthlyPament + loSM.DecimalFromText(loItem.SubItems(3).Text)
        Next

        lblMinimum.Text = mtMinLabel & loSM.MoneyFormat(lcTotalMonthlyPament, True, 2, False)

    End Sub
    Private Sub CalculateNumberOfPayments(ByVal Balance As Decimal, _
                                          ByVal PaymentAmt As Decimal, _
                                          ByVal IntRate As Decimal, _
                                          ByRef NbrPayments As Integer, _
                                          ByRef RemainingBal As Decimal)
        ' One shared calculator is reused, so every input is set before each Calculate.
        With moCN
            .Balance = Balance
            .PaymentAmount = PaymentAmt
            .InterestRate = IntRate
        End With
        moCN.Calculate()
        With moCN
            NbrPayments = .NumberOfPayments
            RemainingBal = .RemainingBalance
        End With

    End Sub
    Private Function CalculateRemainingBalance(ByVal Balance As Decimal, _
                                               ByVal IntRate As Decimal, _
                                               ByVal NbrPayments As Integer, _
                                               ByVal PaymentAmt As Decimal, _
                                               ByRef RemainingBal As Decimal) As Boolean
        ' One shared calculator is reused. With NbrPayments of 1 it gives the balance after a
        ' single month.
        With moRB
            .Balance = Balance
            .InterestRate = IntRate
            .NumberOfPayments = NbrPayments
            .PaymentAmount = PaymentAmt
        End With
        moRB.Calculate()
        With moRB
            RemainingBal = .RemainingBalance
        End With

        Return moRB.Success

    End Function

    Private Sub ClearListview()
        If mbIgnoreClick Then Exit Sub
        Dim loLM As New C_ListviewMethods

        loLM.ClearFocus(lvwCards)

    End Sub
    Private Sub ConfigureButtons()

        ' Buttons start disabled each time and are enabled only by what the list state allows.
        picEdit.Enabled = False
        picTrash.Enabled = False
        picClear.Enabled = False
        picUp.Enabled = False
        picDown.Enabled = False

        If lvwCards.Items.Count > 0 Then
            picClear.Enabled = True
            If lvwCards.CheckedItems.Count > 0 Then
                picCalculate.Enabled = True
            End If
            If lvwCards.SelectedIndices.Count > 0 Then
                picEdit.Enabled = True
                picTrash.Enabled = True
                picUp.Enabled = True
                picDown.Enabled = True
            End If
        End If

    End Sub
    Private Sub MoveDown()
        Dim loLM As New C_ListviewMethods

        ' While this is set, ClearListview returns at once, so handlers raised during the move do
        ' not call ClearFocus on the list.
        mbIgnoreClick = True
        loLM.MoveItemDown(lvwCards)
        mbIgnoreClick = False
    End Sub
    Private Sub MoveUp()
        Dim loLM As New C_ListviewMethods

        mbIgnoreClick = True
        loLM.MoveItemUp(lvwCards)
        mbIgnoreClick = False
    End Sub
    Private Sub SaveTheCollection()
        Dim loCards As New C_Debt_Credit_Cards(gtApp_CC_Path)
        Dim loCard As C_Debt_Credit_Card
        Dim loDM As New C_DateMethods
        Dim loSM As New C_StringMethods
        Dim ltLastPayDate As String = String.Empty

        loCards.ClearCollection()

        For Each loItem As ListViewItem In lvwCards.Items
            loCard = New C_Debt_Credit_Card
            With loCard
                .Name = loItem.SubItems(1).Text
                .Balance = loSM.DecimalFromText(loItem.SubItems(2).Text)
                .MinimumPayment = loSM.DecimalFromText(loItem.SubItems(3).Text)
                .InterestRate = loSM.DecimalFromText(loItem.SubItems(4).Text)
                ' The date text was written with ToShortDateString, so reading it back relies on
                ' the same culture settings.
                .NextDueDateSortDate = loDM.ConvertToSortDate(Convert.ToDateTime(loItem.SubItems(5).Text))
                ltLastPayDate = loItem.SubItems(6).Text
                ' The Min Pymts text must start with an integer followed by a space. Without a
                ' space IndexOf gives -1 and Substring throws, which stops the save.
                .Payments = Convert.ToInt32(ltLastPayDate.Substring(0, ltLastPayDate.IndexOf(" ")))
                .MinPaymentText = ltLastPayDate
                ' Tag holds the key for rows loaded from the file and the payment result for rows
                ' added or edited here. When it does not parse, RemainingBalance is left unset.
                Try
                    .RemainingBalance = loSM.DecimalFromText(loItem.Tag.ToString)
                Catch ex As Exception
                    'don't bother with an exception message
                End Try
                .Checked = loItem.Checked
                .Key = loItem.Tag.ToString
            End With
            loCards.Add(loCard)
        Next

        loCards.Save()

        loCards = Nothing

    End Sub
#End Region

End Class
