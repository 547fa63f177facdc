''' <summary>
''' Drives the money side of the budgeting program through its real forms and checks what they save.
''' The areas covered are sinking funds, savings, the checking-account overview and balancing, the
''' transaction register, checks and fees, ledger moves and consolidation, bank file maps and the
''' allowance. Every test starts from NewPlan, directly or through PlanWithUnclearedEntries,
''' PlanWithLedgers or PlanWithAllowance, which add ledger money, register entries or an allowance
''' on top. Most tests run a form modally through ShowModal or Drive, then reread the saved files or
''' the form's controls to check the outcome. Private event handlers are reached with CallPrivate,
''' and message box texts are checked through Dialogs.Messages.
''' </summary>
Public Class MoneyTests

    ' A new plan as F_MDIMain makes it at a first start: the three fixed ledgers and the allowance.
    Private Function NewPlan() As F_MDIMain
        ' Creates the plan folder first, because every path global used below (data set, ledgers,
        ' incomes and so on) points inside it.
        NewPlanFolder()
        ' Registers the plan as data set key "1" and marks it current through the True argument;
        ' the map tests later reread key "1" to find the saved column map.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        ' The global is set before InitializeDataSet and SetSpendingMoneyName run, so it already
        ' points at this form while they work; the allowance setup test later reads its label
        ' through this same global.
        Dim oMain As New F_MDIMain
        moF_MDIMain = oMain
        ' Initialising the data set creates the fixed ledgers that the Plan helpers and the
        ' Balance calls look up by strCUSHION_KEY and strSPENDING_MONEY_KEY.
        oMain.InitializeDataSet()
        oMain.SetSpendingMoneyName()
        Return oMain
    End Function

    ' Shows a modal form, lets Fill act on it once it is shown, and answers every message box with OK/Yes.
    ' Fill runs from the form's own message loop (Mono's timer does not tick again while a tick runs),
    ' so the message boxes it raises are answered too.
    Private Sub ShowModal(ByVal oForm As Form, ByVal Fill As Action)
        ' The job blocks in ShowDialog until the form closes, so all filling and answering happens
        ' in the responder that Drive hands to Dialogs.Run.
        Drive(Sub() oForm.ShowDialog(),
              Sub(f)
                  ' Only the form under test gets Fill, and only after it is shown, so its
                  ' controls exist and its Load work has run before the test types into them.
                  If f Is oForm Then
                      Later(f, Fill)
                  Else
                      ' Any other window, such as a message box or a confirmation form, is
                      ' accepted, and its text goes to Dialogs.Messages for the assertions.
                      Dialogs.Accept(f)
                  End If
              End Sub)
    End Sub

    ' Dialogs.Run, then disposes the windows it answered (left to the finalizer, Mono's Form.Dispose
    ' lays out the owner after its fonts are gone and ends the run).
    Private Sub Drive(ByVal Job As Action, ByVal Respond As Action(Of Form))
        ' Collects every window the run hands to the responder, in the order they appeared, so
        ' they can be disposed once Dialogs.Run returns.
        Dim oSeen As New List(Of Form)
        Dialogs.Run(Job, Sub(f)
                             oSeen.Add(f)
                             Respond(f)
                         End Sub)
        ' Disposes in reverse order of appearance, so a dialog that opened over another window is
        ' disposed before the window beneath it.
        For i As Integer = oSeen.Count - 1 To 0 Step -1
            oSeen(i).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Builds a fresh C_Ledgers from the file on each call, so it reports what was saved and not
    ''' what some form still holds in memory.
    ''' </summary>
    Private Function Balance(ByVal ParentKey As String) As Decimal
        Return New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(ParentKey).CurrentBalance
    End Function

    ' Puts money in a ledger the way a deposit's ledger side does.
    Private Sub AddToLedger(ByVal ParentKey As String, ByVal Amount As Decimal)
        ' The ledger is found by its parent key (the sinking fund, saving or fixed ledger key) and
        ' then used by index, so the same position can be written back.
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim i As Integer = oLedgers.IndexOfParent(ParentKey)
        Dim oLedger As C_Ledger = oLedgers.Item(i)
        ' An Add transaction dated today with the description "Deposit"; the ledgers window test
        ' later expects exactly this row, with the amount 300.00.
        oLedger.AddTransaction(New C_Ledgers_Transaction With {.Amount = Amount, .Description = "Deposit", .TransactionDate = Now.Date, .TransType = LedgerTransType.Add})
        ' The changed ledger is assigned back into the collection before Save, so the file written
        ' holds the new transaction and balance.
        oLedgers.Item(i) = oLedger
        oLedgers.Save()
    End Sub

    Private Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        ' Looks up a non-public instance method by name and invokes it with Args. GetMethod
        ' returns Nothing when no such method exists, which ends in a NullReferenceException, and
        ' an overloaded name makes GetMethod throw; so the names used must be unique private
        ' handlers.
        Return Target.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ' ---- 25: sinking funds ----

    <Fact>
    Public Sub SinkingFundAddedThroughItsFormIsSavedWithItsLedger()
        NewPlan()
        ' PaymentsStartDate is the first Cash Plan column date that the form checks the fund's
        ' start date against; the validation test proves this through the date in its message.
        Dim oForm As New F_Sinking_Fund With {.Mode = EventMode.NewEvent, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oForm, Sub()
                             oForm.txtName.Text = "Car repairs"
                             oForm.txtGoalAmount.Text = "1200"
                             oForm.dtpReachByDate.Value = Now.Date.AddMonths(6)
                             oForm.cmbFundedOn.SelectedIndex = FundedOn.Both
                             oForm.btnOK.PerformClick()
                         End Sub)
        ' OK as the dialog result shows the form passed its checks and closed itself; a refusal
        ' would leave it open until Dialogs.Run ends.
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        Dim oFund As C_Sinking_Fund = New C_Sinking_Funds(gtApp_Special_Focus_Path).Items.Single()
        Assert.Equal("Car repairs", oFund.Name)
        Assert.Equal(1200D, oFund.GoalAmount)
        Assert.Equal(FundedOn.Both, oFund.FundedOn)
        Assert.Equal(Now.Date.AddMonths(6), oFund.ReachByDate.Date)
        ' Saving a new fund through the form also creates a ledger whose parent key is the fund's
        ' key, of the SpecialFocus kind.
        Assert.Equal(LedgerType.SpecialFocus, New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oFund.Key).TypeOfLedger)
    End Sub

    <Fact>
    Public Sub SinkingFundFormRefusesBadInputAndAnUnchangedEditSkipsTheDateRules()
        NewPlan()
        Dim oNew As New F_Sinking_Fund With {.Mode = EventMode.NewEvent, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oNew, Sub()
                            ' Spaces only count as no name: the first refusal is "A Name is
                            ' required".
                            oNew.txtName.Text = "   "
                            oNew.btnOK.PerformClick()
                            oNew.txtName.Text = "Trip"
                            ' A goal of 0 is refused; the rule is more than zero, so 0 itself
                            ' fails.
                            oNew.txtGoalAmount.Text = "0"
                            oNew.btnOK.PerformClick()
                            oNew.txtGoalAmount.Text = "500"
                            ' With a goal of 500, a reach-by date 28 days out is refused by the
                            ' four-week rule; 28 days is exactly four weeks, and the message asks
                            ' for more than 4 weeks.
                            oNew.dtpReachByDate.Value = Now.Date.AddDays(28)
                            oNew.btnOK.PerformClick()
                            ' Reach-by three months out passes the four-week rule, but a start of
                            ' yesterday lies before PaymentsStartDate (today), so the form names
                            ' today's date as the limit.
                            oNew.dtpStartDate.Value = Now.Date.AddDays(-1)
                            oNew.dtpReachByDate.Value = Now.Date.AddMonths(3)
                            oNew.btnOK.PerformClick()
                            ' A start of today is on the first column date and every rule now
                            ' passes, so this press saves the fund and closes the form.
                            oNew.dtpStartDate.Value = Now.Date
                            oNew.btnOK.PerformClick()
                        End Sub)
        ' The four refusals arrive in exactly the order the fields were fixed, which shows that
        ' each press reports only the first failing rule.
        Assert.Equal({"A Name is required", "The goal amount must be more than zero",
                      "The reach by date must be more than 4 weeks after the start date",
                      "The start date must be on or after the first Cash Plan column date (" & Now.Date.ToShortDateString & ")"},
                     Dialogs.Messages.ToArray())
        Dim sKey As String = New C_Sinking_Funds(gtApp_Special_Focus_Path).Items.Single().Key

        ' A month later the start date lies before the first column; renaming alone still saves.
        Dim oEdit As New F_Sinking_Fund With {.Mode = EventMode.EditEvent, .Key = sKey, .PaymentsStartDate = New C_Date(Now.Date.AddMonths(1))}
        ' In EditEvent mode with a PaymentsStartDate a month ahead, the fund's start date now lies
        ' before the first column; only the name changes, and no date message is raised.
        ShowModal(oEdit, Sub()
                             oEdit.txtName.Text = "Summer trip"
                             oEdit.btnOK.PerformClick()
                         End Sub)
        ' An empty list here also shows that Dialogs.Messages holds only the texts of the latest
        ' run, not those of the earlier one.
        Assert.Empty(Dialogs.Messages)
        Dim oFund As C_Sinking_Fund = New C_Sinking_Funds(gtApp_Special_Focus_Path).Items.Single()
        Assert.Equal("Summer trip", oFund.Name)
        ' Fields not touched by the edit keep their saved values: the goal stays at 500.
        Assert.Equal(500D, oFund.GoalAmount)
    End Sub

    <Fact>
    Public Sub SinkingFundsReorderedAndExcludedAreListedSoByListAll()
        NewPlan()
        ' Three funds are added through the collection with Shown True and saved, so the reorder
        ' form opens with Alpha, Beta and Gamma in that order.
        Dim oFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        For Each sName As String In {"Alpha", "Beta", "Gamma"}
            oFunds.Add(New C_Sinking_Fund With {.Name = sName, .GoalAmount = 100D, .StartDate = Now.Date, .ReachByDate = Now.Date.AddMonths(6), .Shown = True}, True)
        Next
        oFunds.Save()

        Dim oForm As New F_Sinking_Fund_Reorder
        ShowModal(oForm, Sub()
                             ' Selecting row 0 (Alpha) and calling the private down-arrow handler
                             ' moves Alpha below Beta, giving Beta, Alpha, Gamma.
                             oForm.lvwSpecialFocuses.Items(0).Selected = True
                             ' The form itself is passed as sender, so the handler must act on the
                             ' list's selection and not on the sender.
                             CallPrivate(oForm, "picDown_Click", oForm, EventArgs.Empty)
                             oForm.lvwSpecialFocuses.Items(2).Selected = True
                             ' Row 2 is still Gamma after the move; the double-click handler flips
                             ' its Shown flag to False, which shows up below as False and in the
                             ' list as a blank "Yes" column.
                             CallPrivate(oForm, "lvwSpecialFocuses_DoubleClick", oForm, EventArgs.Empty)
                             oForm.btnOK.PerformClick()
                         End Sub)
        ' ChangesMade tells a caller the order or flags were altered; OK alone would not prove the
        ' save.
        Assert.True(oForm.ChangesMade)
        Dim oSaved As List(Of C_Sinking_Fund) = New C_Sinking_Funds(gtApp_Special_Focus_Path).Items
        ' The saved order follows the new list order, not the order of insertion.
        Assert.Equal({"Beta", "Alpha", "Gamma"}, oSaved.Select(Function(x) x.Name).ToArray())
        Assert.Equal({True, True, False}, oSaved.Select(Function(x) x.Shown).ToArray())

        Dim oList As New F_Sinking_Fund_List_All
        ' The list form is shown modelessly and one DoEvents pass lets its Load fill the list view
        ' before the rows are read.
        oList.Show()
        Application.DoEvents()
        Assert.Equal({"Beta", "Alpha", "Gamma"}, oList.lvwSpecialFocus.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
        ' The second column shows "Yes" for included funds and a single space, not an empty
        ' string, for the excluded one.
        Assert.Equal({"Yes", "Yes", " "}, oList.lvwSpecialFocus.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(1).Text).ToArray())
        ' The goal amount of 100 is formatted with two decimals as "100.00".
        Assert.Equal("100.00", oList.lvwSpecialFocus.Items(0).SubItems(2).Text)
        oList.Close()
    End Sub

    ' F_MDIMain's delete (DeleteSinkingFund) greys the main window out, which makes its handle and so runs the
    ' licence check; the removal it ends with is tested here.
    <Fact>
    Public Sub DeletedSinkingFundTakesItsLedgerWithIt()
        NewPlan()
        ' Two funds are saved and then the collection is reread from the file, so the removal
        ' works on what was stored.
        Dim oFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim oKeep As New C_Sinking_Fund With {.Name = "Keep", .GoalAmount = 100D, .StartDate = Now.Date, .ReachByDate = Now.Date.AddMonths(6)}
        Dim oGone As New C_Sinking_Fund With {.Name = "Gone", .GoalAmount = 100D, .StartDate = Now.Date, .ReachByDate = Now.Date.AddMonths(6)}
        oFunds.Add(oKeep, True)
        oFunds.Add(oGone, True)
        oFunds.Save()

        oFunds = New C_Sinking_Funds(gtApp_Special_Focus_Path)
        ' Removing by key takes away the fund and its ledger, and the remaining fund's list order
        ' is renumbered from zero.
        oFunds.RemoveByKey(oGone.Key)
        oFunds.Save()

        Dim oLeft As C_Sinking_Fund = New C_Sinking_Funds(gtApp_Special_Focus_Path).Items.Single()
        Assert.Equal("Keep", oLeft.Name)
        ' Keep was added first, so its ListOrder being 0 shows the count restarts after Gone is
        ' removed.
        Assert.Equal(0, oLeft.ListOrder)
        ' ItemByParentKey returns Nothing for a parent key whose ledger is gone, while the kept
        ' fund's ledger is still found.
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oGone.Key))
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oKeep.Key))
    End Sub

    ' ---- 26: savings ----

    <Fact>
    Public Sub SavingAddedThroughItsFormIsSavedWithItsLedger()
        NewPlan()
        Dim oForm As New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oForm, Sub()
                             oForm.txtName.Text = "Rainy day"
                             ' Picking the fixed-amount option makes the form read txtFixedAmount,
                             ' so the saved type is Fixed with Amount 75.
                             oForm.rdoFixedAmount.Checked = True
                             oForm.txtFixedAmount.Text = "75"
                             oForm.cmbFundedOn.SelectedIndex = FundedOn.Fifteenth
                             oForm.txtSetAsideLimit.Text = "1000"
                             oForm.btnOK.PerformClick()
                         End Sub)
        ' No message at all: a fixed saving with a name, amount, funding day and limit passes
        ' every check.
        Assert.Empty(Dialogs.Messages)
        Dim oSaving As C_Saving = New C_Savings(gtApp_Savings_Path).Items.Single()
        Assert.Equal("Rainy day", oSaving.Name)
        Assert.Equal(SavingsType.Fixed, oSaving.TypeOfSavings)
        Assert.Equal(75D, oSaving.Amount)
        Assert.Equal(FundedOn.Fifteenth, oSaving.FundedOn)
        Assert.Equal(1000D, oSaving.SetAsideLimit)
        ' The saving's life span starts on PaymentsStartDate (today), and a Savings ledger keyed
        ' by the saving is created with it.
        Assert.Equal(Now.Date, oSaving.LifeSpan.StartDate.Date)
        Assert.Equal(LedgerType.Savings, New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oSaving.Key).TypeOfLedger)
    End Sub

    <Fact>
    Public Sub PercentSavingsOfOneIncomeWarnOverAHundredPercentAndAnEditCountsItsOwnPercentOnce()
        NewPlan()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' One income with a blank pattern is enough for cmbIncomes to offer it at index 0; its key
        ' INC1 is what the percent savings tie to.
        oIncomes.Add(New C_Income With {.Key = "INC1", .Name = "Job", .Shown = True, .TypeOfPattern = PatternType.Unpredictable, .Pattern = New C_BlankPattern})
        oIncomes.Save()
        ' Three percent savings are added in turn: 150 is refused and then saved as 40, 50 passes,
        ' and 20 pushes the total to 110.
        For Each sPercent As String In {"150", "50", "20"}
            Dim oForm As New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = New C_Date(Now.Date)}
            ' A copy made inside the loop, so each lambda keeps the percent of its own pass.
            Dim sNow As String = sPercent
            ShowModal(oForm, Sub()
                                 oForm.txtName.Text = "Save " & sNow
                                 oForm.rdoPercent.Checked = True
                                 oForm.cmbIncomes.SelectedIndex = 0
                                 oForm.txtPercent.Text = sNow
                                 oForm.btnOK.PerformClick()
                                 ' In a single-line If, both statements after Then, split by the
                                 ' colon, belong to the If; so only a form still open after a
                                 ' refusal gets 40 and a second press.
                                 If oForm.Visible Then oForm.txtPercent.Text = "40" : oForm.btnOK.PerformClick()
                             End Sub)
            ' 150 gets the per-saving cap message and nothing else, since the corrected 40 still
            ' leaves the income's total under 100.
            If sNow = "150" Then Assert.Equal("The percent cannot be more than 100", Dialogs.Messages.Single())
            ' With 40 + 50 = 90 for INC1, the second saving raises no message.
            If sNow = "50" Then Assert.Empty(Dialogs.Messages)
        Next
        ' 40 + 50 + 20 is over 100: warned, and saved all the same.
        Assert.StartsWith("The total percent savings set aside amount for the selected income could at times now be more than 100%", Dialogs.Messages.Single())

        ' Edited to 5, the last one counts once: 40 + 50 + 5 stays under 100.
        Dim sKey As String = New C_Savings(gtApp_Savings_Path).Items.Single(Function(x) x.Name = "Save 20").Key
        ' Editing the 20% saving: its own old percent is left out of the income's total, so 40 +
        ' 50 + 5 = 95 and no warning is raised.
        Dim oEdit As New F_Savings With {.Mode = EventMode.EditEvent, .Key = sKey, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oEdit, Sub()
                             oEdit.txtPercent.Text = "5"
                             oEdit.btnOK.PerformClick()
                         End Sub)
        ' Had the old 20 been counted as well, 40 + 50 + 20 + 5 = 115 would have raised the
        ' over-100% warning.
        Assert.Empty(Dialogs.Messages)
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        ' The saved order follows creation, and the refused 150 was stored as 40.
        Assert.Equal({40D, 50D, 5D}, oSavings.Items.Select(Function(x) x.Amount).ToArray())
        Assert.True(oSavings.Items.All(Function(x) x.TypeOfSavings = SavingsType.Percent AndAlso x.IncomeKey = "INC1"))
        ' TotalIncomeSavingPercent sums the percents of the savings tied to the given income key:
        ' 40 + 50 + 5 = 95.
        Assert.Equal(95D, oSavings.TotalIncomeSavingPercent("INC1"))

        ' Moved to another income at 100%, it counts there in full.
        oIncomes = New C_Incomes(gtApp_Incomes_Path)
        ' A second income is added and saved before the edit form opens, so cmbIncomes can list
        ' it.
        oIncomes.Add(New C_Income With {.Key = "INC2", .Name = "Second job", .Shown = True, .TypeOfPattern = PatternType.Unpredictable, .Pattern = New C_BlankPattern})
        oIncomes.Save()
        Dim oMove As New F_Savings With {.Mode = EventMode.EditEvent, .Key = sKey, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oMove, Sub()
                             ' The income is picked by its tag (the income key) rather than by
                             ' index, so the order the combo lists incomes in does not matter.
                             Call New C_ComboboxMethods().SelectComboboxItemByTag(oMove.cmbIncomes, "INC2")
                             oMove.txtPercent.Text = "100"
                             oMove.btnOK.PerformClick()
                         End Sub)
        ' Moved to INC2 at 100, the saving counts in full against the new income and the warning
        ' appears again.
        Assert.StartsWith("The total percent savings set aside amount for the selected income could at times now be more than 100%", Dialogs.Messages.Single())
    End Sub

    <Fact>
    Public Sub UnscheduledSetAsidesAreAddedEditedAndDeleted()
        NewPlan()
        ' An unscheduled saving needs only a name; its payments are then managed through
        ' F_Savings_Unscheduled.
        Dim oForm As New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = New C_Date(Now.Date)}
        ShowModal(oForm, Sub()
                             oForm.txtName.Text = "Gifts"
                             oForm.rdoUnscheduled.Checked = True
                             oForm.btnOK.PerformClick()
                         End Sub)
        ' The saving's key is read back from the file, because the unscheduled list is opened by
        ' key.
        Dim sKey As String = New C_Savings(gtApp_Savings_Path).Items.Single().Key

        ' FirstColumnDate is passed as a short date string, not a Date.
        Dim oList As New F_Savings_Unscheduled With {.SavingKey = sKey, .FirstColumnDate = Now.Date.ToShortDateString}
        ' Counts the set-aside forms in the order they open: 1 is the first new one, 2 the edit, 3
        ' the second new one.
        Dim iStep As Integer = 0
        Dim sEdited As String = "", sShown As String = ""
        Drive(Sub() oList.ShowDialog(),
                    Sub(f)
                        ' TryCast yields Nothing for any other window, which sends it to the
                        ' message or Accept branch.
                        Dim oSetaside = TryCast(f, F_Savings_Unscheduled_Setaside)
                        If f Is oList Then
                            Later(f, Sub()
                                         ' Each private handler opens a modal set-aside form in
                                         ' turn, so the next line runs only after that form has
                                         ' closed.
                                         CallPrivate(oList, "picNew_Click", oList, EventArgs.Empty)
                                         ' The edit opens on the one payment that exists, so the
                                         ' edit form shows "Birthday".
                                         CallPrivate(oList, "picEdit_Click", oList, EventArgs.Empty)
                                         ' Column 3 of the first row holds the payment amount
                                         ' after the edit, which should read "40.00".
                                         sEdited = oList.lvwSavings.Items(0).SubItems(3).Text
                                         CallPrivate(oList, "picNew_Click", oList, EventArgs.Empty)
                                         oList.lvwSavings.Items(0).Selected = True
                                         ' With Birthday (10 days out) and Wedding (40 days out)
                                         ' listed, row 0 is removed; only the Wedding payment is
                                         ' left in the file afterwards.
                                         CallPrivate(oList, "picTrash_Click", oList, EventArgs.Empty)
                                         oList.Close()
                                     End Sub)
                        ElseIf oSetaside IsNot Nothing Then
                            ' The counter is copied into iNow so that the deferred lambda sees the
                            ' step of its own window, not a later value of iStep.
                            iStep += 1
                            Dim iNow As Integer = iStep
                            Later(f, Sub()
                            Select Case iNow
                                Case 1
                                    oSetaside.dtpStart.Value = Now.Date.AddDays(10)
                                    oSetaside.txtDescription.Text = "Birthday"
                                    ' An amount of 0 is refused with "The Amount must be more than
                                    ' zero"; the form stays open and the second press saves 30.
                                    oSetaside.txtAmount.Text = "0"
                                    oSetaside.btnOK.PerformClick()
                                    oSetaside.txtAmount.Text = "30"
                                    oSetaside.btnOK.PerformClick()
                                Case 2
                                    ' Reads the description the edit form loaded, which shows the
                                    ' edit opened on the existing payment.
                                    sShown = oSetaside.txtDescription.Text
                                    oSetaside.txtAmount.Text = "40"
                                    oSetaside.btnOK.PerformClick()
                                Case 3
                                    oSetaside.dtpStart.Value = Now.Date.AddDays(40)
                                    oSetaside.txtDescription.Text = "Wedding"
                                    oSetaside.txtAmount.Text = "200"
                                    oSetaside.btnOK.PerformClick()
                            End Select
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' The refusal is the first message of the run; any confirmations raised later, such as for
        ' the delete, come after it.
        Assert.Equal("The Amount must be more than zero", Dialogs.Messages(0))
        Assert.True(oList.ChangesMade)
        Assert.Equal("Birthday", sShown)
        Assert.Equal("40.00", sEdited)
        ' Single checks that exactly one unscheduled payment is left after the delete.
        Dim oPayment As C_Unscheduled_Payment = New C_Savings(gtApp_Savings_Path).ItemByKey(sKey).UnscheduledPayments.Single()
        Assert.Equal("Wedding", oPayment.Description)
        Assert.Equal(200D, oPayment.Amount)
        Assert.Equal(Now.Date.AddDays(40), oPayment.DueDate.Date)
    End Sub

    <Fact>
    Public Sub SavingsReorderedExcludedAndDeletedAreListedSoByListAll()
        NewPlan()
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        For Each sName As String In {"Alpha", "Beta", "Gamma"}
            ' Savings use a life span with no end date starting today; fixed 10 each and Shown
            ' True, so all three start out included.
            oSavings.Add(New C_Saving With {.Name = sName, .TypeOfSavings = SavingsType.Fixed, .Amount = 10D, .Shown = True,
                                            .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, Now.Date)}, True)
        Next
        oSavings.Save()

        Dim oForm As New F_Savings_Reorder
        ShowModal(oForm, Sub()
                             oForm.lvwSavings.Items(0).Selected = True
                             ' As for sinking funds, Alpha moves below Beta and the third row
                             ' (Gamma) has its Shown flag turned off.
                             CallPrivate(oForm, "picDown_Click", oForm, EventArgs.Empty)
                             oForm.lvwSavings.Items(2).Selected = True
                             CallPrivate(oForm, "lvwSavings_DoubleClick", oForm, EventArgs.Empty)
                             oForm.btnOK.PerformClick()
                         End Sub)
        Assert.True(oForm.ChangesMade)

        ' What F_MDIMain's DeleteSaving does once the user agrees (its grey-out would start the licence check).
        oSavings = New C_Savings(gtApp_Savings_Path)
        Assert.Equal({"Beta", "Alpha", "Gamma"}, oSavings.Items.Select(Function(x) x.Name).ToArray())
        Dim sBeta As String = oSavings.Items(0).Key
        ' IndexOf is given the key and returns its position, and RemoveAt removes both the saving
        ' and its ledger, as the next check on the ledger file shows.
        oSavings.RemoveAt(oSavings.IndexOf(sBeta))
        oSavings.Save()
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(sBeta))

        ' The list-all form sorts by name, adds "(Not included)" to the excluded saving and puts
        ' an empty-named total row last, so the removed Beta is simply missing.
        Dim oList As New F_Savings_List_All
        oList.Show()
        Application.DoEvents()
        ' The list is sorted by name; the last row holds the total.
        Assert.Equal({"Alpha", "Gamma (Not included)", ""}, oList.lvwSavings.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
        oList.Close()
    End Sub

    ' ---- 27: checking account overview and ledger summary ----

    <Fact>
    Public Sub LedgerSummaryTotalsEachKindAndTheOverviewListsStatementDates()
        ' The main form is kept, because the summary labels and the statement date list being
        ' checked live on it.
        Dim oMain As F_MDIMain = NewPlan()
        Dim oFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim oFund As New C_Sinking_Fund With {.Name = "Roof", .GoalAmount = 900D, .StartDate = Now.Date, .ReachByDate = Now.Date.AddMonths(9)}
        oFunds.Add(oFund, True)
        oFunds.Save()
        ' 300 unallocated, 40.50 allowance and 60 in the fund's ledger; no savings, so the savings
        ' total stays zero.
        AddToLedger(strCUSHION_KEY, 300D)
        AddToLedger(strSPENDING_MONEY_KEY, 40.5D)
        AddToLedger(oFund.Key, 60D)
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' Two cleared withdrawals with different statement dates, entered oldest first, give the
        ' overview two statement dates to list.
        For Each dStatement As Date In {New Date(2025, 1, 31), New Date(2025, 2, 28)}
            oRegister.Add(New C_Transaction_Register_Entry With {.EntryDate = dStatement.AddDays(-3), .Description = "Check", .Amount = 5D,
                          .TransType = LedgerTransType.Withdraw, .DateCleared = dStatement, .StatementDate = dStatement})
        Next
        oRegister.Save()

        ' UpdateLedgerSummary must run before the panel is shown, because it fills the hub labels
        ' from the ledger files.
        oMain.UpdateLedgerSummary()
        oMain.ShowCurrentPanel(ShownMainPanel.HubAccount)

        Assert.Equal("300.00", oMain.lblHubAccount_CushionTotal.Text)
        Assert.Equal("40.50", oMain.lblHubAccount_SpendingMoneyTotal.Text)
        Assert.Equal("60.00", oMain.lblHubAccount_SpecialFocusTotal.Text)
        ' A zero total is shown as ".00", with no leading 0.
        Assert.Equal(".00", oMain.lblHubAccount_SavingsTotal.Text)
        ' 300 + 40.50 + 60 + 0 = 400.50, the sum of the four kind totals.
        Assert.Equal("400.50", oMain.lblHubAccount_LedgerBalancesTotal.Text)
        Assert.Equal("Does not have a transaction file map", oMain.lblHubAccount_HasMap.Text)
        ' The statement dates are listed newest first: 28 February before 31 January, each as a
        ' short date.
        Assert.Equal({New Date(2025, 2, 28).ToShortDateString(), New Date(2025, 1, 31).ToShortDateString()},
                     oMain.lvwHubAccount_StatementDates.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
    End Sub

    ' ---- 28: balance the checking account ----

    ' An uncleared check of 120 and an uncleared deposit of 50; the ledgers hold 380, so the bank holds 450 before either clears.
    Private Function PlanWithUnclearedEntries() As F_MDIMain
        Dim oMain As F_MDIMain = NewPlan()
        ' 380 in the unallocated ledger; the register entries below are not added to any ledger.
        AddToLedger(strCUSHION_KEY, 380D)
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' A check of 120 entered five days ago, with no cleared date, so it is outstanding.
        oRegister.Add(New C_Transaction_Register_Entry With {.EntryDate = Now.Date.AddDays(-5), .CheckNumber = "101", .Description = "Plumber", .Amount = 120D, .TransType = LedgerTransType.Withdraw})
        ' A deposit of 50 entered four days ago, also uncleared; the bank's side before clearing
        ' is 380 + 120 − 50 = 450.
        oRegister.Add(New C_Transaction_Register_Entry With {.EntryDate = Now.Date.AddDays(-4), .Description = "Deposit: refund", .Amount = 50D, .TransType = LedgerTransType.Add})
        oRegister.Save()
        oMain.UpdateLedgerSummary()
        Return oMain
    End Function

    Private Sub Tick(ByVal oForm As F_Balance_Checking, ByVal Row As Integer)
        oForm.lvwRegister.Items(Row).Selected = True
        ' Selecting the row and calling the private double-click handler, with the list view as
        ' sender, toggles the row's cleared mark (the X in column 5).
        CallPrivate(oForm, "lvwRegister_DoubleClick", oForm.lvwRegister, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub BalancedStatementClearsTheTickedEntries()
        PlanWithUnclearedEntries()
        Dim oForm As New F_Balance_Checking
        Dim sBefore As String = "", sAfter As String = ""
        ShowModal(oForm, Sub()
                             oForm.dtpDate.Value = Now.Date
                             ' A statement ending balance of 330 is 450 − 120, which is what the
                             ' bank shows once only the check has cleared.
                             oForm.txtST_EndingBalance.Text = "330.00"
                             ' Before any tick the expected balance is still 450, so the
                             ' difference reads 330 − 450 = −120.00.
                             sBefore = oForm.txtRE_Difference.Text
                             ' Ticking the check lowers the expected balance by 120 to 330, which
                             ' equals the statement, so the result label turns to "Balanced".
                             Tick(oForm, 0)
                             sAfter = oForm.lblResults.Text
                             oForm.btnOK.PerformClick()
                         End Sub)
        Assert.Equal("-120.00", sBefore)
        Assert.Equal("Balanced", sAfter)
        ' OK asks to clear the ticked entries and the helper answers yes; that question is the
        ' only message.
        Assert.Equal("Clear the X'd entries?", Dialogs.Messages.Single())
        Assert.False(oForm.CancelClicked)
        Dim oEntries As List(Of C_Transaction_Register_Entry) = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items
        ' Only the ticked check gets a cleared date and the statement date of dtpDate (today); the
        ' deposit stays uncleared.
        Assert.True(oEntries(0).HasDateCleared)
        Assert.Equal(Now.Date, oEntries(0).StatementDate.Date)
        Assert.False(oEntries(1).HasDateCleared)
        ' A balanced statement posts no adjustment, so the unallocated ledger keeps its 380.
        Assert.Equal(380D, Balance(strCUSHION_KEY))
    End Sub

    <Fact>
    Public Sub UnbalancedStatementPostsTheDifferenceAndACancelKeepsTheWorkForNextTime()
        Dim oMain As F_MDIMain = PlanWithUnclearedEntries()
        Dim oCancelled As New F_Balance_Checking
        ShowModal(oCancelled, Sub()
                                  ' The statement says 320 and the check is ticked, but the form
                                  ' is closed without OK.
                                  oCancelled.txtST_EndingBalance.Text = "320.00"
                                  Tick(oCancelled, 0)
                                  ' Closing counts as Cancel, and the ending balance is still
                                  ' stored on the main form, so the next balancing session opens
                                  ' with it.
                                  oCancelled.Close()
                              End Sub)
        Assert.True(oCancelled.CancelClicked)
        ' mdStatementEndingBalance on the main form holds the 320 typed in the cancelled session.
        Assert.Equal(320D, oMain.mdStatementEndingBalance)

        Dim oForm As New F_Balance_Checking
        Dim sTicked As String = "", sDifference As String = ""
        ShowModal(oForm, Sub()
                             oForm.dtpDate.Value = Now.Date
                             ' The new form restores the tick, so column 5 of the check's row
                             ' already shows X without another double-click.
                             sTicked = oForm.lvwRegister.Items(0).SubItems(5).Text
                             sDifference = oForm.txtRE_Difference.Text
                             oForm.btnBalance.PerformClick()
                         End Sub)
        Assert.Equal("X", sTicked)
        ' The expected bank balance after the check is 330 against a statement of 320, so the
        ' difference is 320 − 330 = −10.00.
        Assert.Equal("-10.00", sDifference)
        ' Balance posts the difference and names 10.00 being taken from the unallocated balance;
        ' the prompt is answered yes.
        Assert.StartsWith("10.00 will be subtracted from the unallocated balance", Dialogs.Messages.Single())
        ' 380 − 10 = 370 in the unallocated ledger after the adjustment.
        Assert.Equal(370D, Balance(strCUSHION_KEY))
        ' The ticked check is cleared by the balancing even though it was ticked in the cancelled
        ' session.
        Assert.True(New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items(0).HasDateCleared)
    End Sub

    ' ---- 29: transaction register ----

    <Fact>
    Public Sub RegisterEditsVoidsFindsAndPrints()
        PlanWithUnclearedEntries()
        Dim oForm As New F_Transaction_Register
        oForm.Show()
        Application.DoEvents()
        ' The last entry of cmbInclude is chosen so that both uncleared entries are listed; the
        ' print header later shows it as "Include All".
        oForm.cmbInclude.SelectedIndex = oForm.cmbInclude.Items.Count - 1
        Assert.Equal(2, oForm.lvwRegister.Items.Count)

        oForm.lvwRegister.Items(0).Selected = True
        ' The private edit handler opens F_Transaction_Edit for the selected check; every other
        ' window, such as a message box, is accepted.
        Drive(Sub() CallPrivate(oForm, "cmnuRegister_Edit_Click", oForm, EventArgs.Empty),
                    Sub(f)
                        Dim oEdit = TryCast(f, F_Transaction_Edit)
                        If oEdit Is Nothing Then
                            Dialogs.Accept(f)
                        Else
                            Later(f, Sub()
                                         ' A description of a single space is refused with "A
                                         ' Description is required" and the form stays open for
                                         ' the second attempt.
                                         oEdit.txtDescription.Text = " "
                                         oEdit.btnOK.PerformClick()
                                         oEdit.txtDescription.Text = "Plumbing Co"
                                         oEdit.txtMemo.Text = "Sink"
                                         oEdit.btnOK.PerformClick()
                                     End Sub)
                        End If
                    End Sub)
        Assert.Equal("A Description is required", Dialogs.Messages.Single())
        Dim oCheck As C_Transaction_Register_Entry = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items(0)
        Assert.Equal("Plumbing Co", oCheck.Description)
        Assert.Equal("Sink", oCheck.Memo)
        ' Editing changes the description and the memo but keeps the check number 101.
        Assert.Equal("101", oCheck.CheckNumber)

        oForm.lvwRegister.SelectedItems.Clear()
        ' The selection is cleared so that the search has no row to start from.
        oForm.txtSearchString.Text = "refund"
        Drive(Sub() CallPrivate(oForm, "picSearch_Click", oForm, EventArgs.Empty), AddressOf Dialogs.Accept)
        Assert.Empty(Dialogs.Messages)
        ' A found entry is shown by selecting its row: the deposit, row 1, whose description holds
        ' "refund".
        Assert.Equal(1, oForm.lvwRegister.SelectedIndices(0))
        oForm.txtSearchString.Text = "nowhere"
        ' A string that matches no entry raises "Search string not found".
        Drive(Sub() CallPrivate(oForm, "picSearch_Click", oForm, EventArgs.Empty), AddressOf Dialogs.Accept)
        Assert.Equal("Search string not found", Dialogs.Messages.Single())

        oForm.lvwRegister.SelectedItems.Clear()
        oForm.lvwRegister.Items(0).Selected = True
        ' Voiding asks for confirmation with the check number in the text, and the helper answers
        ' yes.
        Drive(Sub() CallPrivate(oForm, "cmnuRegister_VoidCheck_Click", oForm, EventArgs.Empty), AddressOf Dialogs.Accept)
        Assert.StartsWith("Void selected withdrawal (check number 101)?", Dialogs.Messages.Single())
        Dim oEntries As List(Of C_Transaction_Register_Entry) = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items
        Assert.Equal("Void (check number 101)", oEntries(0).Description)
        ' The voided check keeps its row but its amount drops to 0 and it is marked cleared, with
        ' "Void (check number 101)" as its description.
        Assert.Equal(0D, oEntries(0).Amount)
        Assert.True(oEntries(0).HasDateCleared)
        Dim oMove As C_Transaction_Register_Entry = oEntries.Single(Function(x) x.Description = "Move to Unallocated")
        ' The 120 from the voided check goes back through a new entry described "Move to
        ' Unallocated".
        Assert.Equal(120D, oMove.Amount)
        ' The void returns the check's 120 to the unallocated ledger: 380 + 120 = 500.
        Assert.Equal(500D, Balance(strCUSHION_KEY))
        ' The list refreshes to three rows: the voided check, the deposit and the new move entry.
        Assert.Equal(3, oForm.lvwRegister.Items.Count)

        Dim oPrinted As C_Print_Source = Nothing
        Drive(Sub() CallPrivate(oForm, "picPrint_Click", oForm, EventArgs.Empty),
              Sub(f)
                  If TypeOf f Is F_Print_Window Then
                      Later(f, Sub()
                                   ' The print window's private moSource field holds the print
                                   ' source; it is read by reflection and the window is closed
                                   ' before the data is checked.
                                   oPrinted = f.GetType().GetField("moSource", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                                   f.Close()
                               End Sub)
                  Else
                      Dialogs.Accept(f)
                  End If
              End Sub)
        Assert.Contains("Include All", oPrinted.HeaderText)
        ' PageLines(1) is the first page's lines, which hold both the voided check's row and the
        ' move entry.
        Assert.Contains(oPrinted.PageLines(1), Function(x) x.Contains("101") AndAlso x.Contains("Void (check number 101)"))
        Assert.Contains(oPrinted.PageLines(1), Function(x) x.Contains("Move to Unallocated"))
        oForm.Close()
    End Sub

    <Fact>
    Public Sub RegisterRefusesToEditADepositOrAClearedEntry()
        PlanWithUnclearedEntries()
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' A third entry, a withdrawal of 9 already cleared today, joins the deposit at row 1 in
        ' the list.
        oRegister.Add(New C_Transaction_Register_Entry With {.EntryDate = Now.Date, .CheckNumber = "102", .Description = "Cleared", .Amount = 9D, .TransType = LedgerTransType.Withdraw, .DateCleared = Now.Date})
        oRegister.Save()
        Dim oForm As New F_Transaction_Register
        oForm.Show()
        Application.DoEvents()
        oForm.cmbInclude.SelectedIndex = oForm.cmbInclude.Items.Count - 1
        Dim oSeen As New List(Of String)
        ' Row 1 is the deposit and row 2 the cleared check; each is right-clicked on its own, with
        ' the selection cleared first.
        For Each iRow As Integer In {1, 2}
            oForm.lvwRegister.SelectedItems.Clear()
            oForm.lvwRegister.Items(iRow).Selected = True
            ' A right-button MouseUp is what raises the refusal; its text is collected per run,
            ' because Dialogs.Messages only holds the latest run.
            Drive(Sub() CallPrivate(oForm, "lvwRegister_MouseUp", oForm.lvwRegister, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)), AddressOf Dialogs.Accept)
            oSeen.AddRange(Dialogs.Messages)
        Next
        ' The deposit is refused for not being a withdrawal and the cleared check for being
        ' cleared, in that order.
        Assert.Equal({"Only withdrawals may be edited or voided", "Cleared items cannot be edited or voided"}, oSeen.ToArray())
        oForm.Close()
    End Sub

    ' ---- 30: write a check or record a fee ----

    <Fact>
    Public Sub CheckWrittenFromALedgerIsTakenFromItAndEnteredInTheRegister()
        NewPlan()
        ' 500 in the unallocated ledger, so a check of 120 leaves 380 and needs no overdraw
        ' question.
        AddToLedger(strCUSHION_KEY, 500D)
        Dim oForm As New F_Write_A_Check
        Dim sConfirm As String = ""
        ' The check form opens modally; the confirmation form F_Write_A_Check_Msg is read before
        ' it is accepted, and any other window is simply accepted.
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         oForm.txtCheckNumber.Text = "1001"
                                         oForm.txtPayee.Text = "Electrician"
                                         oForm.txtMemo.Text = "Wiring"
                                         oForm.txtAmount.Text = "120.00"
                                         oForm.dtpEntryDate.Value = Now.Date
                                         oForm.lvwFrom.Items(0).Selected = True
                                         oForm.btnDone.PerformClick()
                                     End Sub)
                        ElseIf TypeOf f Is F_Write_A_Check_Msg Then
                            ' The confirmation shows the From ledger's name and the amount; this
                            ' test expects the unallocated name and 120.00.
                            sConfirm = DirectCast(f, F_Write_A_Check_Msg).txtTakeFrom.Text & " " & DirectCast(f, F_Write_A_Check_Msg).txtAmount.Text
                            Dialogs.Accept(f)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Equal(strCUSHION & " 120.00", sConfirm)
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        ' The check is taken from the chosen ledger: 500 − 120 = 380.
        Assert.Equal(380D, Balance(strCUSHION_KEY))
        Dim oEntries As List(Of C_Transaction_Register_Entry) = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items
        ' Two entries, of which only one is a withdrawal; Single below depends on that.
        Assert.Equal(2, oEntries.Count)
        Dim oCheck As C_Transaction_Register_Entry = oEntries.Single(Function(x) x.TransType = LedgerTransType.Withdraw)
        Assert.Equal("1001", oCheck.CheckNumber)
        Assert.Equal("Electrician", oCheck.Description)
        Assert.Equal(120D, oCheck.Amount)
        Assert.False(oCheck.HasDateCleared)
        ' The memo entered on the check is kept in the memo list used for auto-completion.
        Assert.Contains("Wiring", New C_Memos(gtApp_Memos_Path).AutoCompleteCollection.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub FeeWithoutCheckNumberIsAskedAboutAndOverdrawingALedgerIsRefusedOrConfirmed()
        NewPlan()
        AddToLedger(strCUSHION_KEY, 100D)
        AddToLedger(strSPENDING_MONEY_KEY, 20D)
        Dim oForm As New F_Write_A_Check
        ' btnAgain runs the same checks as Done while keeping the form open, so one run can hit
        ' each refusal in turn.
        ShowModal(oForm, Sub()
                             ' The check number stays empty throughout, so every press first asks
                             ' "The check number is missing … Continue?" before the next rule.
                             oForm.txtPayee.Text = ""
                             oForm.btnAgain.PerformClick()
                             oForm.txtPayee.Text = "Bank"
                             oForm.txtAmount.Text = "0"
                             oForm.btnAgain.PerformClick()
                             ' 150 from a ledger holding 100 is more than its balance; this press
                             ' still fails because no From ledger is selected yet.
                             oForm.txtAmount.Text = "150"
                             oForm.btnAgain.PerformClick()
                             ' The unallocated ledger is picked by its name; with a 100 balance
                             ' and 150 to move, the overdraw question comes and is answered yes.
                             oForm.lvwFrom.Items.Cast(Of ListViewItem)().Single(Function(x) x.Text = strCUSHION).Selected = True
                             oForm.btnAgain.PerformClick()
                             oForm.Close()
                         End Sub)
        ' Four presses give four check-number questions, each followed by the one rule that
        ' failed: payee, amount, From ledger, then the overdraw question.
        Assert.Equal({"The check number is missing" & vbCrLf & vbCrLf & "Continue?", "A 'Pay to the order of' is required",
                      "The check number is missing" & vbCrLf & vbCrLf & "Continue?", "The Amount must be more than zero",
                      "The check number is missing" & vbCrLf & vbCrLf & "Continue?", "Select a From ledger",
                      "The check number is missing" & vbCrLf & vbCrLf & "Continue?", "The amount being moved is more than the ledger balance" & vbCrLf & vbCrLf & "Continue?"},
                     Dialogs.Messages.ToArray())
        ' The confirmed overdraw is posted in full: 100 − 150 = −50.
        Assert.Equal(-50D, Balance(strCUSHION_KEY))
        Assert.Equal("Bank", New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items.Single(Function(x) x.TransType = LedgerTransType.Withdraw).Description)
    End Sub

    ' ---- 31: ledgers, move money, consolidate ----

    ' Unallocated 300, spending money 40.50, sinking fund Roof 60, saving Rainy 25, saving Empty 0.
    Private Function PlanWithLedgers() As F_MDIMain
        ' Fixed keys SF1, SV1 and SV2 let the tests find these ledgers by parent key without
        ' rereading the collections.
        Dim oMain As F_MDIMain = NewPlan()
        Dim oFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        oFunds.Add(New C_Sinking_Fund With {.Key = "SF1", .Name = "Roof", .GoalAmount = 900D, .StartDate = Now.Date, .ReachByDate = Now.Date.AddMonths(9)}, True)
        oFunds.Save()
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        oSavings.Add(New C_Saving With {.Key = "SV1", .Name = "Rainy", .TypeOfSavings = SavingsType.Fixed, .Amount = 10D, .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, Now.Date)}, True)
        oSavings.Add(New C_Saving With {.Key = "SV2", .Name = "Empty", .TypeOfSavings = SavingsType.Fixed, .Amount = 10D, .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, Now.Date)}, True)
        oSavings.Save()
        AddToLedger(strCUSHION_KEY, 300D)
        AddToLedger(strSPENDING_MONEY_KEY, 40.5D)
        ' Money goes into the ledgers directly; SV2 gets none, so the Empty saving has a zero
        ' balance.
        AddToLedger("SF1", 60D)
        AddToLedger("SV1", 25D)
        Return oMain
    End Function

    Private Function Rows(ByVal oList As ListView) As String()
        ' Builds "name|balance|group header" for each row, using an empty header for a row outside
        ' any group.
        Return oList.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text & "|" & x.SubItems(1).Text & "|" & If(x.Group Is Nothing, "", x.Group.Header)).ToArray()
    End Function

    Private Function Row(ByVal oList As ListView, ByVal Name As String) As ListViewItem
        ' Single throws when no row, or more than one row, has the given text, so names used with
        ' it must be unique in the list.
        Return oList.Items.Cast(Of ListViewItem)().Single(Function(x) x.Text = Name)
    End Function

    <Fact>
    Public Sub LedgersWindowListsEachLedgerUnderItsKindFromTheLedgersFile()
        PlanWithLedgers()
        Dim oForm As New F_Ledgers
        oForm.Show()
        ' The ledgers form fills its list in Load; one DoEvents pass lets that run before the rows
        ' are read.
        Application.DoEvents()
        ' Sorted by name within the groups; the empty saving is hidden.
        Assert.Equal({"Rainy|25.00|Savings", "Roof|60.00|Sinking funds", gtSpendingMoneyName & "|40.50|" & gtSpendingMoneyName,
                      strCUSHION & "|300.00|" & strCUSHION}, Rows(oForm.lvwLedgers))
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' Each row's Tag holds the ledger's own key, not the parent key it was looked up by.
        Assert.Equal(oLedgers.ItemByParentKey("SF1").Key, Row(oForm.lvwLedgers, "Roof").Tag)
        ' Group names are the numeric LedgerType values as strings, while the headers carry the
        ' display names.
        Assert.Equal(CInt(LedgerType.SpecialFocus).ToString(), Row(oForm.lvwLedgers, "Roof").Group.Name)

        ' The unallocated ledger is selected at the start and its transactions are listed.
        Assert.Equal(strCUSHION, oForm.lblLedgerName.Text)
        ' The detail list shows the single deposit made by AddToLedger: the description in column
        ' 2 and 300.00 in column 6.
        Assert.Equal({"Deposit|300.00"}, oForm.lvwLedgerDetails.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(2).Text & "|" & x.SubItems(6).Text).ToArray())
        Assert.True(oForm.btnMoveMoney.Enabled)

        ' Unchecking the hide-zero box adds the Empty saving, with its zero balance shown as
        ' ".00".
        oForm.chkHideZeroBalances.Checked = False
        Assert.Contains("Empty|.00|Savings", Rows(oForm.lvwLedgers))
        oForm.Close()
    End Sub

    <Fact>
    Public Sub MoneyMovedFromTheLedgersWindowLeavesOneLedgerForAnother()
        PlanWithLedgers()
        Dim oForm As New F_Ledgers
        oForm.Show()
        Application.DoEvents()
        Dim sPrefilled As String = "", sConfirm As String = ""
        ' Move Money opens F_Move_Money for the ledger selected in the window; its confirmation
        ' F_Move_Money_Msg is read and accepted.
        Drive(Sub() oForm.btnMoveMoney.PerformClick(),
                    Sub(f)
                        Dim oMove = TryCast(f, F_Move_Money)
                        If oMove IsNot Nothing Then
                            Later(f, Sub()
                                         ' The move form starts with the window's current ledger
                                         ' selected as From and its whole balance, 300.00, as the
                                         ' amount.
                                         sPrefilled = oMove.lvwFrom.SelectedItems(0).Text & " " & oMove.txtAmount.Text
                                         oMove.txtAmount.Text = "100"
                                         oMove.txtMemo.Text = "Shingles"
                                         ' The ledger the window opened with is also picked as the destination.
                                         Row(oMove.lvwTo, strCUSHION).Selected = True
                                         ' The click handler is what makes the To selection count;
                                         ' setting Selected alone is not enough.
                                         CallPrivate(oMove, "lvwTo_MouseClick", oMove.lvwTo, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         ' To equal to From is refused with "Money cannot be moved
                                         ' from and to the same ledger", and the form stays open.
                                         oMove.btnOK.PerformClick()
                                         Row(oMove.lvwTo, "Roof").Selected = True
                                         CallPrivate(oMove, "lvwTo_MouseClick", oMove.lvwTo, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         oMove.btnOK.PerformClick()
                                     End Sub)
                        ElseIf TypeOf f Is F_Move_Money_Msg Then
                            With DirectCast(f, F_Move_Money_Msg)
                                sConfirm = .txtFrom.Text & " > " & .txtTo.Text & " " & .txtAmount.Text
                            End With
                            Dialogs.Accept(f)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Equal(strCUSHION & " 300.00", sPrefilled)
        Assert.Equal(strCUSHION & " > Roof 100.00", sConfirm)
        ' The same-ledger refusal is the only message; the confirmation is a form, not a message
        ' box.
        Assert.Equal({"Money cannot be moved from and to the same ledger"}, Dialogs.Messages)
        ' 300 − 100 = 200 unallocated and 60 + 100 = 160 in Roof.
        Assert.Equal(200D, Balance(strCUSHION_KEY))
        Assert.Equal(160D, Balance("SF1"))
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' The last transaction of the Roof ledger's file is the incoming move, with a description
        ' naming the source ledger and the memo typed in.
        Dim oIn As C_Ledgers_Transaction = New C_Ledgers_Transactions(oLedgers.ItemByParentKey("SF1").TransactionsFilePath).Items.Last()
        Assert.Equal("Move from " & strCUSHION, oIn.Description)
        Assert.Equal("Shingles", oIn.Memo)
        Assert.Equal("200.00", Row(oForm.lvwLedgers, strCUSHION).SubItems(1).Text)
        oForm.Close()
    End Sub

    <Fact>
    Public Sub MoveMoneyRefusesBadMovesAndSendsMoneyToAnATMThroughTheRegister()
        Dim oMain As F_MDIMain = PlanWithLedgers()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' A bill ledger with parent key BILL1 is created through C_NewLedger and given 10, so the
        ' bill rule can be tested.
        oLedgers.Add(New C_NewLedger().NewLedger(LedgerType.Bill, "BILL1"))
        oLedgers.Save()
        AddToLedger("BILL1", 10D)
        ' CallingForm is set to the main form before the dialog opens.
        Dim oForm As New F_Move_Money With {.CallingForm = oMain}
        Dim oClick As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        ShowModal(oForm, Sub()
                             Row(oForm.lvwFrom, strCUSHION).Selected = True
                             CallPrivate(oForm, "lvwFrom_MouseClick", oForm.lvwFrom, oClick)
                             ' From and To both on the unallocated ledger are refused first.
                             Row(oForm.lvwTo, strCUSHION).Selected = True
                             CallPrivate(oForm, "lvwTo_MouseClick", oForm.lvwTo, oClick)
                             oForm.txtAmount.Text = "5"
                             oForm.btnAgain.PerformClick()
                             Row(oForm.lvwTo, "Roof").Selected = True
                             CallPrivate(oForm, "lvwTo_MouseClick", oForm.lvwTo, oClick)
                             oForm.txtAmount.Text = "0"
                             oForm.btnAgain.PerformClick()
                             ' The bill ledger's row is found by its group name; moving 11 from a
                             ' balance of 10 would leave −1, which a bill ledger refuses outright
                             ' with no question.
                             oForm.lvwFrom.Items.Cast(Of ListViewItem)().Single(Function(x) x.Group.Name = CInt(LedgerType.Bill).ToString()).Selected = True
                             oForm.txtAmount.Text = "11"
                             oForm.btnAgain.PerformClick()
                             ' Rainy is selected without the click handler, yet it is used as the
                             ' source, as the balance check on SV1 shows.
                             Row(oForm.lvwFrom, "Rainy").Selected = True
                             ' With the ATM box checked no To ledger is needed; 30 from Rainy's 25
                             ' brings the overdraw question, which is answered yes.
                             oForm.chkToATM.Checked = True
                             oForm.txtAmount.Text = "30"
                             oForm.btnOK.PerformClick()
                         End Sub)
        ' The four messages come in the order of the attempts; only the last is a question, and
        ' its yes lets OK finish.
        Assert.Equal({"Money cannot be moved from and to the same ledger", "The Amount must be more than zero",
                      "A bill ledger cannot have a negative balance",
                      "The amount being moved is more than the ledger balance" & vbCrLf & vbCrLf & "Continue?"}, Dialogs.Messages.ToArray())
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        Assert.Equal(10D, Balance("BILL1"))
        ' Rainy goes from 25 to −5, while the bill and unallocated ledgers keep 10 and 300.
        Assert.Equal(-5D, Balance("SV1"))
        Assert.Equal(300D, Balance(strCUSHION_KEY))
        Dim oEntries As List(Of C_Transaction_Register_Entry) = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items
        ' The ATM move writes two register entries of 30: a cleared Add named after the source and
        ' an uncleared ATM withdrawal.
        Assert.Equal({"Move from Rainy|Add|True", "ATM|Withdraw|False"}, oEntries.Select(Function(x) x.Description & "|" & x.TransType.ToString() & "|" & x.HasDateCleared.ToString()).ToArray())
        Assert.True(oEntries.All(Function(x) x.Amount = 30D))
    End Sub

    <Fact>
    Public Sub ConsolidateGathersWholeAndPartBalancesIntoOneLedger()
        Dim oMain As F_MDIMain = PlanWithLedgers()
        ' Consolidate gathers money from the ledgers listed in the center list into one
        ' destination ledger.
        Dim oForm As New F_Consolidate_Money With {.CallingForm = oMain}
        ' The mouse arguments carry a click count of 2, and the same instance serves both the
        ' double-click and the click handler.
        Dim oClick As New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)
        Dim sList As String = ""
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        Dim oBox = TryCast(f, F_NumericInputBox)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' OK with an empty center list is refused with "Add at
                                         ' least one ledger to the center list".
                                         oForm.btnOK.PerformClick()
                                         Row(oForm.lvwFrom, "Roof").Selected = True
                                         ' Double-clicking Roof lists its whole balance of 60
                                         ' without asking.
                                         CallPrivate(oForm, "lvwFrom_MouseDoubleClick", oForm.lvwFrom, oClick)
                                         Row(oForm.lvwFrom, "Rainy").Selected = True
                                         ' The right arrow asks for a part amount in
                                         ' F_NumericInputBox: 30 is refused because Rainy holds
                                         ' only 25, then 10 is accepted.
                                         CallPrivate(oForm, "picRight_Click", oForm.picRight, EventArgs.Empty)
                                         ' Reads the center list as "name amount" pairs; its last
                                         ' row is a Total of 10 + 60 = 70.
                                         sList = String.Join(",", Rows(oForm.lvwFrom_List).Select(Function(x) x.Split("|"c)(0).Trim() & " " & x.Split("|"c)(1)))
                                         oForm.btnOK.PerformClick()
                                         ' A listed ledger chosen as the destination with the keyboard (no click).
                                         Row(oForm.lvwTo, "Roof").Selected = True
                                         ' Roof is already in the center list, so choosing it as
                                         ' destination, even without a click, is refused as a
                                         ' same-ledger move.
                                         oForm.btnOK.PerformClick()
                                         Row(oForm.lvwTo, strCUSHION).Selected = True
                                         CallPrivate(oForm, "lvwTo_MouseClick", oForm.lvwTo, oClick)
                                         ' Choosing the unallocated ledger by click and pressing
                                         ' OK brings the final question, which the helper answers
                                         ' yes.
                                         oForm.btnOK.PerformClick()
                                     End Sub)
                        ElseIf oBox IsNot Nothing Then
                            Later(f, Sub()
                                         oBox.txtValue.Text = "30"
                                         oBox.btnOK.PerformClick()
                                         oBox.txtValue.Text = "10"
                                         oBox.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' The five texts in run order: empty list, the numeric box limit of 25.00, no destination,
        ' same ledger, then the confirmation.
        Assert.Equal({"Add at least one ledger to the center list", "The value cannot be more than 25.00",
                      "Select where the consolidated money is going to / through",
                      "Money cannot be moved from and to the same ledger",
                      "Move the amounts from the listed ledgers to the selected destination?"}, Dialogs.Messages.ToArray())
        Assert.Equal("Rainy 10.00,Roof 60.00,Total 70.00", sList)
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        ' 300 + 60 + 10 = 370 unallocated.
        Assert.Equal(370D, Balance(strCUSHION_KEY))
        ' Roof gave its whole 60 and drops to 0; Rainy gave 10 of 25 and keeps 15.
        Assert.Equal(0D, Balance("SF1"))
        Assert.Equal(15D, Balance("SV1"))
    End Sub

    ' ---- 32: map a bank CSV layout and test it ----

    Private Function BankFile() As String
        ' The bank file is written into the common path, which the map window's Open dialog is
        ' pointed at below.
        Dim sPath As String = Path.Combine(gtApp_Common_Path, "bank.csv")
        ' A header row and two data rows with five columns; the credit-only row is listed first
        ' and the debit row with check 1001 second.
        File.WriteAllLines(sPath, {"Date,Check,Description,Debit,Credit",
                                   "01/06/2026,,Pay,,900.00",
                                   "01/05/2026,1001,Grocer,45.10,"})
        Return sPath
    End Function

    ' Opens the file in the map window, sets the map (first row of data, date, check number, description,
    ' debit, credit), presses Test and then Act.
    Private Function MapAndTest(ByVal oForm As F_Map_Transaction_File, ByVal Map As Decimal(), ByVal Act As Action) As String()
        ' A fresh bank file is written on each call, so both map tests work on the same content.
        Dim sFile As String = BankFile()
        Dim aTested As String() = Nothing
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            ' Open, set the six column numbers from Map in order, then Test; Act
                            ' runs last and decides how the map form ends.
                            Later(f, Sub()
                                         oForm.btnOpen.PerformClick()
                                         oForm.nudFirstRowOfData.Value = Map(0)
                                         oForm.nudDate.Value = Map(1)
                                         oForm.nudCheckNumber.Value = Map(2)
                                         oForm.nudDescription.Value = Map(3)
                                         oForm.nudDebit.Value = Map(4)
                                         oForm.nudCredit.Value = Map(5)
                                         oForm.btnTest.PerformClick()
                                         Act()
                                     End Sub)
                        ElseIf TypeOf f Is F_Test_Listview Then
                            ' Each row of the test window becomes its subitem texts joined by "|",
                            ' an empty cell giving an empty field.
                            aTested = DirectCast(f, F_Test_Listview).lvwTest.Items.Cast(Of ListViewItem)().Select(
                                Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))).ToArray()
                            f.Close()
                        ElseIf Dialogs.AllControls(f).OfType(Of Button)().Any(Function(b) b.Text = "Open") Then
                            Later(f, Sub() Dialogs.OpenFile(f, sFile))
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Return aTested
    End Function

    <Fact>
    Public Sub CheckingAccountMapIsTestedOnABankFileAndSavedWithThePlan()
        NewPlan()
        Dim oForm As New F_Map_Transaction_File With {.MapType = MapType.CheckingAccount}
        Dim iRows As Integer
        ' First data row 2 skips the header; columns 1 to 5 are date, check, description, debit
        ' and credit.
        Dim aTested As String() = MapAndTest(oForm, {2D, 1D, 2D, 3D, 4D, 5D},
                                             Sub()
                                                 iRows = oForm.lvwRows.Items.Count
                                                 oForm.btnOK.PerformClick()
                                             End Sub)
        ' lvwRows lists all three lines of the file, header included.
        Assert.Equal(3, iRows)
        ' The test window lists the debit row ahead of the credit row, the reverse of file order,
        ' with an empty field wherever the file cell is empty.
        Assert.Equal({"01/05/2026|1001|Grocer|45.10|", "01/06/2026||Pay||900.00"}, aTested)
        Dim oPlan As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).ItemByKey("1")
        Assert.True(oPlan.HasMap)
        ' Category and status were not mapped and are saved as 0, between and after the mapped
        ' columns.
        Assert.Equal({2D, 1D, 2D, 3D, 0D, 4D, 5D, 0D}, {oPlan.FirstRowOfData, oPlan.DateColumn, oPlan.CheckNumberColumn, oPlan.DescriptionColumn,
                                                        oPlan.CategoryColumn, oPlan.DebitColumn, oPlan.CreditColumn, oPlan.StatusColumn})
        ' C_TransactionRegister.HasMap reports the saved map in the same text the hub panel shows.
        Assert.Equal("Has a transaction file map", New C_TransactionRegister().HasMap)
    End Sub

    <Fact>
    Public Sub MapPastTheFileColumnsIsInvalidAndAResetMapIsSavedAsNoMap()
        NewPlan()
        Dim oForm As New F_Map_Transaction_File With {.MapType = MapType.CheckingAccount}
        ' A debit column of 9 lies past the file's five columns, so Test refuses the map and the
        ' test window never opens.
        Dim aTested As String() = MapAndTest(oForm, {2D, 1D, 0D, 3D, 9D, 5D},
                                             Sub()
                                                 oForm.btnReset.PerformClick()
                                                 oForm.btnOK.PerformClick()
                                             End Sub)
        ' No test window means aTested keeps its Nothing value.
        Assert.Null(aTested)
        ' Reset then OK saves the cleared map, and the plan is stored without one.
        Assert.Equal("The map is invalid", Dialogs.Messages.Single())
        Assert.False(New C_DataSets(gtApp_Data_Set_Path).ItemByKey("1").HasMap)
    End Sub

    ' ---- 33: allowance ----

    <Fact>
    Public Sub AllowanceSetUpWithANameAndAChangeIsSaved()
        NewPlan()
        ' CallingForm is the main form, whose allowance label is checked at the end.
        Dim oForm As New F_Setup_Spending_Money With {.CallingForm = moF_MDIMain}
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        Dim oChange = TryCast(f, F_Amount_Change)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' SelectedIndex is set from enum values, which needs the
                                         ' combo items in the same order as DayOfWeek and
                                         ' FundedOn.
                                         oForm.cmbPayWeekday.SelectedIndex = DayOfWeek.Friday
                                         oForm.cmbSetAsideOn.SelectedIndex = FundedOn.Both
                                         oForm.nudWeeks.Value = 2
                                         ' The name is typed with spaces at both ends; the saved
                                         ' name is trimmed to "Fun money".
                                         oForm.txtSpendingMoneyName.Text = " Fun money "
                                         ' The private new-item handler opens F_Amount_Change for
                                         ' a new amount change.
                                         CallPrivate(oForm, "picNew_Click", oForm.picNew, EventArgs.Empty)
                                         oForm.btnOK.PerformClick()
                                     End Sub)
                        ElseIf oChange IsNot Nothing Then
                            Later(f, Sub()
                                         oChange.txtDescription.Text = "Raise"
                                         oChange.txtAmount.Text = "60"
                                         ' A start on BaseDate clashes with the default entry that
                                         ' already starts there and is refused; 14 days later is
                                         ' accepted.
                                         oChange.dtpStartDate.Value = goCurrentDate.BaseDate
                                         oChange.btnOK.PerformClick()
                                         oChange.dtpStartDate.Value = goCurrentDate.BaseDate.AddDays(14)
                                         oChange.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' The refusal names BaseDate as the date already taken.
        Assert.Equal("Another amount change already starts on " & goCurrentDate.BaseDate.ToShortDateString, Dialogs.Messages.Single())
        Assert.True(oForm.ChangesMade)
        Dim oAllowance As C_Spending_Money = New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0)
        Assert.Equal(DayOfWeek.Friday, oAllowance.PayWeekday)
        Assert.Equal(FundedOn.Both, oAllowance.FundedOn)
        Assert.Equal(2D, oAllowance.Weeks)
        ' The amount changes keep the default entry at 0 and add the raise at 60, in that order.
        Assert.Equal({"Default Entry 0", "Raise 60"}, oAllowance.AmountChangeItems.Select(Function(x) x.Description & " " & x.NewAmount.ToString("0")).ToArray())
        ' The new name reaches the global, the local INI value and the main form's label.
        Assert.Equal("Fun money", gtSpendingMoneyName)
        Assert.Equal("Fun money", LocalINIValues.SpendingMoneyName)
        Assert.Equal("Fun money", moF_MDIMain.lblHubAccount_SpendingMoney.Text)
    End Sub

    ' A weekly allowance of 40 and 100 in its ledger.
    Private Function PlanWithAllowance() As F_MDIMain
        Dim oMain As F_MDIMain = PlanWithLedgers()
        Dim oMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        Dim oAllowance As C_Spending_Money = oMoneys.Item(0)
        ' The first amount change is set to 40, which makes the planned allowance 40 a week.
        oAllowance.AmountChangeItems(0).NewAmount = 40D
        oMoneys.Save()
        ' 40.50 from PlanWithLedgers + 59.50 here = 100 in the allowance ledger.
        AddToLedger(strSPENDING_MONEY_KEY, 59.5D)
        Return oMain
    End Function

    <Fact>
    Public Sub AllowanceIsTakenByATMByCheckAndIntoALedger()
        Dim oMain As F_MDIMain = PlanWithAllowance()
        ' The form's balance comes from the text of the main form's AllowanceBalance, turned into
        ' a Decimal by DecimalFromText.
        Dim oForm As New F_Get_Allowance With {.Balance = New C_StringMethods().DecimalFromText(oMain.AllowanceBalance())}
        Dim sPlanned As String = "", sTotal As String = ""
        Drive(Sub() oForm.ShowDialog(),
                    Sub(f)
                        Dim oBox = TryCast(f, F_NumericInputBox)
                        Dim oCheck = TryCast(f, F_Enter_Check_Number)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' The planned amount shows the weekly 40 from the amount
                                         ' change, read before anything is typed.
                                         sPlanned = oForm.txtWithdrawalAmount.Text
                                         oForm.dtpDate.Value = Now.Date
                                         ' The ATM amount is pasted with Ctrl+V.
                                         Clipboard.SetText("15.00")
                                         ' The ATM box is emptied and made the active control, so
                                         ' the paste lands in it.
                                         oForm.txtATMAmount.Text = ""
                                         oForm.ActiveControl = oForm.txtATMAmount
                                         ' The form's key handler is called with Ctrl+V, which
                                         ' pastes the clipboard's 15.00 into the ATM amount.
                                         CallPrivate(oForm, "F_Weekly_Spending_Money_KeyDown", oForm, New KeyEventArgs(Keys.Control Or Keys.V))
                                         oForm.txtCheckAmount.Text = "10.00"
                                         Row(oForm.lvwLedgers, "Roof").Selected = True
                                         ' The ledger row's edit item opens F_NumericInputBox,
                                         ' which gets 15 for Roof; the check amount brings
                                         ' F_Enter_Check_Number when OK is pressed.
                                         CallPrivate(oForm, "cmnuLedgers_Edit_Click", oForm, EventArgs.Empty)
                                         sTotal = oForm.txtTotal.Text
                                         oForm.btnOK.PerformClick()
                                     End Sub)
                        ElseIf oBox IsNot Nothing Then
                            Later(f, Sub()
                                         oBox.txtValue.Text = "15"
                                         oBox.btnOK.PerformClick()
                                     End Sub)
                        ElseIf oCheck IsNot Nothing Then
                            Later(f, Sub()
                                         oCheck.txtCheckNumber.Text = "2001"
                                         oCheck.txtMemo.Text = "Haircut"
                                         oCheck.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' 15 + 10 + 15 = 40 equals the planned amount, so no message is raised.
        Assert.Empty(Dialogs.Messages)
        Assert.Equal("40.00", sPlanned)
        Assert.Equal("40.00", sTotal)
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        ' 100 − 40 = 60 left in the allowance ledger, and Roof goes from 60 to 75.
        Assert.Equal(60D, Balance(strSPENDING_MONEY_KEY))
        Assert.Equal(75D, Balance("SF1"))
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' The allowance ledger's withdrawals name where each part went: ATM 15, check 10 and Roof
        ' 15.
        Assert.Equal({"To ATM 15", "To check 10", "To Roof 15"},
                     New C_Ledgers_Transactions(oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY).TransactionsFilePath).Items.Where(Function(x) x.TransType = LedgerTransType.Withdraw).Select(Function(x) x.Description & " " & x.Amount.ToString("0")).ToArray())
        ' Only the check writes a withdrawal to the register, with the number and memo typed in
        ' F_Enter_Check_Number.
        Dim oCheckEntry As C_Transaction_Register_Entry = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items.Single(Function(x) x.TransType = LedgerTransType.Withdraw)
        Assert.Equal("2001", oCheckEntry.CheckNumber)
        Assert.Equal("Haircut", oCheckEntry.Memo)
        Assert.Equal(10D, oCheckEntry.Amount)
    End Sub

    <Fact>
    Public Sub AllowanceCannotBeTakenFromAnEmptyLedgerAndIsCutToWhatIsThere()
        PlanWithAllowance()
        ' A balance of 0 makes the form refuse at once and close with Cancel, with no filling
        ' needed.
        Dim oEmpty As New F_Get_Allowance With {.Balance = 0D}
        Drive(Sub() oEmpty.ShowDialog(), AddressOf Dialogs.Accept)
        Assert.Equal("There is no " & gtSpendingMoneyName & " available", Dialogs.Messages.Single())
        Assert.Equal(DialogResult.Cancel, oEmpty.DialogResult)

        ' Shown warns, then cuts the planned amount to the balance.
        Dim oShort As New F_Get_Allowance With {.Balance = 25D}
        ' Shown modelessly, the form's Shown work raises the warning; DoEvents is pumped until a
        ' message arrives or 20 seconds pass.
        Drive(Sub()
                        oShort.Show()
                        Dim dStart As Date = Now
                        ' The 20-second limit keeps the loop from hanging if no message ever
                        ' comes.
                        Do While Dialogs.Messages.Count = 0 AndAlso (Now - dStart).TotalSeconds < 20
                            Application.DoEvents()
                        Loop
                    End Sub, AddressOf Dialogs.Accept)
        Assert.Equal("The " & gtSpendingMoneyName & " ledger balance is less than the planned withdrawal amount", Dialogs.Messages.Single())
        ' After the warning the planned 40 is cut to the balance of 25.
        Assert.Equal("25.00", oShort.txtWithdrawalAmount.Text)
        oShort.Close()
    End Sub

    <Fact>
    Public Sub AllowancePreviewListsTheSetAsidesAndTheWeeklyGets()
        PlanWithAllowance()
        ' The preview fills its future list when shown; one DoEvents pass lets that run.
        Dim oForm As New F_Allowance_Preview
        oForm.Show()
        Application.DoEvents()
        Dim aRows As ListViewItem() = oForm.lvwAllowance_Future.Items.Cast(Of ListViewItem)().ToArray()
        Assert.NotEmpty(aRows)
        ' Rows with 40.00 in column 4 are the weekly gets of the 40 allowance.
        Dim aGets As ListViewItem() = aRows.Where(Function(x) x.SubItems(4).Text = "40.00").ToArray()
        Assert.NotEmpty(aGets)
        ' Each get's date in column 1 is parsed with CDate under the current culture and must fall
        ' on a Monday.
        Assert.True(aGets.All(Function(x) CDate(x.SubItems(1).Text).DayOfWeek = DayOfWeek.Monday))
        ' At least one row has text in column 3, which holds the set-asides listed alongside the
        ' gets.
        Assert.True(aRows.Any(Function(x) x.SubItems(3).Text.Trim().Length > 0))
        oForm.Close()
    End Sub

End Class
