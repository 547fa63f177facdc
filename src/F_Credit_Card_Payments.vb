''' <summary>
''' Lists every active credit card in a list view, one row per card showing its statement, payments,
''' new charges, scheduled payments, uncovered amount, ledger balance and any linked fund.
''' ListCreditCards rebuilds the rows from the stored cards on load and after each change, and
''' ConfigureButtons then enables the controls by reading text from the selected row's columns.
''' Opening the payment schedule dialog or clearing payments can set mbInfoChanged, reload the list
''' and refresh the main form through moCF, so CallingForm must be set before either runs. The
''' pay-bills collection in moPBCCS is sorted on load, supplies the charged payments window, and is
''' cleared and saved when the form closes.
''' </summary>
Public Class F_Credit_Card_Payments
  Private maBillStartDate As Date
  Private mbInfoChanged As Boolean
  Private moCF As F_MDIMain
  ''' <summary>
  ''' Created with the form and loaded from the pay-bills credit card path, before any handler runs.
  ''' </summary>
  Private moPBCCS As C_Pay_Bills_Credit_Cards = New C_Pay_Bills_Credit_Cards(gtApp_Pay_Bills_CC_Path)
  Private mtCreditCardKey As String = String.Empty

  Private Sub F_Credit_Card_List_All_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' Clear and Save only run when the collection holds items, so an empty collection is never
    ' saved here.
    If moPBCCS.Count > 0 Then
      moPBCCS.Clear()
      moPBCCS.Save()
    End If
  End Sub

  Private Sub F_List_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
    ' Escape closes the form, which also runs the FormClosing handler above.
    If e.KeyCode = Keys.Escape Then Me.Close()
  End Sub

  Private Sub F_List_Credit_Cards_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    ' The list is built before ConfigureButtons because that method reads the selection and the
    ' item count. The checklist icon is hidden when there are no pay-bills items to show.
    ListCreditCards()
    Me.ConfigureButtons()
    If moPBCCS.Count > 0 Then
      moPBCCS.Sort()
    Else
      picChecklist.Visible = False
    End If
  End Sub

  Private Sub F_List_Credit_Card_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    ' Resets the flag once the form is displayed, so only a later payment dialog change or a clear
    ' reports a change.
    mbInfoChanged = False
  End Sub


  Private Sub btnPayments_Click(sender As Object, e As EventArgs) Handles btnPayments.Click
    Dim toNet As New C_StringMethods
    Dim toSCC As F_Credit_Card_Payment_Schedule
    toSCC = New F_Credit_Card_Payment_Schedule
    With toSCC
      ' Needs a selected row; the column indexes match the layout built in ListCreditCards: 4 due
      ' date, 5 statement balance, 7 new charges, 10 uncovered amount. The Tag holds the card key.
      .Key = lvwCards.SelectedItems(0).Tag.ToString
      .txtPaymentDue.Text = lvwCards.SelectedItems(0).SubItems(4).Text
      .StatementBalance = toNet.DecimalFromText(lvwCards.SelectedItems(0).SubItems(5).Text)
      .NewActivity = toNet.DecimalFromText(lvwCards.SelectedItems(0).SubItems(7).Text)
      .Uncovered = toNet.DecimalFromText(lvwCards.SelectedItems(0).SubItems(10).Text)
    End With
    toSCC.ShowDialog()
    ' The list is rebuilt only when the dialog reports changes, and ListCreditCards then reselects
    ' the same row by index.
    If toSCC.ChangesMade Then
      mbInfoChanged = True
      Call ListCreditCards()
    End If
    lvwCards.Focus()
    ConfigureButtons()
    ' moCF must already be set through CallingForm, or this call fails.
    moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
  End Sub

  Private Sub lvwCards_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvwCards.MouseDoubleClick
    ' PerformClick raises Click only while the button is enabled, so amortized rows do not open
    ' the schedule.
    If lvwCards.SelectedItems.Count > 0 Then Me.btnPayments.PerformClick()
  End Sub

  Private Sub lvwCards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwCards.SelectedIndexChanged
    ConfigureButtons()
  End Sub

  Private Sub picChecklist_Click(sender As Object, e As EventArgs) Handles picChecklist.Click
    ' The constant lets Select Case compare AutoPayment against True, which gives "Yes" or a blank
    ' column.
    Const cboPaymentTrue As Boolean = True
    Dim toFCCP As F_Credit_Card_Charged_Payments = New F_Credit_Card_Charged_Payments
    Dim toLVI As ListViewItem
    Dim toNet As New C_StringMethods
    ' Each row in the charged payments window holds the card, bill, due date, autopay flag and
    ' amount. The window is shown modeless and owned by this form.
    For Each toPBCC As C_Pay_Bills_Credit_Card In moPBCCS.Items
      toLVI = New ListViewItem
      With toLVI
        .SubItems(0).Text = toPBCC.CardName
        .SubItems.Add(toPBCC.BillName)
        .SubItems.Add(toPBCC.DueDate.ToShortDateString)
        Select Case toPBCC.AutoPayment
          Case cboPaymentTrue
            .SubItems.Add("Yes")
          Case Else
            .SubItems.Add(" ")
        End Select
        .SubItems.Add(toNet.MoneyFormat(toPBCC.Amount, True, 2, False))
      End With
      toFCCP.lvwCards.Items.Add(toLVI)
    Next
    toFCCP.Show(Me)
  End Sub

  Private Sub picClear_Click(sender As Object, e As EventArgs) Handles picClear.Click
    ClearPayments()
  End Sub

  Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
    ' The title has two lines: a heading, then the current time and date.
    Dim toPrintSB As C_StringBuilder = New C_StringBuilder
    toPrintSB.AppendString("All Credit Cards")
    toPrintSB.AppendString(ControlChars.NewLine)
    toPrintSB.AppendString("Printed: ")
    toPrintSB.AppendString(Now.ToShortTimeString)
    toPrintSB.AppendString(" ")
    toPrintSB.AppendString(Now.ToShortDateString)
    Dim tcTitle As String = toPrintSB.FullText
    Dim toFM As New C_FormMethods
    ' If the print settings are cancelled, focus returns to the list and nothing prints.
    Dim tlOK As Boolean = toFM.GetPrintParameters(Me, tcTitle, True)
    If Not tlOK Then
      lvwCards.Focus()
      Exit Sub
    End If
    'Get the printing format.
    Dim toCBLB As New C_ConvertListviewToListbox(lvwCards,
                                                 LocalINIValues.PrintColumnSpacing,
                                                 LocalINIValues.PrintFontSize,
                                                 True)
    'Get the listbox from the listview.
    Dim toLB As ListBox = toCBLB.ListBox(False)
    ' The list view is converted into list box lines using the spacing and font size from the INI
    ' values, then sent to the print window.
    Dim toPS As New C_Print_Source(toLB)
    toPS.HeaderText = tcTitle
    toPS.CenterHeaderText = LocalINIValues.PrintCenterHeading
    toPS.FooterText = gtPreparedWith
    Dim toForm As New F_Print_Window
    toForm.DocumentName = tcTitle
    toForm.Go(toPS, Me)
    lvwCards.Focus()
  End Sub

  ''' <summary>
  ''' Sets the cutoff used by ClearPayments. If it is never set, it keeps the default Date value.
  ''' </summary>
  WriteOnly Property BillStartDate() As Date
    Set(ByVal value As Date)
      maBillStartDate = value
    End Set
  End Property

  WriteOnly Property CallingForm() As F_MDIMain
    Set(ByVal Value As F_MDIMain)
      moCF = Value
    End Set
  End Property

  ''' <summary>
  ''' Used by ListCreditCards to reselect a card when no row was selected before the rebuild.
  ''' </summary>
  WriteOnly Property CreditCardKey As String
    Set(ByVal value As String)
      mtCreditCardKey = value
    End Set
  End Property

  ReadOnly Property InfoChanged() As Boolean
    Get
      Return mbInfoChanged
    End Get
  End Property

  Private Sub ClearPayments()
    Dim toClearSB As C_StringBuilder = New C_StringBuilder
    With toClearSB
      .AppendString("All payments scheduled to be paid on")
      .AppendString(ControlChars.NewLine)
      .AppendString("or after ")
      .AppendString(maBillStartDate.ToShortDateString)
      .AppendString(" will be deleted")
    End With
    Dim toDialog As C_FormMethods = New C_FormMethods
    ' The delete goes ahead only after the user confirms the message built above.
    Dim tlOK As Boolean = toDialog.UserIsSerious(Me, toClearSB.FullText, "Serious?", True, True)
    toDialog = Nothing
    toClearSB = Nothing
    If Not tlOK Then
      lvwCards.Focus()
      Exit Sub
    End If
    ' Cards are reloaded from the credit card path, and the selected card is found by the key in
    ' its row Tag. picClear is enabled only when a row is selected.
    Dim toCCs As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
    Dim tnID As Integer = toCCs.IndexOf(Me.lvwCards.SelectedItems(0).Tag.ToString)
    Dim toCC As C_Credit_Card = toCCs.Item(tnID)
    ' Amortized is reset so the row no longer shows "(Amortized)". The card is written back at the
    ' same index and saved before the list is rebuilt.
    toCC.RemoveAllPaymentsAfter(maBillStartDate)
    toCC.Amortized = False
    toCCs.Item(tnID) = toCC
    toCCs.Save()
    toCC = Nothing
    mbInfoChanged = True
    Call ListCreditCards()
    lvwCards.Focus()
    ConfigureButtons()
    moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    lvwCards.Focus()
  End Sub

  Private Sub ConfigureButtons()
    Dim toNet As New C_StringMethods
    If lvwCards.SelectedItems.Count > 0 Then
      ' Amortized rows disable the payments button. Clearing is allowed only when the scheduled
      ' payments in column 9 are not zero.
      Select Case Me.lvwCards.SelectedItems(0).SubItems(10).Text = "(Amortized)"
        Case True
          Me.btnPayments.Enabled = False
        Case Else
          Me.btnPayments.Enabled = True
      End Select
      If toNet.DecimalFromText(lvwCards.SelectedItems(0).SubItems(9).Text) = 0 Then
        picClear.Enabled = False
      Else
        picClear.Enabled = True
      End If
    Else
      Me.btnPayments.Enabled = False
      picClear.Enabled = False
    End If
    ' Printing needs at least one row.
    If lvwCards.Items.Count > 0 Then
      picPrint.Enabled = True
    Else
      picPrint.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds every row from the stored cards and then restores the selection. The columns are
  ''' filled in a fixed order that other methods read by index.
  ''' </summary>
  Private Sub ListCreditCards()
    Const cboItemAmortized As Boolean = True
    Dim toDM As New C_DateMethods
    Dim toCCs As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
    Dim toStmts As New C_Credit_Cards_Statement()
    Dim toSFs As C_Sinking_Funds = New C_Sinking_Funds(gtApp_Special_Focus_Path)
    Dim toSF As C_Sinking_Fund = Nothing
    Dim toSVs As C_Savings = New C_Savings(gtApp_Savings_Path)
    Dim toSV As C_Saving = Nothing
    Dim tnActivity As Decimal = 0.0
    Dim tnNewBal As Decimal = 0.0
    Dim tnNewPmts As Decimal = 0.0
    Dim tnUncovered As Decimal = 0.0
    Dim tnLinkedFundBal As Decimal = 0.0
    'Get the selected card before we empty the list.
    Dim tnSelectedIndex As Integer = -1
    Try
      ' Throws when nothing is selected, and then the index stays -1.
      tnSelectedIndex = lvwCards.SelectedIndices.Item(0)
    Catch ex As Exception
      'Do squat. If there is no selection it may toss an
      'index-out-of-bounds error, which is ok and expected.
    End Try
    Dim tnNewCharges As Decimal = 0.0
    Dim tnRefundsLast As Decimal = 0.0
    Dim tnRefundsNext As Decimal = 0.0
    'Begin the list
    lvwCards.BeginUpdate()
    lvwCards.Items.Clear()
    Dim toLVwMthds As New C_ListviewMethods
    Dim toNet As New C_StringMethods
    Dim toLVI As ListViewItem
    For Each toCC As C_Credit_Card In toCCs.Items
      ' Inactive cards get no row.
      If toCC.Active Then
        tnActivity = 0
        tnNewBal = 0
        'Re-set variables
        With toCC.NewActivityAmount
          tnNewCharges = .NewCharges
          tnRefundsLast = .RefundsLastStmt
          tnRefundsNext = .RefundsNextStmt
        End With
        tnNewPmts = toCC.ScheduledPaymentsAmount
        'Set up the new ListViewItem.
        toLVI = New ListViewItem()
        toLVI.UseItemStyleForSubItems = False
        With toLVI
          .SubItems(0).Text = toCC.CardName
          .SubItems.Add(toCC.StatementClosingDay.ToString)
          .SubItems.Add(toCC.PaymentDueDay.ToString)
          ' Columns 3 to 6 start blank and are filled only when the last statement is unpaid.
          .SubItems.Add(" ")
          .SubItems.Add(" ")
          .SubItems.Add(" ")
          .SubItems.Add(" ")
          If toCC.HasStatement Then
            toStmts = toCC.LastStatement
            If toStmts.HasBeenPaid Then
              'Since we're looking at a new asccount,
              'this means there haven't been any charges
              'between the new balance and the last payment.
              tnNewBal = toStmts.NewBalance - toCC.PaymentsMade(toStmts.ClosingDate) - tnRefundsLast
              If tnNewBal > 0 Then
                tnNewCharges = tnNewCharges + tnNewBal
                tnNewBal = 0
              ElseIf tnNewBal < 0 Then
              End If
              tnRefundsLast = 0
            Else
              ' For an unpaid statement, the row shows its closing date, due date, new balance and
              ' the payments made since closing.
              .SubItems(3).Text = toStmts.ClosingDate.ToShortDateString
              .SubItems(4).Text = toStmts.PaymentDueDate.ToShortDateString
              tnNewBal = toStmts.NewBalance
              .SubItems(5).Text = toNet.MoneyFormat(tnNewBal, False, 2, True)
              tnActivity = toCC.PaymentsMade(toStmts.ClosingDate)
              .SubItems(6).Text = toNet.MoneyFormat(tnActivity, False, 2, True)
            End If
          End If
          .SubItems.Add(toNet.MoneyFormat(tnNewCharges, False, 2, True))
          .SubItems.Add(toNet.MoneyFormat(tnRefundsNext, False, 2, True))
          .SubItems.Add(toNet.MoneyFormat(tnNewPmts, False, 2, True))
          Select Case toCC.Amortized
            Case cboItemAmortized
              .SubItems.Add("(Amortized)")
              'Don't highlight amortized items.
            Case Else
              ' Example: balance 400, refunds 0, payments 100, charges 200, next refunds 20,
              ' scheduled 300 gives 400 - 0 - 100 + 180 - 300 = 180, which is shown as uncovered.
              tnUncovered = tnNewBal - tnRefundsLast - tnActivity + (tnNewCharges - tnRefundsNext) - tnNewPmts
              Select Case tnUncovered
                Case Is > 0
                  .SubItems.Add(toNet.MoneyFormat(tnUncovered, False, 2, False))
                Case Is < 0
                  'Don't show abs balance in red if CC is in credit.
                  If tnNewBal < 0 Then
                    .SubItems.Add(" ")
                  Else
                    .SubItems.Add(toNet.MoneyFormat(tnUncovered, False, 2, True))
                  End If
                Case Else
                  .SubItems.Add(" ")
              End Select
          End Select
          'Always colour red if Amortized or Uncovered.
          If tnUncovered <> 0 Or toCC.Amortized Then .SubItems(.SubItems.Count - 1).ForeColor = Color.Red
          'Add the credit card ledger balance
          If toCC.LedgerBalance <> 0 Then
            .SubItems.Add(toNet.MoneyFormat(toCC.LedgerBalance, True, 2, False))
          Else
            .SubItems.Add(" ")
          End If
          'Add linked savings balance.
          tnLinkedFundBal = 0
          ' The linked fund is looked up by key in either the Special Focus or the Savings
          ' collection, which supplies its name with status and its balance.
          If toCC.IsLinkedToALedger Then
            Select Case toCC.LinkLedgerType
              Case LedgerType.SpecialFocus
                toSF = toSFs.ItemByKey(toCC.LinkLedgerKey)
                .SubItems.Add(toSF.GetNameWithStatus)
                tnLinkedFundBal = toSF.LedgerBalance
                toSF = Nothing
              Case LedgerType.Savings
                toSV = toSVs.ItemByKey(toCC.LinkLedgerKey)
                .SubItems.Add(toSV.GetNameWithStatus)
                tnLinkedFundBal = toSV.LedgerBalance
                toSV = Nothing
              Case Else
                .SubItems.Add(" ")
            End Select
          Else
            .SubItems.Add(" ")
          End If
          ' The linked fund balance goes in the last column, blank when it is zero.
          If tnLinkedFundBal <> 0 Then
            .SubItems.Add(toNet.MoneyFormat(tnLinkedFundBal, True, 2, False))
          Else
            .SubItems.Add(" ")
          End If
          ' The Tag stores the card key, which the payments dialog, ClearPayments and FindInTag
          ' rely on.
          .Tag = toCC.Key
        End With
        lvwCards.Items.Add(toLVI)
      End If
    Next
    ' Alternate row shading is applied after all rows exist, and before EndUpdate repaints the
    ' list.
    toLVwMthds.SetListviewAltLines(Me.lvwCards, True, 2)
    lvwCards.EndUpdate()
    ' The earlier index is reused if there was one; otherwise the saved key is searched. An
    ' out-of-range index or a failed search is caught and leaves nothing selected.
    Try
      'If no selection was made, then attempt to look for the saved card.
      If tnSelectedIndex < 0 Then
        If mtCreditCardKey.Length > 0 Then
          tnSelectedIndex = toLVwMthds.FindInTag(lvwCards, mtCreditCardKey, False)
          lvwCards.Items.Item(tnSelectedIndex).Selected = True
        End If
      Else
        lvwCards.Items.Item(tnSelectedIndex).Selected = True
      End If
    Catch ex As Exception
      'Do squat
    End Try
  End Sub

End Class
