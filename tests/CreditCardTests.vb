Imports System.Reflection

''' <summary>
''' Integration tests for the credit-card windows. Each test starts with NewPlanFolder and a hidden
''' main window, then seeds cards, bills, charges or statements through the data classes. It drives
''' the dialogs through their controls and reads the saved files back to check what was stored. The
''' helpers write straight to the files the forms use, so whatever they seed is on disk before a
''' form is opened.
''' </summary>
Public Class CreditCardTests

    ' The main window, made as the program makes it but never shown (its HandleCreated checks the licence).
    Private Shared Function NewMain() As F_MDIMain
        ' The data-set list holds one data set keyed "1" that points at the common path. It is
        ' saved before the window is created, so it is already on disk when InitializeDataSet
        ' runs.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        Dim oMain As New F_MDIMain
        ' The global moF_MDIMain is pointed at this window before InitializeDataSet runs; the
        ' window itself is never shown.
        moF_MDIMain = oMain
        oMain.InitializeDataSet()
        Return oMain
    End Function

    ''' <summary>
    ''' Saves a new outgo category under Name and returns its key. The key is read only after Add
    ''' and Save, so it is the value the collection assigned; DescriptionHistoryFillsANewTransaction
    ''' compares against it.
    ''' </summary>
    Private Shared Function AddCategory(ByVal Name As String) As String
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oCategory As New C_Outgo_Category With {.Name = Name}
        oCategories.Add(oCategory)
        oCategories.Save()
        Return oCategory.Key
    End Function

    ' A card as F_Credit_Card saves a new one (with its ledger).
    Private Shared Function AddCard(ByVal Name As String, Optional ByVal IsNew As Boolean = False) As String
        ' The card file is loaded afresh, so cards added by earlier calls stay in it. Closing day
        ' 5 and due day 28 are what the edit test later reads back as "5th" and 28. IsNew sets
        ' NewCard, which makes OpenActivity ask about a first statement before the activity
        ' window.
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As New C_Credit_Card With {.CardName = Name, .NewCard = IsNew, .StatementClosingDay = 5, .PaymentDueDay = 28}
        oCards.Add(oCard, True)
        oCards.Save()
        Return oCard.Key
    End Function

    ' A monthly bill as F_Bill saves it, paid with the card CardKey (or online when blank).
    Private Shared Sub AddBill(ByVal Name As String, ByVal CardKey As String)
        ' HowIsPaid follows CardKey: a blank key marks the bill as paid online, any other key as
        ' paid by that card. That is why, in the company-info test, only the bill given the card
        ' key is expected in the card's bills list.
        Dim oBill As New C_Bill With {.Name = Name, .NormalAmount = 40D, .Active = True, .CreditCardKey = CardKey,
            .HowIsPaid = If(CardKey = "", M_Enums.HowPaid.Online, M_Enums.HowPaid.CreditCard),
            .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, goCurrentDate.BaseDate)}
        ' A 40.00 bill due on the 10th of every month, running with no end date from today's base
        ' date.
        oBill.MonthlyPattern = New C_MonthlyPattern With {.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay, .NthValue = {10},
            .MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths, .EveryMMonths = 1}
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        oBills.Add(oBill, True)
        oBills.Save()
    End Sub

    ''' <summary>
    ''' Reads the card from disk on every call, so assertions see what the forms saved rather than
    ''' any copy a form still holds.
    ''' </summary>
    Private Shared Function Card(ByVal Key As String) As C_Credit_Card
        Return New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(Key)
    End Function

    ' Enters one transaction in F_Credit_Card_Transaction and clicks OK.
    Private Shared Sub EnterTransaction(ByVal f As F_Credit_Card_Transaction, ByVal Description As String, ByVal TranType As String, ByVal Amount As String)
        f.txtDescription.Text = Description
        ' Index 0 is the first entry in the category list; each calling test adds one category
        ' before entering transactions, and the transaction is saved with whichever entry sits at
        ' index 0.
        f.cmbCategories.SelectedIndex = 0
        ' The type is chosen by its shown text, so multi-word types such as "Cash Advance" are
        ' given exactly as the list shows them.
        f.SelectComboBoxItem(f.cmbType, TranType)
        f.txtAmount.Text = Amount
        ' Callers that need the window gone when OK leaves it open cancel it themselves
        ' afterwards.
        ClickOn(f.btnOK)
    End Sub

    ' What the main window's "card activity" menu does (cmnuLA_CCs_Edit_Activity), without the main window as owner.
    Private Shared Function OpenActivity(ByVal oMain As F_MDIMain, ByVal Key As String, ByVal Respond As Action(Of Form)) As F_Credit_Card_Activity
        ' oActivity stays Nothing when the first-statement dialog is cancelled or a statement is
        ' entered there; callers assert on that.
        Dim oActivity As F_Credit_Card_Activity = Nothing
        ' Faults raised inside the posted responder happen on the message loop, not in this
        ' method's call chain. They are gathered here and rethrown once Dialogs.Run returns.
        Dim oErrors As New List(Of Exception)
        Dialogs.Run(
            Sub()
                Dim cc As C_Credit_Card = Card(Key)
                ' For a card still marked new, the statement question comes first. A cancel, or an
                ' answer that a statement exists, ends the job without opening the activity
                ' window; only the new-card answer goes on.
                If cc.NewCard Then
                    Dim hasStatement As New F_Credit_Card_Has_Statement
                    hasStatement.lblCardName.Text = cc.GetCardNameWithStatus
                    hasStatement.CreditCardKey = Key
                    hasStatement.ShowDialog()
                    If hasStatement.UserCancelled OrElse hasStatement.HasStatement Then Return
                End If
                ' CallingForm is the hidden main window, but ShowDialog is given no owner.
                oActivity = New F_Credit_Card_Activity With {.CallingForm = oMain, .CreditCardKey = Key}
                oActivity.ShowDialog()
            End Sub,
            Sub(f) f.BeginInvoke(
                Sub()
                    ' A fault while answering a window ends that window, and the test fails after the job.
                    Try
                        ' BeginInvoke posts the response to the form's message queue, so it runs
                        ' once the dialog is up and pumping rather than inside the code still
                        ' showing it.
                        Respond(f)
                    Catch ex As Exception
                        oErrors.Add(ex)
                        ' Cancelling closes the faulty dialog so the modal chain unwinds and
                        ' Dialogs.Run can return, letting the gathered fault be rethrown.
                        f.DialogResult = DialogResult.Cancel
                    End Try
                End Sub))
        ' All faults are reported together, so a failure in one window does not hide a later one.
        If oErrors.Count > 0 Then Throw New AggregateException(oErrors)
        Return oActivity
    End Function

    ''' <summary>
    ''' Adds a card through F_Credit_Card in new mode. picCards_New opens F_Credit_Card_Card for the
    ''' physical card; the responder tells the two windows apart by type and accepts any other
    ''' prompt.
    ''' </summary>
    <Fact>
    Public Sub AddACardWithAPhysicalCard()
        NewPlanFolder()
        NewMain()
        ' As btnCreditCards_Add does.
        Dialogs.Run(Sub() Call New F_Credit_Card With {.Mode = M_Enums.EventMode.NewEvent}.ShowDialog(),
            Sub(f)
                f.BeginInvoke(Sub()
                    If TypeOf f Is F_Credit_Card Then
                        Dim ofrm = DirectCast(f, F_Credit_Card)
                        ofrm.txtCardName.Text = "Visa"
                        ofrm.txtCompanyName.Text = "Big Bank"
                        ClickOn(ofrm.picCards_New)
                        ClickOn(ofrm.btnDone)
                    ElseIf TypeOf f Is F_Credit_Card_Card Then
                        Dim ofrm = DirectCast(f, F_Credit_Card_Card)
                        ofrm.txtAccountNumber.Text = "4111 1111"
                        ofrm.txtNameOnCard.Text = "Pat"
                        ' Index 2 is the third entry of the month list, which the saved Expires
                        ' value shows as "3/2030".
                        ofrm.cmbExpiresMonth.SelectedIndex = 2
                        ofrm.cmbExpiresYear.Text = "2030"
                        ClickOn(ofrm.btnOK)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub)
            End Sub)
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Assert.Equal(1, oCards.Count)
        Assert.Equal("Visa", oCards.Item(0).CardName)
        Assert.Equal("Big Bank", oCards.Item(0).CompanyName)
        Assert.Equal(1, oCards.Item(0).CardItems.Count)
        Assert.Equal("Pat", oCards.Item(0).CardItems(0).NameOnCard)
        Assert.Equal("3/2030", oCards.Item(0).CardItems(0).Expires)
        ' The account number is stored coded; decoding it with C_Encrypt must give back the typed
        ' text.
        Assert.Equal("4111 1111", New C_Encrypt().GetPlainText(oCards.Item(0).CardItems(0).AccountNumber))
        ' Saving a new card is expected to create a ledger whose parent key is the card's key.
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oCards.Item(0).Key))
    End Sub

    ''' <summary>
    ''' Enters a charge, a refund and a third charge that is saved by closing the window instead of
    ''' clicking OK. The total read before OK is 45.50 − 10 + 4.50 = 40.00.
    ''' </summary>
    <Fact>
    Public Sub ChargesAndRefundsOnANewCardAreSaved()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        AddCategory("Food")
        Dim sKey As String = AddCard("Visa", True)
        Dim sTotal As String = Nothing
        Dim iCount As Integer = 0
        OpenActivity(oMain, sKey,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Has_Statement Then
                    ' rdoNewCard answers that the card has no statement yet, so the job goes on to
                    ' the activity window.
                    DirectCast(f, F_Credit_Card_Has_Statement).rdoNewCard.Checked = True
                    ClickOn(DirectCast(f, F_Credit_Card_Has_Statement).btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Activity Then
                    Dim oActivity = DirectCast(f, F_Credit_Card_Activity)
                    ' Each picNew click opens one F_Credit_Card_Transaction; iCount tells the
                    ' three openings apart.
                    ClickOn(oActivity.picNew)
                    ClickOn(oActivity.picNew)
                    ClickOn(oActivity.picNew)
                    sTotal = oActivity.txtTotal.Text
                    ClickOn(oActivity.btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Transaction Then
                    iCount += 1
                    If iCount = 1 Then
                        EnterTransaction(f, "Groceries", "Charge", "45.50")
                    ElseIf iCount = 2 Then
                        EnterTransaction(f, "Returned shoes", "Refund", "10")
                    Else
                        ' Closed without OK, and "Save changes?" answered Yes.
                        Dim oTran = DirectCast(f, F_Credit_Card_Transaction)
                        oTran.txtDescription.Text = "Coffee"
                        oTran.cmbCategories.SelectedIndex = 0
                        oTran.SelectComboBoxItem(oTran.cmbType, "Charge")
                        oTran.txtAmount.Text = "4.50"
                        ' Closing with unsaved entries raises the "Save changes?" prompt, which
                        ' the last Else branch answers with Accept.
                        oTran.Close()
                    End If
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal("40.00", sTotal)
        Dim oCard As C_Credit_Card = Card(sKey)
        ' Entering activity on the card clears NewCard.
        Assert.False(oCard.NewCard)
        ' Charges are stored positive and the refund as −10, so sorting descending gives 45.5,
        ' 4.5, −10.
        Assert.Equal({45.5D, 4.5D, -10D}, oCard.AllActivity.Select(Function(t) t.Amount).OrderByDescending(Function(a) a).ToArray())
        Assert.Equal(M_Enums.LedgerTransType.Refund, oCard.AllActivity.Single(Function(t) t.Amount < 0).TransType)
        ' With no statement yet the refund counts against the next one.
        Assert.Equal(50D, oCard.NewActivityAmount.NewCharges)
        ' NewCharges is 45.50 + 4.50 = 50; the 10 refund is held apart, to count against the next
        ' statement.
        Assert.Equal(10D, oCard.NewActivityAmount.RefundsNextStmt)
    End Sub

    ''' <summary>
    ''' Adds a transaction to a freshly loaded card and returns its key; the type defaults to a
    ''' charge. Callers date charges relative to today so they fall before or after the closing
    ''' dates the reconcile tests set.
    ''' </summary>
    Private Shared Function AddCharge(ByVal Key As String, ByVal Description As String, ByVal Amount As Decimal, ByVal OnDate As Date,
                                      Optional ByVal TranType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Charge) As String
        Dim oTran As New C_Credit_Cards_Transaction With {.Description = Description, .Amount = Amount, .TransactionDate = OnDate, .TransType = TranType}
        Card(Key).AddTransaction(oTran, True)
        Return oTran.Key
    End Function

    ''' <summary>
    ''' OnDoubleClick is protected on Control, so it is called through reflection to raise
    ''' DoubleClick without a mouse. The row is selected first because the handlers act on the
    ''' selection.
    ''' </summary>
    Private Shared Sub DoubleClickRow(ByVal lvw As ListView, ByVal Index As Integer)
        lvw.Items(Index).Selected = True
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lvw, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Reconciles one of two charges with interest, checks the saved statement and the statements
    ''' list, then checks the due date offered for a card due on the last day of the month.
    ''' </summary>
    <Fact>
    Public Sub ReconcileAStatementAndSeeItListed()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        Dim sOnStatement As String = AddCharge(sKey, "Books", 45.5D, dToday.AddDays(-20))
        Dim sLater As String = AddCharge(sKey, "Fuel", 30D, dToday.AddDays(-2))
        ' As ReconcileCreditCard does (shown non-modally).
        Dim oReconcile As New F_Credit_Card_Reconcile With {.CreditCardKey = sKey, .Amortized = False, .BillStartDate = dToday}
        oReconcile.Show()
        Application.DoEvents()
        ' Books, 20 days ago, and Fuel, 2 days ago, are both unreconciled; the closing date set
        ' next, 10 days ago, falls between them.
        Assert.Equal(2, oReconcile.lvwActivity.Items.Count)
        oReconcile.dtpClosingDate.Value = dToday.AddDays(-10)
        oReconcile.dtpPaymentDue.Value = dToday.AddDays(15)
        ' Row 0 is Books; double-clicking marks it as on this statement. 45.50 plus 2.25 interest
        ' equals the new balance of 47.75, so the difference should read 0.00.
        DoubleClickRow(oReconcile.lvwActivity, 0)
        oReconcile.txtInterestCharged.Text = "2.25"
        oReconcile.txtNewBalance.Text = "47.75"
        ' Focus leaves the balance box and DoEvents runs, so the difference is read only after the
        ' form has handled the typed values.
        oReconcile.txtNewBalance.Focus()
        oReconcile.lvwActivity.Focus()
        Application.DoEvents()
        Assert.Equal("0.00", oReconcile.lblDifference.Text)
        ' Every prompt raised by OK is accepted.
        Dialogs.Run(Sub() ClickOn(oReconcile.btnOK), AddressOf Dialogs.Accept)
        Assert.True(oReconcile.IsDisposed OrElse Not oReconcile.Visible)

        Dim oCard As C_Credit_Card = Card(sKey)
        Assert.Equal(1, oCard.StatementCount)
        Dim oStatement As C_Credit_Cards_Statement = oCard.LastStatement
        Assert.Equal(47.75D, oStatement.NewBalance)
        Assert.Equal(dToday.AddDays(15).Date, oStatement.PaymentDueDate.Date)
        ' Indexing the card by a statement key gives the transactions assigned to that statement.
        Dim oOnStatement = oCard(oStatement.Key)
        Assert.Equal({"Books", "Interest"}, oOnStatement.Select(Function(t) t.Description).OrderBy(Function(d) d).ToArray())
        ' The interest typed on the reconcile window is saved as a FinanceCharge transaction named
        ' "Interest" on the statement.
        Assert.Equal(M_Enums.LedgerTransType.FinanceCharge, oOnStatement.Single(Function(t) t.Description = "Interest").TransType)
        ' Fuel, dated after the closing date, stays as new activity.
        Assert.Equal({sLater}, oCard.NewActivity.Select(Function(t) t.Key).ToArray())

        ' View reconciled statements (F_Credit_Card_Statements).
        Dim oStatements As New F_Credit_Card_Statements With {.CreditCardKey = sKey}
        oStatements.Show()
        Application.DoEvents()
        Assert.Equal(1, oStatements.lvwStatements.Items.Count)
        ' Sub-item 1 holds the closing date and sub-item 4 the new balance.
        Assert.Equal(dToday.AddDays(-10).ToShortDateString, oStatements.lvwStatements.Items(0).SubItems(1).Text)
        Assert.Equal("47.75", oStatements.lvwStatements.Items(0).SubItems(4).Text)
        oStatements.Close()

        ' A card due on the last day of the month: after a statement due on 28 February the next
        ' payment is offered on 31 March.
        Dim sStore As String = AddCard("Store card")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' A due day of 0 stands for the last day of the month here. After a statement due 28
        ' February, the next due date offered is therefore 31 March, not 28 March.
        oCards.ItemByKey(sStore).PaymentDueDay = 0
        oCards.Save()
        AddStatement(sStore, 80D, New Date(2026, 2, 5), New Date(2026, 2, 28))
        Dim oNext As New F_Credit_Card_Reconcile With {.CreditCardKey = sStore, .Amortized = False, .BillStartDate = dToday}
        oNext.Show()
        Application.DoEvents()
        Assert.Equal(New Date(2026, 3, 31), oNext.dtpPaymentDue.Value.Date)
        ' Closing the unsaved reconcile window raises a save prompt, answered No.
        Dialogs.Run(Sub() oNext.Close(), Sub(f) Dialogs.Click(f, "No", "&No"))
    End Sub

    ' A reconciled statement as F_Credit_Card_Reconcile saves it.
    Private Shared Sub AddStatement(ByVal Key As String, ByVal NewBalance As Decimal, ByVal Closed As Date, ByVal Due As Date)
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        oCards.ItemByKey(Key).AddStatement(New C_Credit_Cards_Statement With {.NewBalance = NewBalance, .ClosingDate = Closed, .PaymentDueDate = Due})
        oCards.Save()
    End Sub

    <Fact>
    Public Sub AmortizeABalanceIntoMonthlyPayments()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        ' PopulateProjection fills moProjectionDates, whose payments start date is used as the
        ' bill start date.
        oMain.PopulateProjection()
        Dim dStart As Date = oMain.moProjectionDates.PaymentsStartDate.BaseDate
        Dim sKey As String = AddCard("Store card")
        AddStatement(sKey, 1000D, dStart.AddDays(-20), dStart.AddDays(5))
        ' As AmortizeCreditCard does for a card not yet amortized.
        Dim oAmortize As New F_Credit_Card_Amortize With {.BillStartDate = dStart, .CallingForm = oMain, .ClearPayments = False, .CreditCardKey = sKey}
        Dim sUncovered As String = Nothing, sPayment As String = Nothing
        Dialogs.Run(Sub() oAmortize.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oAmortize Then
                        sUncovered = oAmortize.txtUncovered.Text
                        oAmortize.rdoNumberOfPayments.Checked = True
                        oAmortize.txtRate.Text = "18"
                        oAmortize.txtNumberOfPayments.Text = "12"
                        ' The payment is read after the rate and count are entered. 18% a year is
                        ' 1.5% a month, and 1000 × 0.015 / (1 − 1.015^−12) ≈ 91.68, the level
                        ' payment expected below.
                        sPayment = oAmortize.txtResultingPayment.Text
                        ClickOn(oAmortize.btnApply)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.Equal("1,000.00", sUncovered)
        Assert.Equal("91.68", sPayment)
        Dim oCard As C_Credit_Card = Card(sKey)
        Assert.True(oCard.Amortized)
        Assert.Equal(12, oCard.PaymentCount)
        Assert.True(oCard.PaymentItems.All(Function(p) p.Amount = 91.68D))
        ' Payments start on the statement's due date, dStart + 5, and run monthly, so payment 11
        ' is due eleven months later.
        Assert.Equal(dStart.AddDays(5).Date, oCard.PaymentItem(0).DueDate.Date)
        Assert.Equal(dStart.AddDays(5).AddMonths(11).Date, oCard.PaymentItem(11).DueDate.Date)
    End Sub

    <Fact>
    Public Sub PaymentsOverviewSchedulesTheUncoveredBalance()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        oMain.PopulateProjection()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        AddStatement(sKey, 200D, dToday.AddDays(-10), dToday.AddDays(15))
        ' Visa's uncovered amount is its 200 statement plus the 50 Fuel charge made after it: 250.
        AddCharge(sKey, "Fuel", 50D, dToday.AddDays(-2))
        ' A statement whose due date has passed with nothing paid: its 80 is uncovered once.
        AddStatement(AddCard("Amex"), 80D, dToday.AddDays(-40), dToday.AddDays(-15))
        ' As ListCreditCardPayments does.
        Dim oPayments As New F_Credit_Card_Payments With {.BillStartDate = oMain.moProjectionDates.PaymentsStartDate.BaseDate, .CallingForm = oMain}
        Dim sUncoveredBefore As String = Nothing, sUncoveredAfter As String = Nothing, sAmexUncovered As String = Nothing
        Dim oRow As ListViewItem = Nothing
        Dim dOffered As Date
        Dialogs.Run(Sub() oPayments.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oPayments Then
                        ' In this list sub-item 9 is the scheduled amount and sub-item 10 the
                        ' uncovered amount. Row 0 is Visa and row 1 Amex.
                        oPayments.lvwCards.Items(0).Selected = True
                        sUncoveredBefore = oPayments.lvwCards.Items(0).SubItems(10).Text
                        sAmexUncovered = oPayments.lvwCards.Items(1).SubItems(10).Text
                        ' btnPayments opens the schedule for the selected card. The row is taken
                        ' again after it returns, so the test sees the values listed after the
                        ' payment was added.
                        ClickOn(oPayments.btnPayments)
                        oRow = oPayments.lvwCards.Items(0)
                        oPayments.Close()
                    ElseIf TypeOf f Is F_Credit_Card_Payment_Schedule Then
                        Dim oSchedule = DirectCast(f, F_Credit_Card_Payment_Schedule)
                        ' picNew opens F_Unscheduled_Payment, which offers the statement's due
                        ' date. Once it is saved for the 250, txtUncovered reads zero.
                        ClickOn(oSchedule.picNew)
                        sUncoveredAfter = oSchedule.txtUncovered.Text
                        oSchedule.Close()
                    ElseIf TypeOf f Is F_Unscheduled_Payment Then
                        Dim oPayment = DirectCast(f, F_Unscheduled_Payment)
                        dOffered = oPayment.dtpDate.Value
                        oPayment.txtDescription.Text = "Pay Visa"
                        ClickOn(oPayment.btnOK)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.Equal("250.00", sUncoveredBefore)
        Assert.Equal("80.00", sAmexUncovered)
        Assert.Equal(dToday.AddDays(15).Date, dOffered.Date)
        Assert.Equal(0D, New C_StringMethods().DecimalFromText(sUncoveredAfter))
        Dim oCard As C_Credit_Card = Card(sKey)
        Assert.Equal(1, oCard.PaymentCount)
        Assert.Equal(250D, oCard.PaymentItem(0).Amount)
        Assert.Equal("Pay Visa", oCard.PaymentItem(0).Description)
        ' The overview is listed again: 250 scheduled, nothing uncovered.
        Assert.Equal("250.00", oRow.SubItems(9).Text)
        ' An uncovered amount of zero is shown as a single space.
        Assert.Equal(" ", oRow.SubItems(10).Text)
        ' InfoChanged is set once a payment has been added from this window.
        Assert.True(oPayments.InfoChanged)
    End Sub

    <Fact>
    Public Sub ListAllCardsShowsEachCardAndItsLastStatement()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        Dim sVisa As String = AddCard("Visa")
        Dim sStore As String = AddCard("Store card")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        oCards.ItemByKey(sStore).Active = False
        oCards.Save()
        AddStatement(sVisa, 120D, New Date(2026, 2, 5), New Date(2026, 3, 1))
        Dim oList As New F_Credit_Card_List_All With {.BillStartDate = goCurrentDate.BaseDate, .CallingForm = oMain}
        oList.Show()
        Application.DoEvents()
        ' Sub-items 1, 2 and 5 hold the name, the included flag and the last statement's closing
        ' date. The excluded card with no statement shows a space in both of the last two.
        Dim aRows = oList.lvwCards.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text & "|" & r.SubItems(2).Text & "|" & r.SubItems(5).Text).ToArray()
        oList.Close()
        Assert.Equal({"Visa|Yes|" & New Date(2026, 2, 5).ToShortDateString, "Store card| | "}, aRows)
    End Sub

    <Fact>
    Public Sub CompanyInfoCardNumbersAndBillsPaidWithTheCard()
        NewPlanFolder()
        NewMain()
        Dim oEncrypt As New C_Encrypt
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' The password, account number and security code are stored coded; the windows below are
        ' expected to show them decoded.
        Dim oNew As New C_Credit_Card With {.CardName = "Visa", .CompanyName = "Big Bank", .Password = oEncrypt.GetCodedText("s3cret")}
        oNew.AddCard(New C_Credit_Cards_Card With {.AccountNumber = oEncrypt.GetCodedText("4111 2222"), .SecurityCode = oEncrypt.GetCodedText("123"), .Expires = "3/2030", .NameOnCard = "Pat"})
        oCards.Add(oNew, True)
        oCards.Save()
        Dim sKey As String = oNew.Key

        ' Company info (ShowCreditCardInfo): shown decoded, edited and saved.
        Dim oInfo As New F_Credit_Card_Company_Info With {.CreditCardKey = sKey}
        Dim sPassword As String = Nothing, sCompany As String = Nothing, aNumbers As String() = Nothing
        Dialogs.Run(Sub() oInfo.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oInfo Then
                        sPassword = oInfo.txtPassword.Text
                        sCompany = oInfo.txtCompanyName.Text
                        oInfo.txtTelephone.Text = "555-0100"
                        ClickOn(oInfo.btnSave)
                        ' The card-number list opens without blocking this handler; DoEvents lets
                        ' it load before it is read and closed.
                        ClickOn(oInfo.btnCards)
                        Application.DoEvents()
                        Dim oNumbers = Application.OpenForms.OfType(Of F_Credit_Card_Cards_Info)().Single()
                        aNumbers = oNumbers.lvwCards.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(0).Text & "|" & r.SubItems(1).Text & "|" & r.SubItems(2).Text & "|" & r.SubItems(3).Text).ToArray()
                        oNumbers.Close()
                        oInfo.Close()
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.Equal("s3cret", sPassword)
        Assert.Equal("Big Bank", sCompany)
        Assert.Equal({"4111 2222|123|3/2030|Pat"}, aNumbers)
        Assert.Equal("555-0100", Card(sKey).Telephone)
        Assert.Equal("s3cret", oEncrypt.GetPlainText(Card(sKey).Password))

        ' Bills paid with the card (cmnuLA_CCs_BillsPaid).
        AddBill("Phone", sKey)
        AddBill("Rent", "")
        ' Only the bill whose CreditCardKey is this card is listed; Rent, paid online, is left
        ' out.
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.BillsPaidWithCreditCard, .CreditCardKey = sKey}
        oList.Show()
        Application.DoEvents()
        Dim aBills = oList.lvwList.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()
        Dim sTitle As String = oList.Text
        oList.Close()
        Assert.Equal({"Phone"}, aBills)
        Assert.Equal("Bills Paid With Credit Card - Visa", sTitle)
    End Sub

    <Fact>
    Public Sub ReorderAndExcludeCards()
        NewPlanFolder()
        NewMain()
        ' The cards start in the order added: Amex, Discover, Visa.
        AddCard("Amex")
        AddCard("Discover")
        AddCard("Visa")
        ' As ReorderCreditCards does.
        Dim oReorder As New F_Credit_Card_Reorder
        Dialogs.Run(Sub() oReorder.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oReorder Then
                        ' Discover, row 1, moves up to first. Double-clicking row 2, Visa,
                        ' excludes it. The saved order is Discover, Amex, Visa, with ListOrder
                        ' renumbered 0 to 2 and Visa inactive.
                        oReorder.lvwCreditCards.Items(1).Selected = True
                        ClickOn(oReorder.picUp)
                        DoubleClickRow(oReorder.lvwCreditCards, 2)
                        ClickOn(oReorder.btnOK)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.True(oReorder.ChangesMade)
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Assert.Equal({"Discover", "Amex", "Visa"}, oCards.Items.Select(Function(c) c.CardName).ToArray())
        Assert.Equal({0, 1, 2}, oCards.Items.Select(Function(c) c.ListOrder).ToArray())
        Assert.Equal({True, True, False}, oCards.Items.Select(Function(c) c.Active).ToArray())

        ' Sorting puts included cards first, by name; excluded ones after.
        oReorder = New F_Credit_Card_Reorder
        Dialogs.Run(Sub() oReorder.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oReorder Then
                        ' picSortDesc orders the included cards by name descending, Discover
                        ' before Amex, and keeps the excluded Visa last, so the saved order is
                        ' unchanged.
                        ClickOn(oReorder.picSortDesc)
                        ClickOn(oReorder.btnOK)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.Equal({"Discover", "Amex", "Visa"}, New C_Credit_Cards(gtApp_Credit_Card_Path).Items.Select(Function(c) c.CardName).ToArray())
    End Sub

    <Fact>
    Public Sub EditingACardKeepsItsPhysicalCardsAndDaysButACardPayingABillCannotBeExcluded()
        NewPlanFolder()
        NewMain()
        Dim sKey As String = AddCard("Visa")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' Expires " " counts as no expiration date, as the HasExpirationDate check below shows.
        oCards.ItemByKey(sKey).AddCard(New C_Credit_Cards_Card With {.AccountNumber = New C_Encrypt().GetCodedText("4111"), .SecurityCode = New C_Encrypt().GetCodedText("9"), .Expires = " ", .NameOnCard = "Pat"})
        oCards.Save()
        ' As the card list's right-click does: edit, rename, last day of the month as closing day.
        Dim sClosing As String = Nothing
        Dim oEdit As New F_Credit_Card With {.Mode = M_Enums.EventMode.EditEvent, .CreditCardKey = sKey}
        Dialogs.Run(Sub() oEdit.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oEdit Then
                        sClosing = oEdit.cmbDayNormallyClosed.Text
                        ' Surrounding spaces are trimmed on save. The last entry of the
                        ' closing-day list saves as 0, while the due day of 28 is kept.
                        oEdit.txtCardName.Text = "  Visa Gold "
                        oEdit.cmbDayNormallyClosed.SelectedIndex = oEdit.cmbDayNormallyClosed.Items.Count - 1
                        ClickOn(oEdit.btnDone)
                    Else
                        Dialogs.Accept(f)
                    End If
                End Sub))
        Assert.Equal("5th", sClosing)
        Dim oCard As C_Credit_Card = Card(sKey)
        Assert.Equal("Visa Gold", oCard.CardName)
        Assert.Equal(0, oCard.StatementClosingDay)
        Assert.Equal(28, oCard.PaymentDueDay)
        Assert.Equal("4111", New C_Encrypt().GetPlainText(oCard.CardItems.Single().AccountNumber))
        Assert.False(oCard.CardItems.Single().HasExpirationDate)

        ' A card that pays a bill stays included: the save is refused and the box checked again.
        AddBill("Phone", sKey)
        oEdit = New F_Credit_Card With {.Mode = M_Enums.EventMode.EditEvent, .CreditCardKey = sKey}
        Dim bStillOpen As Boolean, bChecked As Boolean
        Dialogs.Run(Sub() oEdit.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oEdit Then
                        ' With a bill paid by this card, clearing Included and clicking Done is
                        ' refused. A message is shown, the box is checked again and the form stays
                        ' open, so the test cancels it itself.
                        oEdit.chkActive.Checked = False
                        ClickOn(oEdit.btnDone)
                        bStillOpen = oEdit.Visible
                        bChecked = oEdit.chkActive.Checked
                        oEdit.DialogResult = DialogResult.Cancel
                    Else
                        Dialogs.Click(f, "No", "&No", "OK")
                    End If
                End Sub))
        Assert.True(bStillOpen)
        Assert.True(bChecked)
        Assert.True(Dialogs.Messages.Any(Function(m) m.Contains("Unable to inactivate this credit card")))
        Assert.True(Card(sKey).Active)
    End Sub

    <Fact>
    Public Sub APhysicalCardNeedsAnAccountNumber()
        NewPlanFolder()
        NewMain()
        Dim oForm As New F_Credit_Card With {.Mode = M_Enums.EventMode.NewEvent}
        Dim iRows As Integer = -1
        Dialogs.Run(Sub() oForm.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oForm Then
                        ClickOn(oForm.picCards_New)
                        iRows = oForm.lvwCards.Items.Count
                        ' A name of spaces only counts as no name.
                        oForm.txtCardName.Text = "   "
                        ClickOn(oForm.btnDone)
                        oForm.DialogResult = DialogResult.Cancel
                    ElseIf TypeOf f Is F_Credit_Card_Card Then
                        Dim oCard = DirectCast(f, F_Credit_Card_Card)
                        oCard.txtNameOnCard.Text = "Pat"
                        ' OK with only a name is refused with "An Account Number is required". No
                        ' row is added, so iRows stays 0.
                        ClickOn(oCard.btnOK)
                        ' Leaving with changes: "Save changes?" No closes the dialog without a card.
                        oCard.DialogResult = DialogResult.Cancel
                    Else
                        Dialogs.Click(f, "No", "&No", "OK")
                    End If
                End Sub))
        Assert.Equal(0, iRows)
        Assert.Contains("An Account Number is required", Dialogs.Messages)
        Assert.Contains("A Name is required", Dialogs.Messages)
        Assert.Equal(0, New C_Credit_Cards(gtApp_Credit_Card_Path).Count)
    End Sub

    <Fact>
    Public Sub ClosingAPhysicalCardWithChangesKeepsItOnYesAndDropsItOnNo()
        NewPlanFolder()
        NewMain()
        Dim oForm As New F_Credit_Card With {.Mode = M_Enums.EventMode.NewEvent}
        ' "Save changes?" on closing the first card with X, the second, then the card form.
        Dim oAnswers As New Queue(Of String)({"Yes", "No", "No"})
        ' Account numbers typed into the first and second physical-card windows, in that order.
        Dim oNumbers As New Queue(Of String)({"1111", "2222"})
        Dim aRows As String() = Nothing
        Dialogs.Run(Sub() oForm.ShowDialog(),
            Sub(f) f.BeginInvoke(
                Sub()
                    If f Is oForm Then
                        ClickOn(oForm.picCards_New)
                        ClickOn(oForm.picCards_New)
                        aRows = oForm.lvwCards.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()
                        ' aRows is taken before closing. The card form's own save prompt gets the
                        ' last No, so nothing is written to the card file.
                        oForm.Close()
                    ElseIf TypeOf f Is F_Credit_Card_Card Then
                        DirectCast(f, F_Credit_Card_Card).txtAccountNumber.Text = oNumbers.Dequeue()
                        ' Closing with X after typing a number raises the save prompt: Yes keeps
                        ' 1111 as a row, No drops 2222.
                        f.Close()
                    Else
                        Dim sAnswer As String = oAnswers.Dequeue()
                        Dialogs.Click(f, sAnswer, "&" & sAnswer)
                    End If
                End Sub))
        Assert.Equal({"1111"}, aRows)
    End Sub

    <Fact>
    Public Sub MultiWordTransactionTypesCanBeEntered()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        AddCategory("Cash")
        Dim sKey As String = AddCard("Visa")
        Dim iCount As Integer = 0
        OpenActivity(oMain, sKey,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Activity Then
                    Dim oActivity = DirectCast(f, F_Credit_Card_Activity)
                    ClickOn(oActivity.picNew)
                    ClickOn(oActivity.picNew)
                    ClickOn(oActivity.btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Transaction Then
                    iCount += 1
                    If iCount = 1 Then
                        EnterTransaction(f, "ATM", "Cash Advance", "100")
                    Else
                        ' The typed −3.5 is saved as 3.50. Saved type names have no spaces, as the
                        ' expected CashAdvance and FinanceCharge show.
                        EnterTransaction(f, "Late fee", "Finance Charge", "-3.5")
                    End If
                    ' If OK left the window open, it is cancelled so the job can finish.
                    If f.Visible Then f.DialogResult = DialogResult.Cancel
                Else
                    Dialogs.Click(f, "No", "&No", "OK")
                End If
            End Sub)
        Dim aSaved = Card(sKey).AllActivity.OrderBy(Function(t) t.Description).Select(Function(t) t.Description & "|" & t.TransType.ToString & "|" & t.Amount.ToString("0.00")).ToArray()
        Assert.Equal({"ATM|CashAdvance|100.00", "Late fee|FinanceCharge|3.50"}, aSaved)
    End Sub

    ' Deleting old information takes a statement's charges off the card; a charge entered after
    ' that still lists after the earlier charge of its day.
    <Fact>
    Public Sub AChargeEnteredAfterAStatementsChargesAreRemovedListsLastOnItsDay()
        NewPlanFolder()
        NewMain()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        ' Two old charges are assigned to statement S1 and dated two years back.
        For Each sOld As String In {"Books", "Fuel"}
            Card(sKey).AddTransaction(New C_Credit_Cards_Transaction With {.Description = sOld, .Amount = 20D,
                .TransactionDate = dToday.AddYears(-2), .TransType = M_Enums.LedgerTransType.Charge, .StatementKey = "S1"}, True)
        Next
        AddCharge(sKey, "Lunch", 12D, dToday)
        ' Removing S1's charges leaves Lunch. Dinner, added afterwards on the same day, must still
        ' list after it.
        Card(sKey).RemoveTransactionsByStatementKey("S1")
        AddCharge(sKey, "Dinner", 30D, dToday)
        Assert.Equal({"Lunch", "Dinner"}, Card(sKey).AllActivity.Select(Function(t) t.Description).ToArray())
    End Sub

    <Fact>
    Public Sub MoveOneTransactionToAnotherCardAndDeleteAnother()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sVisa As String = AddCard("Visa")
        Dim sAmex As String = AddCard("Amex")
        Dim sBooks As String = AddCharge(sVisa, "Books", 20D, dToday.AddDays(-3))
        Dim sFuel As String = AddCharge(sVisa, "Fuel", 30D, dToday.AddDays(-2))
        AddCharge(sVisa, "Lunch", 12D, dToday.AddDays(-1))
        Dim sOtherCard As String = Nothing
        Dim oActivity As F_Credit_Card_Activity = OpenActivity(oMain, sVisa,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Activity Then
                    Dim oForm = DirectCast(f, F_Credit_Card_Activity)
                    sOtherCard = oForm.cmbOtherCards.Text
                    ' Row 1 is Fuel, the middle charge by date. btnMove sends it to the card shown
                    ' in cmbOtherCards, Amex, the only other card.
                    oForm.lvwActivity.Items(1).Selected = True
                    ClickOn(oForm.btnMove)
                    ' Books is found by its description in sub-item 2 rather than by position,
                    ' because the rows change once Fuel has moved.
                    oForm.lvwActivity.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(2).Text = "Books").Selected = True
                    ClickOn(oForm.picTrash)
                    ClickOn(oForm.btnOK)
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal("Amex", sOtherCard)
        Assert.True(oActivity.TransactionMoved)
        ' Moving a transaction sets TransactionMoved and UpdateProjection on the activity window.
        Assert.True(oActivity.UpdateProjection)
        Assert.Equal({"Lunch"}, Card(sVisa).AllActivity.Select(Function(t) t.Description).ToArray())
        ' The moved transaction keeps its key and its amount on Amex.
        Assert.Equal({sFuel}, Card(sAmex).AllActivity.Select(Function(t) t.Key).ToArray())
        Assert.Equal(30D, Card(sAmex).AllActivity.Single().Amount)
    End Sub

    <Fact>
    Public Sub ImportACsvMatchesKnownChargesAndAddsNewOnes()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        AddCategory("Food")
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' The import map starts the data on row 2, after the header line, with date, description,
        ' debit and credit in columns 1 to 4.
        With oCards.ItemByKey(sKey)
            .HasMap = True
            .FirstRowOfData = 2
            .DateColumn = 1
            .DescriptionColumn = 2
            .DebitColumn = 3
            .CreditColumn = 4
        End With
        oCards.Save()
        AddCharge(sKey, "Groceries", 45.5D, dToday.AddDays(-3))
        Dim sFile As String = Path.Combine(gtApp_Common_Path, "visa.csv")
        File.WriteAllLines(sFile, {"Date,Description,Debit,Credit",
                                   dToday.AddDays(-3).ToShortDateString & ",GROCERY STORE,45.50,",
                                   dToday.AddDays(-1).ToShortDateString & ",Coffee,4.25,"})
        Dim bMatched As Boolean, bOtherMatched As Boolean, iDownloaded As Integer
        OpenActivity(oMain, sKey,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Activity Then
                    Dim oForm = DirectCast(f, F_Credit_Card_Activity)
                    ClickOn(oForm.btnOpen)
                    iDownloaded = oForm.lvwTransactions.Items.Count
                    Dim oGrocery = oForm.lvwTransactions.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(1).Text.Trim = "GROCERY STORE")
                    Dim oCoffee = oForm.lvwTransactions.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(1).Text.Trim = "Coffee")
                    ' The grocery line shares its date and amount with the Groceries charge but
                    ' not its description, and both rows are expected in LightSalmon. Coffee has
                    ' no such charge and stays unshaded.
                    bMatched = oGrocery.SubItems(1).BackColor = Drawing.Color.LightSalmon AndAlso oForm.lvwActivity.Items(0).SubItems(2).BackColor = Drawing.Color.LightSalmon
                    bOtherMatched = oCoffee.SubItems(1).BackColor = Drawing.Color.LightSalmon
                    oCoffee.Selected = True
                    ' Double-clicking the unmatched download opens F_Credit_Card_Transaction; the
                    ' test adds a memo there and saves.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oForm.lvwTransactions, {EventArgs.Empty})
                    ClickOn(oForm.btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Transaction Then
                    Dim oTran = DirectCast(f, F_Credit_Card_Transaction)
                    oTran.txtMemo.Text = "latte"
                    ClickOn(oTran.btnOK)
                ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                    ' The open-file dialog is answered with the CSV written above.
                    Dialogs.OpenFile(f, sFile)
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.Equal(2, iDownloaded)
        Assert.True(bMatched)
        Assert.False(bOtherMatched)
        Dim oCoffeeSaved = Card(sKey).AllActivity.Single(Function(t) t.Description = "Coffee")
        Assert.Equal(4.25D, oCoffeeSaved.Amount)
        Assert.Equal(M_Enums.LedgerTransType.Charge, oCoffeeSaved.TransType)
        Assert.Equal(dToday.AddDays(-1).Date, oCoffeeSaved.TransactionDate.Date)
        Assert.Equal("latte", oCoffeeSaved.Memo)
    End Sub

    <Fact>
    Public Sub DescriptionHistoryFillsANewTransaction()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        AddCategory("Auto")
        Dim sCash As String = AddCategory("Cash")
        Dim sVisa As String = AddCard("Visa")
        Dim sAmex As String = AddCard("Amex")
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim oOld As New C_Credit_Cards_Transaction With {.Description = "ATM", .Memo = "Airport", .Amount = 60D, .OutgoCategoryKey = sCash,
                                                         .TransactionDate = dToday.AddDays(-40), .TransType = M_Enums.LedgerTransType.CashAdvance}
        Card(sAmex).AddTransaction(oOld, True)
        Dim aHistory As String() = Nothing
        OpenActivity(oMain, sVisa,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Activity Then
                    ClickOn(DirectCast(f, F_Credit_Card_Activity).picNew)
                    ClickOn(DirectCast(f, F_Credit_Card_Activity).btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Transaction Then
                    Dim oTran = DirectCast(f, F_Credit_Card_Transaction)
                    ' Typing "at" and clicking picLookUpDescription lists the ATM advance held on
                    ' Amex, already selected. OK copies its description, memo, category and type
                    ' into the new transaction.
                    oTran.txtDescription.Text = "at"
                    ClickOn(oTran.picLookUpDescription)
                    ' The amount is typed after the lookup, so 80 is saved rather than the old 60.
                    oTran.txtAmount.Text = "80"
                    ClickOn(oTran.btnOK)
                ElseIf TypeOf f Is F_Description_History Then
                    Dim oHistory = DirectCast(f, F_Description_History)
                    aHistory = oHistory.lvwHistory.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(0).Text & "|" & r.SubItems(1).Text & "|" & r.SubItems(2).Text & "|" & r.Selected).ToArray()
                    ClickOn(oHistory.btnOK)
                Else
                    Dialogs.Click(f, "No", "&No", "OK")
                End If
            End Sub)
        Assert.Equal({"ATM|Airport|Cash|True"}, aHistory)
        Dim oNew = Card(sVisa).AllActivity.Single()
        Assert.Equal("ATM", oNew.Description)
        Assert.Equal("Airport", oNew.Memo)
        Assert.Equal(sCash, oNew.OutgoCategoryKey)
        Assert.Equal(M_Enums.LedgerTransType.CashAdvance, oNew.TransType)
        Assert.Equal(80D, oNew.Amount)
    End Sub

    <Fact>
    Public Sub ANewCardsFirstStatementNeedsItsClosingBeforeItsDueDate()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa", True)
        Dim bStayedOpen As Boolean
        Dim oActivity As F_Credit_Card_Activity = OpenActivity(oMain, sKey,
            Sub(f)
                If TypeOf f Is F_Credit_Card_Has_Statement Then
                    Dim oHas = DirectCast(f, F_Credit_Card_Has_Statement)
                    oHas.rdoHaveStatement.Checked = True
                    ' Closing and due dates on the same day are refused with the
                    ' closing-before-due message; the dialog stays open and the card stays new.
                    oHas.dtpDateStatementClosed.Value = dToday.AddDays(-5)
                    oHas.dtpPaymentDueDate.Value = dToday.AddDays(-5)
                    oHas.txtStatementNewBalance.Text = "310.20"
                    ClickOn(oHas.btnOK)
                    bStayedOpen = oHas.Visible AndAlso Card(sKey).NewCard
                    ' With the due date 20 days ahead, OK saves the statement and clears NewCard.
                    oHas.dtpPaymentDueDate.Value = dToday.AddDays(20)
                    ClickOn(oHas.btnOK)
                ElseIf TypeOf f Is F_Credit_Card_Activity Then
                    f.Close()
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Assert.True(bStayedOpen)
        Assert.Contains("The statment closing date must be before the payment due date", Dialogs.Messages)
        ' With a statement entered, the activity form is not opened.
        Assert.Null(oActivity)
        Dim oCard As C_Credit_Card = Card(sKey)
        Assert.False(oCard.NewCard)
        Assert.Equal(310.2D, oCard.LastStatement.NewBalance)
        Assert.Equal(dToday.AddDays(20).Date, oCard.LastStatement.PaymentDueDate.Date)
    End Sub

    <Fact>
    Public Sub AReconcileThatDoesNotBalanceIsNotSavedUnlessTheUserAgrees()
        NewPlanFolder()
        NewMain()
        Dim dToday As Date = goCurrentDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        AddCharge(sKey, "Books", 45.5D, dToday.AddDays(-20))
        Dim oReconcile As New F_Credit_Card_Reconcile With {.CreditCardKey = sKey, .Amortized = False, .BillStartDate = dToday}
        oReconcile.Show()
        Application.DoEvents()
        oReconcile.dtpClosingDate.Value = dToday.AddDays(-10)
        oReconcile.dtpPaymentDue.Value = dToday.AddDays(15)
        DoubleClickRow(oReconcile.lvwActivity, 0)
        oReconcile.txtNewBalance.Text = "50.00"
        oReconcile.txtNewBalance.Focus()
        oReconcile.lvwActivity.Focus()
        Application.DoEvents()
        ' The difference is the marked Books charge, 45.50, minus the typed balance of 50.00:
        ' −4.50.
        Dim sDifference As String = oReconcile.lblDifference.Text
        ' "Are these dates correct?" Yes, then "The difference is not zero." No.
        Dialogs.Run(Sub() ClickOn(oReconcile.btnOK),
            Sub(f)
                ' Prompts are told apart by the last recorded message; only the not-zero warning
                ' gets No, which keeps the window open unsaved.
                If Dialogs.Messages.Last().StartsWith("The difference") Then
                    Dialogs.Click(f, "No", "&No")
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Dim bOpen As Boolean = oReconcile.Visible
        Assert.Equal(0, Card(sKey).StatementCount)
        Assert.True(bOpen)
        Assert.Equal("-4.50", sDifference)

        ' Agreeing saves the statement with the marked charge.
        Dialogs.Run(Sub() ClickOn(oReconcile.btnOK), AddressOf Dialogs.Accept)
        ' Accepting every prompt saves the statement with the typed 50.00 balance, and Books
        ' leaves new activity.
        Assert.Equal(1, Card(sKey).StatementCount)
        Assert.Equal(50D, Card(sKey).LastStatement.NewBalance)
        Assert.Empty(Card(sKey).NewActivity)
    End Sub

    <Fact>
    Public Sub ACardThatPaysABillCannotBeAmortized()
        NewPlanFolder()
        Dim oMain As F_MDIMain = NewMain()
        oMain.PopulateProjection()
        Dim dStart As Date = oMain.moProjectionDates.PaymentsStartDate.BaseDate
        Dim sKey As String = AddCard("Visa")
        AddStatement(sKey, 500D, dStart.AddDays(-20), dStart.AddDays(5))
        AddBill("Phone", sKey)
        Dim oAmortize As New F_Credit_Card_Amortize With {.BillStartDate = dStart, .CallingForm = oMain, .ClearPayments = False, .CreditCardKey = sKey}
        ' The amortize window for a card that pays a bill shows the refusal message. It is
        ' disposed after the job, because a form shown with ShowDialog is not disposed on closing.
        Dialogs.Run(Sub() oAmortize.ShowDialog(), AddressOf Dialogs.Accept)
        oAmortize.Dispose()
        Assert.Contains("The selected credit card is used to pay at" & vbNewLine & "least one bill and cannot be amortized", Dialogs.Messages)
        Assert.False(Card(sKey).Amortized)
        Assert.Equal(0, Card(sKey).PaymentCount)
    End Sub

End Class
