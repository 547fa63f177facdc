Imports System.Reflection

''' <summary>
''' Each test starts from NewPlanFolder and drives the program's own forms through Dialogs.Run, by
''' way of Drive and RunWith, so that modal windows are answered in code. It then checks the outcome
''' two ways: by loading the saved files afresh through the data classes (New C_Bills(path) and the
''' like), and by reading Dialogs.Messages, the message texts the forms raised. The helpers are
''' Shared and keep no state of their own. What carries over within a test is the plan folder's
''' files and globals such as moF_MDIMain.
''' </summary>
Public Class BillTests

    ''' <summary>The main window, made as the program makes it but never shown (its HandleCreated checks the licence).</summary>
    Private Shared Function NewMain() As F_MDIMain
        ' A data-set list with a single entry, keyed 1 and pointing at gtApp_Common_Path, is
        ' written before the main window exists, so that InitializeDataSet has a saved data set to
        ' open.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        Dim oMain As New F_MDIMain
        ' The global is set before InitializeDataSet runs, so any code that reaches the main
        ' window through moF_MDIMain, during set-up or later in the test, finds this instance.
        moF_MDIMain = oMain
        oMain.InitializeDataSet()
        Return oMain
    End Function

    ''' <summary>Calls a form's own Private routine or event handler.</summary>
    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        ' GetMethod looks only at non-public instance methods of the runtime type. A name that is
        ' not found gives Nothing and then a NullReferenceException on Invoke. An overloaded name
        ' gives an AmbiguousMatchException. An exception thrown inside the routine comes back
        ' wrapped in a TargetInvocationException.
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Private Shared Sub CallHandler(ByVal Target As Object, ByVal Name As String)
        ' The target itself is passed as sender, with EventArgs.Empty, which fits handlers with
        ' the usual (sender As Object, e As EventArgs) signature; a handler whose second parameter
        ' is a narrower EventArgs type would fail on Invoke.
        CallPrivate(Target, Name, Target, EventArgs.Empty)
    End Sub

    ''' <summary>Runs Job, handing each window of type T to Act and answering every other one with OK / Yes.</summary>
    Private Shared Sub RunWith(Of T As Form)(ByVal Job As Action, ByVal Act As Action(Of T))
        Drive(Job, Sub(f)
                             ' TypeOf also matches subclasses of T, and RunWith(Of Form) hands
                             ' every window to Act, which is how the delete-guard test answers
                             ' each window itself.
                             If TypeOf f Is T Then
                                 Act(DirectCast(f, T))
                             Else
                                 Dialogs.Accept(f)
                             End If
                         End Sub)
    End Sub

    ''' <summary>Dialogs.Run, each answer given once the window's own event has returned (so it may open more windows).</summary>
    Private Shared Sub Drive(ByVal Job As Action, ByVal Respond As Action(Of Form))
        ' Respond is queued with BeginInvoke rather than called at once. So when a Respond clicks
        ' a button that opens another modal window, that nested window is answered through the
        ' same Respond, and the click returns only after it has closed.
        Dialogs.Run(Job, Sub(f) f.BeginInvoke(Sub() Respond(f)))
    End Sub

    Private Shared Function Row(ByVal List As ListView, ByVal Column As Integer, ByVal Text As String) As ListViewItem
        ' Single throws when no row, or more than one row, has that text in the column, so a
        ' duplicated name fails the test here instead of picking one of the rows.
        Return List.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(Column).Text = Text)
    End Function

    ''' <summary>An outgo category saved the way F_Outgo_Categories saves one; returns its key.</summary>
    Private Shared Function NewCategory(ByVal Name As String) As String
        ' The categories file is loaded afresh on each call, so categories made earlier in the
        ' same test stay and the new one is appended after them; the key is read from the object
        ' after Add and Save.
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oCategory As New C_Outgo_Category With {.Name = Name}
        oCategories.Add(oCategory)
        oCategories.Save()
        Return oCategory.Key
    End Function

    ''' <summary>Opens F_Bill as the main window's Add and Edit do, lets Fill set it up, clicks Done.</summary>
    Private Shared Function SaveBill(ByVal Fill As Action(Of F_Bill), Optional ByVal EditKey As String = Nothing) As DialogResult
        Dim oForm As New F_Bill
        ' No key means the Add path (NewEvent). A key switches to EditEvent, where the form loads
        ' that bill, so Fill only changes what it sets.
        If EditKey Is Nothing Then
            oForm.Mode = M_Enums.EventMode.NewEvent
        Else
            oForm.Mode = M_Enums.EventMode.EditEvent
            oForm.BillKey = EditKey
        End If
        Dim oResult As DialogResult
        ' oResult is assigned inside the job's lambda when ShowDialog returns, that is, after Done
        ' has closed the form; the checks test shows that Done refusing the input leaves the form
        ' open.
        RunWith(Of F_Bill)(Sub() oResult = oForm.ShowDialog(),
                           Sub(f)
                               Fill(f)
                               f.btnDone.PerformClick()
                           End Sub)
        Return oResult
    End Function

    ''' <summary>A bill due on the 1st of each month, entered through F_Bill; returns its key.</summary>
    Private Shared Function MonthlyBill(ByVal Name As String, Optional ByVal Amount As String = "100") As String
        SaveBill(Sub(f)
                     f.txtName.Text = Name
                     f.txtNormalAmount.Text = Amount
                     f.chk1st.Checked = True
                 End Sub)
        ' The key is found by reloading the bills file and matching the name, which proves the
        ' bill was saved and fails if two bills share that name.
        Return New C_Bills(gtApp_Bills_Path).Items.Single(Function(b) b.Name = Name).Key
    End Function

    Private Shared Function BillByKey(ByVal Key As String) As C_Bill
        Return New C_Bills(gtApp_Bills_Path).ItemByKey(Key)
    End Function

    Private Shared Function OnlyBill() As C_Bill
        ' Single fails unless the bills file holds exactly one bill, so each use also checks that
        ' no extra bill was saved.
        Return New C_Bills(gtApp_Bills_Path).Items.Single()
    End Function

    ' Job 14: a bill added and edited as the bills panel opens F_Bill, then listed in the panel.
    <Fact>
    Public Sub AddAndEditABillAsTheBillsPanelDoes()
        NewPlanFolder()
        ' Food is made first so that Housing is not the first category; the OutgoCategoryKey check
        ' below can then tell the passed key apart from a first-in-list default.
        NewCategory("Food")
        Dim tCategory As String = NewCategory("Housing")
        Dim oMain As F_MDIMain = NewMain()
        Dim oAdd As New F_Bill With {.Mode = M_Enums.EventMode.NewEvent, .OutgoCategoryKey = tCategory}
        RunWith(Of F_Bill)(Sub() oAdd.ShowDialog(),
                           Sub(f)
                               f.txtName.Text = "Rent"
                               f.txtNormalAmount.Text = "850.25"
                               ' Both the 1st and the last day are ticked, and the NthValue
                               ' checked below is {1, 0}: the 1st is kept as 1 and the last day as
                               ' 0.
                               f.chk1st.Checked = True
                               f.chkLast.Checked = True
                               f.dtpStartDate.Value = New Date(2026, 1, 1)
                               ClickOn(f.btnDone)
                           End Sub)
        ' An empty message list shows that none of F_Bill's checks refused the input before Done
        ' saved.
        Assert.Empty(Dialogs.Messages)
        Dim oBill As C_Bill = OnlyBill()
        Assert.Equal("Rent", oBill.Name)
        Assert.Equal(tCategory, oBill.OutgoCategoryKey)
        Assert.Equal(850.25D, oBill.NormalAmount)
        Assert.Equal(M_Enums.PatternType.Monthly, oBill.TypeOfPattern)
        Assert.Equal({1, 0}, oBill.MonthlyPattern.NthValue)
        ' Saving a new bill also made its ledger, which is found by the bill's key used as parent
        ' key.
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oBill.Key))

        Dim oEdit As New F_Bill With {.Mode = M_Enums.EventMode.EditEvent, .BillKey = oBill.Key, .UpdateMain = False}
        RunWith(Of F_Bill)(Sub() oEdit.ShowDialog(),
                           Sub(f)
                               ' The edit form shows the saved name and the last-day tick, so it
                               ' has reloaded the bill from BillKey before the amount is changed.
                               Assert.Equal("Rent", f.txtName.Text)
                               Assert.True(f.chkLast.Checked)
                               f.txtNormalAmount.Text = "900"
                               ClickOn(f.btnDone)
                           End Sub)
        Assert.Equal(900D, OnlyBill().NormalAmount)

        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, tCategory)
        ' The first four cells of each row are joined with | and compared. Rent's fourth cell
        ' reads Yes; in the reorder and list tests that cell holds a single space for a bill that
        ' is not active.
        Assert.Equal({"Yes|Rent|Regular|Yes"}, oMain.lvwBills_Bills.Items.Cast(Of ListViewItem)().Select(
                     Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(c) c.Text))))

        ' Patterned amounts, then back to the same amount each time: the change sticks.
        SaveBill(Sub(f)
                     f.rdoMonthlyPattern.Checked = True
                     ' Only the first of the group's amount boxes in tab order is filled, and that
                     ' is enough for the bill to count as having monthly pattern payments.
                     f.grpPatternPayments.Controls.OfType(Of TextBox)().OrderBy(Function(t) t.TabIndex).First().Text = "950"
                 End Sub, oBill.Key)
        Assert.True(OnlyBill().HasMonthlyPatternPayments)
        ' Choosing the same amount again must clear the stored pattern payments, not just change
        ' PaymentStyle, so both are checked.
        SaveBill(Sub(f) f.rdoSameAmount.Checked = True, oBill.Key)
        Assert.False(OnlyBill().HasMonthlyPatternPayments)
        Assert.Equal(M_Enums.BillPaymentStyle.SameAmount, OnlyBill().PaymentStyle)
    End Sub

    ' Job 14: a bills file cut short (as an interrupted save leaves it) still lets the bills panel
    ' open and a bill be added, and what the file held is kept beside it.
    <Fact>
    Public Sub ABillsFileThatCannotBeReadIsKeptWhenABillIsAdded()
        NewPlanFolder()
        Dim tCategory As String = NewCategory("Housing")
        Dim oMain As F_MDIMain = NewMain()
        MonthlyBill("Rent")
        Dim sCut As String = File.ReadAllText(gtApp_Bills_Path)
        ' \ is integer division, so the first half of the text is kept (a file of 1001 characters
        ' keeps 500), leaving the document unfinished.
        sCut = sCut.Substring(0, sCut.Length \ 2)
        File.WriteAllText(gtApp_Bills_Path, sCut)
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, tCategory)
        ' The unreadable file is taken as holding no bills: the panel still fills, with an empty
        ' list.
        Assert.Empty(oMain.lvwBills_Bills.Items)
        MonthlyBill("Water")
        ' Saving the new bill writes a fresh bills file and leaves the cut text, character for
        ' character, in a file named like the bills file with .bad added.
        Assert.Equal(sCut, File.ReadAllText(gtApp_Bills_Path & ".bad"))
    End Sub

    ' Job 14: reorder the bills of a category and include / leave out a bill.
    <Fact>
    Public Sub ReorderAndIncludeTheBillsOfACategory()
        NewPlanFolder()
        Dim tCategory As String = NewCategory("Utilities")
        Dim oMain As F_MDIMain = NewMain()
        MonthlyBill("Water")
        MonthlyBill("Power")
        Dim oReorder As New F_Bill_Reorder_Bills With {.CategoryKey = tCategory}
        RunWith(Of F_Bill_Reorder_Bills)(Sub() oReorder.ShowDialog(),
                                         Sub(f)
                                             ' Row 0 is Water, added first. Moving it down puts
                                             ' Power first, and the double-click then acts on
                                             ' Water, which the assertions show was still
                                             ' selected.
                                             f.lvwBills.Items(0).Selected = True
                                             ClickOn(f.picDown)
                                             ' The double-click is raised by calling the Private
                                             ' handler through reflection; the assertions below
                                             ' show it turned Water's Active flag off.
                                             CallHandler(f, "lvwPayments_DoubleClick")
                                             ClickOn(f.btnOK)
                                         End Sub)
        Assert.True(oReorder.ChangesMade)
        ' The assertion relies on ItemsByOutgoCategory returning the category's bills in their
        ' list order, which is what the reorder changed.
        Dim oBills As List(Of C_Bill) = New C_Bills(gtApp_Bills_Path).ItemsByOutgoCategory(tCategory)
        Assert.Equal({"Power", "Water"}, oBills.Select(Function(b) b.Name))
        Assert.False(oBills(1).Active)

        ' The bills panel lists them in the new order, with the one left out marked.
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, tCategory)
        ' Cell 1 is the name and cell 3 the active mark: Yes for Power and a single space for
        ' Water, hence the two spaces after Water.
        Assert.Equal({"Power Yes", "Water  "}, oMain.lvwBills_Bills.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(3).Text))
        Assert.True(oMain.btnBills_ReorderBills.Enabled)
    End Sub

    ' F_Bill's checks: nothing is saved until the name, the card of a card-paid bill and a due day are given.
    <Fact>
    Public Sub ABillNeedsANameACardWhenPaidByCardAndADueDay()
        NewPlanFolder()
        NewCategory("Auto")
        Dim oForm As New F_Bill With {.Mode = M_Enums.EventMode.NewEvent}
        Dim oSaves As New List(Of Boolean)
        RunWith(Of F_Bill)(Sub() oForm.ShowDialog(),
                           Sub(f)
                               ' A name of spaces only counts as no name and is refused.
                               f.txtName.Text = "   "
                               ClickOn(f.btnDone)
                               f.txtName.Text = "Car loan"
                               ' SelectedIndex is set from a HowPaid value, so the test relies on
                               ' the combo's items being in the order of that enumeration.
                               f.cmbHowPaid.SelectedIndex = M_Enums.HowPaid.AutomaticCreditCard
                               ClickOn(f.btnDone)
                               f.cmbHowPaid.SelectedIndex = M_Enums.HowPaid.Online
                               ClickOn(f.btnDone)
                               ' This is recorded after three refused clicks: the fresh plan
                               ' folder has no bills file yet, so nothing was written.
                               oSaves.Add(File.Exists(gtApp_Bills_Path))
                               f.chk15th.Checked = True
                               ClickOn(f.btnDone)
                           End Sub)
        ' There is one message per refused click, in the order the checks were met: blank name,
        ' card payment without a card, then no due day.
        Assert.Equal({"A Name is required", "A credit card must be selected",
                      "At least one 'Monthly pay periods end on the' day must be checked"}, Dialogs.Messages)
        Assert.Equal({False}, oSaves)
        Assert.Equal(M_Enums.HowPaid.Online, OnlyBill().HowIsPaid)
        ' Only the 15th is ticked at the last click, so the saved day list is {15}.
        Assert.Equal({15}, OnlyBill().MonthlyPattern.NthValue)
    End Sub

    ' Job 14's delete guard: a bill whose ledger holds money is kept.
    <Fact>
    Public Sub ABillWhoseLedgerHoldsMoneyIsNotDeleted()
        NewPlanFolder()
        NewCategory("Housing")
        Dim oMain As F_MDIMain = NewMain()
        Dim tKey As String = MonthlyBill("Rent")
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(tKey)
        ' A transaction of 40 of type Add gives the bill's ledger a balance, which is what
        ' DeleteBill checks before deleting.
        oLedger.AddTransaction(New C_Ledgers_Transaction With {.Amount = 40D, .TransType = M_Enums.LedgerTransType.Add,
                                                              .TransactionDate = Date.Today, .Description = "From Cushion"})
        oLedgers.Save()
        ' DeleteBill is Private on the main window and is reached by reflection; every window it
        ' opens, the balance message included, is accepted.
        RunWith(Of Form)(Sub() CallPrivate(oMain, "DeleteBill", tKey), Sub(f) Dialogs.Accept(f))
        ' The balance is shown with two decimals (40 becomes 40.00), and the bill is still on file
        ' afterwards.
        Assert.StartsWith("The Rent ledger has a balance of 40.00", Dialogs.Messages.Single())
        Assert.NotNull(BillByKey(tKey))
    End Sub

    ' What DeleteBill does once the user agrees (its grey-out would start the licence check).
    <Fact>
    Public Sub ADeletedBillTakesItsLedgerWithIt()
        NewPlanFolder()
        NewCategory("Housing")
        NewMain()
        Dim tKey As String = MonthlyBill("Rent")
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' Only the bills file is changed here. The ledger check below expects removing the bill
        ' through C_Bills and saving to take its ledger away too.
        oBills.RemoveAt(oBills.IndexOf(tKey))
        oBills.Save()
        Assert.Null(BillByKey(tKey))
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(tKey))
    End Sub

    ' The pattern combos filled by C_Populate_Pattern_Tabs give the chosen dates, and survive an edit.
    <Fact>
    Public Sub YearlySecondMondayOfMarchGivesThoseDatesAndSurvivesAnEdit()
        NewPlanFolder()
        NewCategory("Taxes")
        ' The yearly pattern is set purely by combo indexes, so the test depends on the order in
        ' which C_Populate_Pattern_Tabs fills those combos.
        SaveBill(Sub(f)
                     f.txtName.Text = "Licence"
                     f.txtNormalAmount.Text = "60"
                     f.rdoDueYearly.Checked = True
                     f.rdoYearlyWeekdayInTheMonth.Checked = True
                     f.cmbYearlyWeekInTheMonth.SelectedIndex = 1
                     f.cmbYearlyDayOfWeek.SelectedIndex = 1
                     f.cmbYearlyMonth.SelectedIndex = 2
                     f.dtpStartDate.Value = New Date(2026, 1, 1)
                 End Sub)
        Assert.Empty(Dialogs.Messages)
        ' Dates come back as yyyyMMdd strings, the same sort-date form ConvertToSortDate gives,
        ' one per year over the three-year range.
        Dim tExpected As String() = {"20260309", "20270308", "20280313"}
        Assert.Equal(tExpected, OnlyBill().YearlyPattern.GetDatesInRange(New Date(2026, 1, 1), New Date(2028, 12, 31)))

        ' Re-saving with only the name set makes F_Bill rebuild the pattern from the combos it
        ' filled on loading the bill. Equal results show the load put each combo back on the saved
        ' choice.
        SaveBill(Sub(f) f.txtName.Text = "Licence", OnlyBill().Key)
        Assert.Equal(tExpected, OnlyBill().YearlyPattern.GetDatesInRange(New Date(2026, 1, 1), New Date(2028, 12, 31)))
    End Sub

    <Fact>
    Public Sub MonthlyLastSaturdayGivesThoseDatesAndSurvivesAnEdit()
        NewPlanFolder()
        NewCategory("Food")
        SaveBill(Sub(f)
                     f.txtName.Text = "Market"
                     f.txtNormalAmount.Text = "40"
                     f.rdoMonthlyWeekday.Checked = True
                     ' The last item of the week combo is chosen by count, so it stays the last
                     ' one however many items the combo holds.
                     f.cmbMonthlyWeekInTheMonth.SelectedIndex = f.cmbMonthlyWeekInTheMonth.Items.Count - 1
                     f.cmbMonthlyDayOfWeek.SelectedIndex = 6
                     ' Every M months with M = 1 gives one date a month, so three dates over the
                     ' three months checked.
                     f.rdoMonthlyEveryMMonths.Checked = True
                     f.nudMonthlyEveryMMonths.Value = 1
                     f.dtpStartDate.Value = New Date(2026, 1, 1)
                 End Sub)
        Assert.Empty(Dialogs.Messages)
        Dim tExpected As String() = {"20260131", "20260228", "20260328"}
        Assert.Equal(tExpected, OnlyBill().MonthlyPattern.GetDatesInRange(New Date(2026, 1, 1), New Date(2026, 3, 31), 0))

        SaveBill(Sub(f) f.txtName.Text = "Market", OnlyBill().Key)
        Assert.Equal(tExpected, OnlyBill().MonthlyPattern.GetDatesInRange(New Date(2026, 1, 1), New Date(2026, 3, 31), 0))

        ' A day the month lacks falls on its last day, and the next month has the day again.
        Dim oThirtyFirst As New C_MonthlyPattern With {.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay, .NthValue = {31},
            .MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths, .EveryMMonths = 1}
        Assert.Equal({"20260131", "20260228", "20260331", "20260430"}, oThirtyFirst.GetDatesInRange(New Date(2026, 1, 1), New Date(2026, 4, 30), 0))
        ' Day 29 of month 2 every year gives the 29th in leap years and the 28th in the three
        ' years between; the range runs from one leap year to the next, so both cases show.
        Dim oLeapDay As New C_YearlyPattern With {.TypeOfPattern = M_Enums.TypeOfYearlyPattern.NthDay, .NthValue = 29, .SelectedMonth = 2, .EveryYYears = 1}
        Assert.Equal({"20280229", "20290228", "20300228", "20310228", "20320229"}, oLeapDay.GetDatesInRange(New Date(2028, 1, 1), New Date(2032, 12, 31)))
    End Sub

    ' Job 15: an as-needed bill is added through F_Bill and its payments kept in F_Bill_Unscheduled.
    <Fact>
    Public Sub UnscheduledBillAndItsPayments()
        NewPlanFolder()
        NewCategory("Health")
        NewMain()
        SaveBill(Sub(f)
                     f.txtName.Text = "Dentist"
                     f.rdoDueUnscheduled.Checked = True
                 End Sub)
        ' An unscheduled bill is stored with TypeOfPattern Unpredictable, since it has no due
        ' days.
        Dim tKey As String = OnlyBill().Key
        Assert.Equal(M_Enums.PatternType.Unpredictable, OnlyBill().TypeOfPattern)

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' One card exists so that card index 0 can be chosen below before ticking the choose-later
        ' option clears it.
        oCards.Add(New C_Credit_Card With {.CardName = "Visa", .StatementClosingDay = 5, .PaymentDueDay = 28}, True)
        oCards.Save()
        Dim oRows As New List(Of String)
        Dim tChooseLater As String = Nothing
        Drive(Sub() Call New F_Bill_Unscheduled With {.Mode = M_Enums.EventMode.EditEvent, .BillKey = tKey}.ShowDialog(),
                    Sub(f)
                        If TypeOf f Is F_Bill_Unscheduled Then
                            Dim oForm = DirectCast(f, F_Bill_Unscheduled)
                            ' picNew opens F_Unscheduled_Payment modally, and that window is
                            ' answered through this same Respond. By the time ClickOn returns, the
                            ' payment has been entered and the list can be read.
                            ClickOn(oForm.picNew)
                            oRows.AddRange(oForm.lvwPayments.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(3).Text))
                            ' Paid by card, the card to be chosen at payment time: ticking the option clears the card.
                            oForm.cmbHowPaid.SelectedIndex = M_Enums.HowPaid.CreditCard
                            oForm.cmbCreditCards.SelectedIndex = 0
                            oForm.chkSelect.Checked = True
                            ' The dialog's state is turned into text here to be checked after
                            ' ShowDialog returns. The expected True True -1 means the option stays
                            ' ticked and enabled and the card combo has no selection.
                            tChooseLater = oForm.chkSelect.Checked & " " & oForm.chkSelect.Enabled & " " & oForm.cmbCreditCards.SelectedIndex
                            oForm.txtName.Text = "Dentist Smith"
                            ClickOn(oForm.btnOK)
                        ElseIf TypeOf f Is F_Unscheduled_Payment Then
                            Dim oPay = DirectCast(f, F_Unscheduled_Payment)
                            oPay.dtpDate.Value = New Date(2026, 5, 4)
                            oPay.txtDescription.Text = "Check-up"
                            ' An amount of 0 is refused with a message and the window stays open,
                            ' so the second OK, with 120.50, is the one saved.
                            oPay.txtAmount.Text = "0"
                            ClickOn(oPay.btnOK)
                            oPay.txtAmount.Text = "120.50"
                            ClickOn(oPay.btnOK)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Equal({"The Amount must be more than zero"}, Dialogs.Messages)
        ' Columns 2 and 3 of the payment list hold the description and the amount, the amount
        ' shown with two decimals.
        Assert.Equal({"Check-up 120.50"}, oRows)
        Dim oBill As C_Bill = OnlyBill()
        Assert.Equal("Dentist Smith", oBill.Name)
        Assert.Equal("True True -1", tChooseLater)
        Assert.Equal(M_Enums.HowPaid.CreditCard, oBill.HowIsPaid)
        ' With the card to be chosen later, the bill is saved as paid by card but with an empty
        ' card key.
        Assert.Equal("", oBill.CreditCardKey)
        Dim oPayment As C_Unscheduled_Payment = oBill.UnscheduledPayments.Single()
        Assert.Equal(New Date(2026, 5, 4), oPayment.DueDate.Date)
        Assert.Equal("Check-up", oPayment.Description)
        Assert.Equal(120.5D, oPayment.Amount)
        ' The payment's description is also added to the shared list of descriptions.
        Assert.Contains(New C_Descriptions(gtApp_Descriptions_Path).Items, Function(d) d.Description = "Check-up")
    End Sub

    ' Job 15: an unscheduled payment edited, then deleted.
    <Fact>
    Public Sub UnscheduledPaymentIsEditedThenDeleted()
        NewPlanFolder()
        NewCategory("Health")
        NewMain()
        SaveBill(Sub(f)
                     f.txtName.Text = "Vet"
                     f.rdoDueUnscheduled.Checked = True
                 End Sub)
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' The payment is added through the data classes rather than the form, so the edit below
        ' starts from a saved amount of 80.
        oBills.Items(0).AddUnscheduledPayment(New C_Unscheduled_Payment With {.DueDate = New Date(2026, 6, 1), .Description = "Shots", .Amount = 80D})
        oBills.Save()
        Dim oAmounts As New List(Of String)
        Drive(Sub() Call New F_Bill_Unscheduled With {.Mode = M_Enums.EventMode.EditEvent, .BillKey = OnlyBill().Key}.ShowDialog(),
                    Sub(f)
                        If TypeOf f Is F_Bill_Unscheduled Then
                            Dim oForm = DirectCast(f, F_Bill_Unscheduled)
                            oForm.lvwPayments.Items(0).Selected = True
                            ClickOn(oForm.picEdit)
                            oAmounts.Add(oForm.lvwPayments.Items(0).SubItems(3).Text)
                            ' The row is selected again before the trash click, so the delete does
                            ' not depend on whether the edit kept the selection.
                            oForm.lvwPayments.Items(0).Selected = True
                            ClickOn(oForm.picTrash)
                            oAmounts.Add(oForm.lvwPayments.Items.Count.ToString)
                            ClickOn(oForm.btnOK)
                        ElseIf TypeOf f Is F_Unscheduled_Payment Then
                            Dim oPay = DirectCast(f, F_Unscheduled_Payment)
                            oAmounts.Add(oPay.txtAmount.Text)
                            oPay.txtAmount.Text = "95"
                            ClickOn(oPay.btnOK)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' The order shows the nesting: 80.00 is read inside the payment window opened by picEdit,
        ' 95.00 from the list after that window closed, and 0 is the row count after the delete.
        Assert.Equal({"80.00", "95.00", "0"}, oAmounts)
        ' The only message is the delete confirmation, which Dialogs.Accept answers, so the delete
        ' goes ahead.
        Assert.StartsWith("The selected unscheduled payment will be permanently deleted", Dialogs.Messages.Single())
        Assert.Empty(OnlyBill().UnscheduledPayments)
    End Sub

    ' Job 16: a miscellaneous payment of a regular bill.
    <Fact>
    Public Sub MiscellaneousPaymentOfARegularBill()
        NewPlanFolder()
        NewCategory("Housing")
        NewMain()
        Dim tKey As String = MonthlyBill("Rent")
        Dim oForm As New F_Bill_Misc_Payments With {.BillKey = tKey}
        Dim tTitle As String = Nothing
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Assert.Equal("Rent", oForm.lblBillsName.Text)
                            ClickOn(oForm.picNew)
                            ' The form is closed without an OK. The payment made through picNew is
                            ' kept anyway, as ChangesMade and the saved payment show.
                            oForm.Close()
                        ElseIf TypeOf f Is F_Unscheduled_Payment Then
                            Dim oPay = DirectCast(f, F_Unscheduled_Payment)
                            tTitle = oPay.Text
                            oPay.dtpDate.Value = New Date(2026, 7, 10)
                            oPay.txtDescription.Text = "Late fee"
                            oPay.txtAmount.Text = "30"
                            ClickOn(oPay.btnOK)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' The payment window used for unscheduled payments opens here under its own title.
        Assert.Equal("New Miscellaneous Payment", tTitle)
        Assert.True(oForm.ChangesMade)
        ' oForm is read after it has closed: a form shown with ShowDialog is hidden, not disposed,
        ' when closed, so its list is still there.
        Assert.Equal("Late fee 30.00", oForm.lvwPayments.Items.Cast(Of ListViewItem)().Single().SubItems(2).Text & " " & oForm.lvwPayments.Items(0).SubItems(3).Text)
        Dim oPayment As C_Unscheduled_Payment = BillByKey(tKey).UnscheduledPayments.Single()
        Assert.Equal(30D, oPayment.Amount)
        Assert.Equal(New Date(2026, 7, 10), oPayment.DueDate.Date)
    End Sub

    ' Job 16: the next payment changed, as the projection's menu opens it; a past date is refused.
    <Fact>
    Public Sub NextPaymentChangeIsKeptAsAOneTimeAmountChange()
        NewPlanFolder()
        NewCategory("Housing")
        NewMain()
        Dim tKey As String = MonthlyBill("Rent", "700")
        Dim oDue As Date = Date.Today.AddDays(5)
        Dim oForm As New F_Bill_Next_Payment With {.Key = tKey, .PaymentDate = "", .Mode = M_Enums.EventMode.NewEvent}
        oForm.txtBill.Text = "Rent"
        ' The caller fills the date box before showing; it starts at yesterday so that the first
        ' OK is refused.
        oForm.txtDate.Text = Date.Today.AddDays(-1).ToShortDateString
        oForm.txtAmount.Text = "700.00"
        Dim oResult As DialogResult
        RunWith(Of F_Bill_Next_Payment)(Sub() oResult = oForm.ShowDialog(),
                                        Sub(f)
                                            f.txtAmount.Text = "725.50"
                                            ClickOn(f.btnOK)
                                            f.txtDate.Text = oDue.ToShortDateString
                                            ClickOn(f.btnOK)
                                        End Sub)
        ' Only the date check fires. Once the date is set five days ahead, the second OK closes
        ' the form with OK.
        Assert.Equal({"The date must be on or after today"}, Dialogs.Messages)
        Assert.Equal(DialogResult.OK, oResult)
        Dim oChange As C_Amount_Change = BillByKey(tKey).AmountChanges.Single()
        Assert.Equal(725.5D, oChange.Amount)
        Assert.Equal(oDue, oChange.LifeSpan.StartDate.Date)
        ' The next payment is kept as an amount change that starts on the new date and ends after
        ' one occurrence.
        Assert.Equal(M_Enums.LifespanEnding.OccursNTimes, oChange.LifeSpan.LifespanEnd)
        Assert.Equal(1, oChange.LifeSpan.OccursTimes)

        ' A later next payment, then edited on its own date: the first change stays as it was.
        Dim oLater As Date = oDue.AddDays(30)
        Dim NextPayment = Sub(oNext As F_Bill_Next_Payment, tAmount As String)
                              oNext.txtBill.Text = "Rent"
                              oNext.txtDate.Text = oLater.ToShortDateString
                              RunWith(Of F_Bill_Next_Payment)(Sub() oNext.ShowDialog(),
                                                              Sub(f)
                                                                  f.txtAmount.Text = tAmount
                                                                  ClickOn(f.btnOK)
                                                              End Sub)
                          End Sub
        ' Keys are made from the time to the second.
        Threading.Thread.Sleep(1000)
        NextPayment(New F_Bill_Next_Payment With {.Key = tKey, .PaymentDate = "", .Mode = M_Enums.EventMode.NewEvent}, "800.00")
        ' EditEvent, with PaymentDate set to the later date's sort date, edits the change made on
        ' that date. So 850 replaces 800 and the count stays at two.
        NextPayment(New F_Bill_Next_Payment With {.Key = tKey, .PaymentDate = New C_DateMethods().ConvertToSortDate(oLater), .Mode = M_Enums.EventMode.EditEvent}, "850.00")
        ' 725.5 from the first change is untouched; there are two changes, not three.
        Assert.Equal({725.5D, 850D}, BillByKey(tKey).AmountChanges.Select(Function(c) c.Amount).ToArray())

        ' With an amount change on file, a new normal amount is saved with a warning.
        SaveBill(Sub(f) f.txtNormalAmount.Text = "710", tKey)
        ' The warning is only a message: the new normal amount is still saved.
        Assert.Equal({"There are amount changes for this bill that may prevent the new normal amount from being used"}, Dialogs.Messages)
        Assert.Equal(710D, BillByKey(tKey).NormalAmount)
    End Sub

    ' Job 16: one online payment now moves the money through the ledgers into the register.
    <Fact>
    Public Sub OneOnlinePaymentNowIsFundedFromTheCushionAndRegistered()
        NewPlanFolder()
        NewCategory("Phone")
        NewMain()
        Dim tKey As String = MonthlyBill("Phone")
        Dim oForm As New F_Bill_One_Online_Payment With {.BillKey = tKey}
        Dim oResult As DialogResult
        RunWith(Of F_Bill_One_Online_Payment)(Sub() oResult = oForm.ShowDialog(),
                                              Sub(f)
                                                  Assert.Equal("Phone", f.txtBill.Text)
                                                  f.dtpDate.Value = Date.Today
                                                  f.txtAmount.Text = "25"
                                                  f.txtMemo.Text = "May bill"
                                                  ClickOn(f.btnOK)
                                              End Sub)
        Assert.Equal(DialogResult.OK, oResult)
        ' With nothing set aside, paying 25 now would leave a negative unallocated balance; the
        ' message is accepted and the payment goes ahead.
        Assert.StartsWith("Making this payment will result in a negative unallocated balance", Dialogs.Messages.Single())
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' The money came from the cushion ledger, which goes to -25, and passed through the bill's
        ' ledger, which ends at 0.
        Assert.Equal(-25D, oLedgers.ItemByParentKey(strCUSHION_KEY).CurrentBalance)
        Assert.Equal(0D, oLedgers.ItemByParentKey(tKey).CurrentBalance)
        Dim oEntries As List(Of C_Transaction_Register_Entry) = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items
        ' Two register entries are written, one for each move. Amounts are formatted with 0.## (25
        ' shows as 25), and sorting makes the check independent of their order on file.
        Assert.Equal({"From Phone 25", "Phone 25"}, oEntries.Select(Function(x) x.Description & " " & x.Amount.ToString("0.##")).OrderBy(Function(x) x))
        Dim oPayment As C_Unscheduled_Payment = BillByKey(tKey).UnscheduledPayments.Single()
        Assert.True(oPayment.OneOnlinePayment)
        ' The payment is kept as a one-time online payment that already has its date paid.
        Assert.True(oPayment.HasDatePaid)
        Assert.Equal("May bill", oPayment.Description)
        ' The memo text is also added to the shared memo list.
        Assert.Contains(New C_Memos(gtApp_Memos_Path).Items, Function(m) m.Memo = "May bill")

        ' A paid payment is not offered among the bill's miscellaneous payments.
        Dim oMisc As New F_Bill_Misc_Payments With {.BillKey = tKey}
        oMisc.Show()
        ' The form is shown modeless here, so DoEvents lets the messages queued on showing be
        ' handled before its list is read.
        Application.DoEvents()
        Assert.Empty(oMisc.lvwPayments.Items)
        oMisc.Close()
    End Sub

    ' Job 17: account info saved coded, shown plain, the password toggle remembered, notes printed.
    <Fact>
    Public Sub BillAccountInfoIsSavedCodedAndThePasswordToggleIsRemembered()
        NewPlanFolder()
        NewCategory("Phone")
        NewMain()
        Dim tKey As String = MonthlyBill("Phone")
        ' Starting from False, the password box must be masked, and the toggle's saved value can
        ' be seen to change to True.
        GlobalINIValues.ShowPasswords = False
        Dim oPages As New List(Of String)
        Drive(Sub() Call New F_Bill_Info With {.BillKey = tKey}.ShowDialog(),
                    Sub(f)
                        If TypeOf f Is F_Bill_Info Then
                            Dim oInfo = DirectCast(f, F_Bill_Info)
                            Assert.Equal("*"c, oInfo.txtPassword.PasswordChar)
                            oInfo.txtAccountNumber.Text = "5550-1234"
                            oInfo.txtPassword.Text = "s3cret"
                            oInfo.txtNotes.Text = "Call on Mondays"
                            ClickOn(oInfo.btnSave)
                            ' The toggle unmasks the password box and, as the settings read back
                            ' at the end show, saves ShowPasswords as True.
                            ClickOn(oInfo.picPassword_Password)
                            Assert.NotEqual("*"c, oInfo.txtPassword.PasswordChar)
                            ClickOn(oInfo.picPrintNotes)
                            oInfo.Close()
                        ElseIf TypeOf f Is F_Print_Window Then
                            ' The print window keeps its source in a private field, read by
                            ' reflection to get the lines of page 1 without printing.
                            Dim oSource = DirectCast(f.GetType().GetField("moSource", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), C_Print_Source)
                            oPages.AddRange(oSource.PageLines(1))
                            f.Close()
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Dim oBill As C_Bill = BillByKey(tKey)
        ' The stored account number differs from what was typed, and C_Encrypt.GetPlainText turns
        ' the stored text back into it; the same holds for the password.
        Assert.NotEqual("5550-1234", oBill.AccountNumber)
        Assert.Equal("5550-1234", New C_Encrypt().GetPlainText(oBill.AccountNumber))
        Assert.Equal("s3cret", New C_Encrypt().GetPlainText(oBill.Password))
        Assert.Contains(oPages, Function(l) l.Contains("Call on Mondays"))
        ' A new settings object is filled by ReadDSKey, so the assertion sees what was saved
        ' rather than the in-memory global.
        Dim oSettings As New S_Global_INI
        oSettings.ReadDSKey()
        Assert.True(oSettings.ShowPasswords)
    End Sub

    ' Job 17: the list of all bills, and its filters.
    <Fact>
    Public Sub ListAllBillsShowsEachBillAndFiltersTheActiveOnes()
        NewPlanFolder()
        NewCategory("Utilities")
        NewMain()
        MonthlyBill("Water")
        Dim tPower As String = MonthlyBill("Power")
        ' Power is made inactive through the edit form before the list is opened.
        SaveBill(Sub(f) f.chkActive.Checked = False, tPower)
        Dim oRows As New List(Of String)
        RunWith(Of F_Bill_List_All)(Sub() Call New F_Bill_List_All().ShowDialog(),
                                    Sub(f)
                                        For Each oItem As ListViewItem In f.lvwBills.Items
                                            oRows.Add(String.Join("|", oItem.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(5).Select(Function(s) s.Text)))
                                        Next
                                        f.cmbBills_Show.SelectedIndex = 1
                                        oRows.Add(f.lvwBills.Items.Count & " " & f.lvwBills.Items(0).SubItems(1).Text)
                                        f.Close()
                                    End Sub)
        ' Cells are number, name, category, active mark and type, and the inactive Power shows a
        ' single space as its active mark. Show index 1 leaves only the active Water.
        Assert.Equal({"1|Power|Utilities| |Regular", "2|Water|Utilities|Yes|Regular", "1 Water"}, oRows)
    End Sub

    ' Job 18: the link dialog offers only the savings no bill or card is linked to; OK or Cancel is its answer.
    <Fact>
    Public Sub LinkDialogOffersOnlyUnlinkedSavings()
        NewPlanFolder()
        NewCategory("Home")
        NewMain()
        Dim tRepairs As String = MonthlyBill("Repairs")
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oHouse As New C_Saving With {.Name = "House fund", .Shown = True}
        oSavings.Add(oHouse, True)
        oSavings.Add(New C_Saving With {.Name = "Car fund", .Shown = True}, True)
        oSavings.Save()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' House fund is linked to the Repairs bill, so only Car fund should be offered.
        oBills.ItemByKey(tRepairs).LinkLedgerKey = oHouse.Key
        oBills.ItemByKey(tRepairs).LinkLedgerType = M_Enums.LedgerType.Savings
        oBills.Save()

        Dim oOffered As New List(Of String)
        Dim oResults As New List(Of DialogResult)
        ' The same dialog is run twice, once ended with OK and once with Close.
        For Each bOK As Boolean In {True, False}
            Dim oForm As New F_LinkToSaving
            oForm.txtName.Text = "Roof"
            RunWith(Of F_LinkToSaving)(Sub() oResults.Add(oForm.ShowDialog()),
                                       Sub(f)
                                           oOffered.Add(String.Join(",", f.cmbSaving.Items.Cast(Of C_ComboboxItemWithTag)().Select(Function(i) i.DisplayText)))
                                           oOffered.Add(f.rdoSpecialFocus.Enabled & " " & f.rdoSaving.Checked)
                                           If bOK Then ClickOn(f.btnOK) Else f.Close()
                                       End Sub)
        Next
        Assert.Equal({"Car fund", "False True", "Car fund", "False True"}, oOffered)
        ' Closing a modal form without setting DialogResult gives Cancel, so the second run's
        ' result is Cancel.
        Assert.Equal({"OK", "Cancel"}, oResults.Select(Function(r) r.ToString()))
    End Sub

    ' Job 19: categories added by name and from the built-in list, renamed, reordered; duplicates refused.
    <Fact>
    Public Sub OutgoCategoriesAreAddedRenamedAndReordered()
        NewPlanFolder()
        NewMain()
        ' The input box takes names in this order: the first Pets is added, the second is refused
        ' as a duplicate, and Animals is the rename.
        Dim tNames As New Queue(Of String)({"Pets", "Pets", "Animals"})
        Drive(Sub() Call New F_Outgo_Categories().ShowDialog(),
                    Sub(f)
                        If TypeOf f Is F_Outgo_Categories Then
                            Dim oForm = DirectCast(f, F_Outgo_Categories)
                            ClickOn(oForm.picNew)
                            ClickOn(oForm.picNew)
                            ' Auto and Pets are ticked in the built-in list. Pets already exists
                            ' and is not added again, with no message.
                            ClickOn(oForm.picList)
                            Row(oForm.lvwCategories, 0, "Pets").Selected = True
                            ClickOn(oForm.picEdit)
                            Row(oForm.lvwCategories, 0, "Animals").Selected = True
                            ' Trace: adding Pets, then Auto from the list, gives Pets, Auto;
                            ' renaming gives Animals, Auto; moving Animals down gives Auto,
                            ' Animals.
                            ClickOn(oForm.picDown)
                            ' Closing asks whether to save, and Dialogs.Accept answers, so the
                            ' changes are written.
                            oForm.Close()
                        ElseIf TypeOf f Is F_TextInputBox Then
                            Dim oName = DirectCast(f, F_TextInputBox)
                            oName.txtValue.Text = tNames.Dequeue()
                            ClickOn(oName.btnOK)
                        ElseIf TypeOf f Is F_Auto_Fill_List Then
                            Dim oList = DirectCast(f, F_Auto_Fill_List)
                            Row(oList.lvwList, 0, "Auto").Checked = True
                            Row(oList.lvwList, 0, "Pets").Checked = True
                            ClickOn(oList.btnOK)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Equal({"That outgo category is a duplicate", "Save changes?"}, Dialogs.Messages)
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        ' Sorting by list order makes the check follow the order shown, not the order in the file.
        oCategories.SortByListOrder()
        Assert.Equal({"Auto", "Animals"}, oCategories.Items.Select(Function(c) c.Name))
    End Sub

    ' Job 19: a category in use can't be deleted; the unused ones are cleared.
    <Fact>
    Public Sub OnlyUnusedOutgoCategoriesAreDeleted()
        NewPlanFolder()
        NewCategory("Housing")
        NewCategory("Spare")
        NewCategory("Other")
        NewMain()
        ' The assertions show that Rent is filed under Housing, so Housing is in use.
        MonthlyBill("Rent")
        Dim oTrash As New List(Of Boolean)
        RunWith(Of F_Outgo_Categories)(Sub() Call New F_Outgo_Categories().ShowDialog(),
                                       Sub(f)
                                           Row(f.lvwCategories, 0, "Housing").Selected = True
                                           ' The trash button is enabled only for a category no
                                           ' bill uses.
                                           oTrash.Add(f.picTrash.Enabled)
                                           Row(f.lvwCategories, 0, "Spare").Selected = True
                                           oTrash.Add(f.picTrash.Enabled)
                                           ' picClear removes every unused category, which leaves
                                           ' Housing.
                                           ClickOn(f.picClear)
                                           f.Close()
                                       End Sub)
        Assert.Equal({False, True}, oTrash)
        Assert.Equal({"Housing"}, New C_Outgo_Categorys(gtApp_Outgo_Categories_Path).Items.Select(Function(c) c.Name))
    End Sub

    ' Job 19: the import offers the other cash plans that hold plan files, with their folders.
    <Fact>
    Public Sub OutgoCategoryImportOffersTheOtherPlans()
        Dim tCabin As String = NewPlanFolder()
        ' An empty file is enough: only whether a plan folder holds the categories file counts.
        File.WriteAllText(tCabin & "IncComp_outgo_categories.xml", "")
        Dim tEmpty As String = NewPlanFolder()
        Dim tHome As String = NewPlanFolder()
        File.WriteAllText(tHome & "IncComp_outgo_categories.xml", "")
        NewMain()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' With Primary, made by NewMain at gtApp_Common_Path, the list holds three data sets. Only
        ' Cabin is expected: Empty's folder lacks the file, and Primary is the plan the categories
        ' go into.
        oDataSets.Add(New C_DataSet With {.Key = "2", .Name = "Cabin", .Path = tCabin}, True)
        oDataSets.Add(New C_DataSet With {.Key = "3", .Name = "Empty", .Path = tEmpty}, True)
        oDataSets.Save()
        Dim oList As New F_List With {.TypeOfList = F_List.ListType.DataSets, .TypeOfImport = F_List.ImportType.OutgoCategories}
        Dim oOffered As New List(Of String)
        RunWith(Of F_List)(Sub() oList.ShowDialog(),
                           Sub(f)
                               ' Each row's text is the plan's name and its Tag the plan's folder.
                               oOffered.AddRange(f.lvwList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.Tag.ToString))
                               f.lvwList.Items(0).Selected = True
                               ClickOn(f.btnOK)
                           End Sub)
        Assert.Equal({"Cabin " & tCabin}, oOffered)
        ' Choosing a row and clicking OK closes the list with OK.
        Assert.Equal(DialogResult.OK, oList.DialogResult)
    End Sub

End Class
