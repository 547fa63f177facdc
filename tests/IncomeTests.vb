''' <summary>
''' Drives the income windows the way a user would, then reads back the saved files, or the
''' preview's rows, to check what was stored and projected. Each test opens its form modally inside
''' RunDialogs. RunDialogs' Respond callback fills the form under test through Later and answers any
''' other window, usually with OK. Later runs those steps on the form's own message loop and parks
''' an exception in the shared moFailure. RunDialogs throws that exception on once the job has ended
''' and every dialog it saw is disposed. Dialogs.Messages then lists the message boxes shown during
''' that run.
''' </summary>
Public Class IncomeTests

    ''' <summary>Runs Action once the current timer tick is over: a dialog it opens is then answered too (Mono does not re-enter a busy timer).</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal Action As Action)
        ' BeginInvoke queues Action on the form's message loop, so it runs after the timer tick
        ' that handed the form over has returned; a dialog Action opens is then seen by a later
        ' tick and answered too.
        f.BeginInvoke(Sub()
                          Try
                              Action()
                          Catch ex As Exception
                              ' An exception would otherwise surface on the message loop instead
                              ' of in the test: it is kept for NoFailure, and the dialog is closed
                              ' with Cancel so ShowDialog returns and Run can end.
                              moFailure = ex
                              f.DialogResult = DialogResult.Cancel
                              ' A form still shown is hidden as well, which ends its modal loop,
                              ' so the job waiting in ShowDialog returns.
                              If f.Visible Then f.Hide()
                          End Try
                      End Sub)
    End Sub

    ''' <summary>An exception thrown while a dialog was worked: NoFailure throws it on.</summary>
    Private Shared moFailure As Exception

    ''' <summary>Dialogs.Run, then any exception a dialog met is thrown on. The dialogs are disposed after: under
    ''' Mono a finalized dialog that had an owner lays its owner out on the finalizer thread and fails.</summary>
    Private Shared Sub RunDialogs(ByVal Job As Action, ByVal Respond As Action(Of Form))
        ' Each form handed to Respond is kept here so it can be disposed once Run has returned;
        ' Run hands each visible modal form over only once.
        Dim oSeen As New List(Of Form)
        Dialogs.Run(Job, Sub(f)
                             oSeen.Add(f)
                             Respond(f)
                         End Sub)
        ' By now Job has returned, so every dialog in the list is closed when it is disposed.
        For Each f As Form In oSeen
            f.Dispose()
        Next
        ' Checked last, so a failure inside a dialog fails the test only after the dialogs are
        ' cleaned up.
        NoFailure()
    End Sub

    Private Shared Sub NoFailure()
        Dim ex As Exception = moFailure
        ' The shared field is cleared before throwing, so one test's failure never carries into
        ' the next RunDialogs.
        moFailure = Nothing
        If ex IsNot Nothing Then Throw New Exception("Failed inside a dialog", ex)
    End Sub

    ''' <summary>Opens F_Income as the main window does, lets Fill set it up, clicks Done; message boxes get OK.</summary>
    Private Shared Function RunIncomeForm(ByVal oForm As F_Income, ByVal Fill As Action) As DialogResult
        ' Set inside the Job closure from ShowDialog, which returns once Done closed the form or
        ' the Cancel below did.
        Dim oResult As DialogResult
        RunDialogs(Sub() oResult = oForm.ShowDialog(),
                    Sub(f)
                        ' Only the income form itself is filled; every other window, such as a
                        ' validation message box, is answered by Accept, and its text lands in
                        ' Dialogs.Messages.
                        If f Is oForm Then
                            Later(oForm, Sub()
                                             Fill()
                                             ' Done validates and saves; when it refuses, a
                                             ' message box appears and the form stays open.
                                             oForm.btnDone.PerformClick()
                                             ' A form still visible after Done was refused is
                                             ' closed with Cancel so ShowDialog returns instead of
                                             ' waiting; IncomeFormRefusesBadEntriesAndSavesNothing
                                             ' relies on that Cancel.
                                             If oForm.Visible Then oForm.DialogResult = DialogResult.Cancel
                                         End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Return oResult
    End Function

    ''' <summary>
    ''' Saves a new hourly income through F_Income with FirstPayday's weekday chosen, and returns
    ''' the key the form reports for it.
    ''' </summary>
    Private Shared Function AddHourlyIncome(ByVal Name As String, ByVal Rate As String, ByVal FirstPayday As Date) As String
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = Name
                                 oForm.rdoHourly.Checked = True
                                 oForm.txtNetHourlyRate.Text = Rate
                                 oForm.cmbPayPeriods.SelectedIndex = 1
                                 ' The radio button's name is built from the day, so a Friday
                                 ' payday finds rdoWeeklyFriday; Find searches nested containers
                                 ' because of True, and First throws if no such button exists.
                                 oForm.Controls.Find("rdoWeekly" & FirstPayday.DayOfWeek.ToString(), True).OfType(Of RadioButton)().First().Checked = True
                                 oForm.dtpStartDate.Value = FirstPayday
                             End Sub)
        ' Read after the form has closed, so it holds the key the saved income got.
        Return oForm.NewIncomeKey
    End Function

    ''' <summary>A new plan as the first start makes it (Primary, its ledgers), with a main window that is never shown.</summary>
    Private Shared Function NewPlanWithMainWindow() As F_MDIMain
        ' Builds the plan a first start would: a data set list with one entry, saved, then a main
        ' window that initializes it; the window is kept in moF_MDIMain so later forms can take it
        ' as CallingForm.
        NewPlanFolder()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        moF_MDIMain = New F_MDIMain
        moF_MDIMain.InitializeDataSet()
        Return moF_MDIMain
    End Function

    ''' <summary>
    ''' Saves a monthly salary paid on day Day through F_Income and returns the new income's key.
    ''' </summary>
    Private Shared Function AddSalaryIncome(ByVal Name As String, ByVal Amount As String, ByVal Day As Integer, ByVal FirstPayday As Date) As String
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = Name
                                 oForm.rdoSalary.Checked = True
                                 oForm.txtNormalSalaryAmount.Text = Amount
                                 ' The day-of-month check boxes are ordered by TabIndex, so Day 15
                                 ' checks the fifteenth box; ElementAt throws when Day is beyond
                                 ' the boxes present.
                                 oForm.grpMonthlyDaysPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(c) c.TabIndex).ElementAt(Day - 1).Checked = True
                                 oForm.dtpStartDate.Value = FirstPayday
                             End Sub)
        Return oForm.NewIncomeKey
    End Function

    <Fact>
    Public Sub AddThenEditAndExcludeASalaryIncome()
        ' Only a fresh plan folder: this test never opens a form that needs the main window.
        NewPlanFolder()
        ' Ten days ahead keeps the start after today, which the form requires, as
        ' IncomeFormRefusesBadEntriesAndSavesNothing shows.
        Dim oStart As Date = Date.Today.AddDays(10)
        Dim oNew As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        Assert.Equal(DialogResult.OK, RunIncomeForm(oNew, Sub()
                                                              oNew.txtName.Text = "Pay"
                                                              oNew.rdoSalary.Checked = True
                                                              ' Typed with a thousands separator, as a user would,
                                                              ' and expected back as 1234.5.
                                                              oNew.txtNormalSalaryAmount.Text = "1,234.50"
                                                              oNew.chk15th.Checked = True
                                                              oNew.dtpStartDate.Value = oStart
                                                          End Sub))
        ' No message box means the form accepted every entry.
        Assert.Empty(Dialogs.Messages)
        ' A new C_Incomes reads the file again, so the assertions check what was written rather
        ' than what the form holds.
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(oNew.NewIncomeKey)
        Assert.Equal("Pay", oIncome.Name)
        Assert.Equal(1234.5D, oIncome.NormalAmount)
        Assert.Equal(M_Enums.PatternType.Monthly, oIncome.TypeOfPattern)
        ' A check on the 15th is stored as a monthly pattern whose first Nth value is 15.
        Assert.Equal(15, oIncome.MonthlyPattern.NthValue(0))
        ' .Date drops any time of day the stored start carries before comparing.
        Assert.Equal(oStart, oIncome.LifeSpan.StartDate.Date)

        ' Edit (as EditRegularIncome): the form shows what was saved; a new amount and "not included" are saved.
        Dim oEdit As New F_Income With {.Mode = M_Enums.EventMode.EditEvent, .IncomeKey = oNew.NewIncomeKey}
        Dim tShownAmount As String = Nothing
        Assert.Equal(DialogResult.OK, RunIncomeForm(oEdit, Sub()
                                                               ' Read before the amount is overwritten, so it holds
                                                               ' what the edit form loaded.
                                                               tShownAmount = oEdit.txtNormalSalaryAmount.Text
                                                               Assert.True(oEdit.chk15th.Checked)
                                                               oEdit.txtNormalSalaryAmount.Text = "1,300.00"
                                                               oEdit.chkShown.Checked = False
                                                           End Sub))
        ' Contains rather than Equal lets the shown text carry more around the formatted amount.
        Assert.Contains("1,234.50", tShownAmount)
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' Editing must replace the income, not add a second one.
        Assert.Equal(1, oIncomes.Count)
        Assert.Equal(1300D, oIncomes.Item(0).NormalAmount)
        Assert.False(oIncomes.Item(0).Shown)
        ' The suffix comes from Shown being saved as False.
        Assert.Equal("Pay (Not included)", oIncomes.Item(0).GetNameWithStatus())

        ' Paid on the 2nd workday of each month: saved as that workday, not as days of the month.
        Threading.Thread.Sleep(1000)
        Dim oWorkday As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oWorkday, Sub()
                                    oWorkday.txtName.Text = "Workday pay"
                                    oWorkday.rdoSalary.Checked = True
                                    oWorkday.txtNormalSalaryAmount.Text = "500.00"
                                    ' Pay-period index 3 with workday-in-month index 1 is saved as
                                    ' an NthWorkday monthly pattern with NthValue 2, the second
                                    ' workday, as the assertions below check.
                                    oWorkday.cmbPayPeriods.SelectedIndex = 3
                                    oWorkday.cmbMonthlyWorkdayInMonth.SelectedIndex = 1
                                    oWorkday.dtpStartDate.Value = oStart
                                End Sub)
        Assert.Empty(Dialogs.Messages)
        Dim oWorkdayIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(oWorkday.NewIncomeKey)
        Assert.Equal(M_Enums.TypeOfMonthlyPattern.NthWorkday, oWorkdayIncome.MonthlyPattern.TypeOfPattern)
        Assert.Equal(2, oWorkdayIncome.MonthlyPattern.NthValue(0))
    End Sub


    <Fact>
    Public Sub UnpredictableIncomeGetsAnExpectedReceipt()
        ' The main window is needed here because the unpredictable-income form is given it as
        ' CallingForm.
        NewPlanWithMainWindow()
        Dim oNew As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oNew, Sub()
                                oNew.txtName.Text = "Side jobs"
                                oNew.rdoPassive.Checked = True
                                ' A passive income with an unpredictable amount is saved as
                                ' PatternType.Unpredictable, with no pay pattern filled in.
                                oNew.rdoAmountIsUnpredictable.Checked = True
                            End Sub)
        Dim tKey As String = oNew.NewIncomeKey
        Assert.Equal(M_Enums.PatternType.Unpredictable, New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey).TypeOfPattern)
        Assert.Equal(M_Enums.SourceOfIncome.Passive, New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey).SourceOfIncome)

        ' As EditUnpredictableIncome opens it; New adds an expected receipt.
        Dim oForm As New F_Income_Unpredictable With {.Mode = M_Enums.EventMode.EditEvent, .CallingForm = moF_MDIMain, .IncomeKey = tKey}
        Dim oDue As Date = Date.Today.AddDays(20)
        Dim iRows As Integer
        ' picNew opens the expected-receipt dialog while Later is running on the list form's loop,
        ' so the timer still sees that dialog and the second branch fills it.
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' ClickOn raises the picture box's Click as a user's
                                         ' click would; it returns only after the receipt dialog
                                         ' has closed, so the row count read next includes the new
                                         ' receipt.
                                         ClickOn(oForm.picNew)
                                         iRows = oForm.lvwIncomes.Items.Count
                                         oForm.btnOK.PerformClick()
                                     End Sub)
                        ElseIf TypeOf f Is F_Income_Unpredictable_Expected_Receipt Then
                            ' The receipt is filled inside Later too, so any message box its OK
                            ' raises is also answered.
                            Dim oReceipt = DirectCast(f, F_Income_Unpredictable_Expected_Receipt)
                            Later(f, Sub()
                                         oReceipt.dtpStart.Value = oDue
                                         oReceipt.txtDescription.Text = "Garden work"
                                         oReceipt.txtAmount.Text = "250.00"
                                         oReceipt.btnOK.PerformClick()
                                     End Sub)
                        Else
                            ' Any other window, such as a message box, gets OK or Yes.
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        ' One list row for the one receipt entered.
        Assert.Equal(1, iRows)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey)
        Assert.Equal(1, oIncome.UnpredictableIncomes.Count)
        Assert.Equal(oDue, oIncome.UnpredictableIncome(0).DueDate)
        Assert.Equal("Garden work", oIncome.UnpredictableIncome(0).Description)
        Assert.Equal(250D, oIncome.UnpredictableIncome(0).Amount)
    End Sub

    <Fact>
    Public Sub FutureAmountChangeOfAnIncomeIsSavedAndListed()
        ' The amount change below belongs to this income, a salary on the 15th starting in five
        ' days.
        NewPlanWithMainWindow()
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, Date.Today.AddDays(5))
        ' As cmnuLA_Income_FutureAmountChanges_Click opens it.
        Dim oForm As New F_Amount_Changes With {.ItemType = M_Enums.ProjectionItemType.Income, .ItemKey = tKey, .TypeOfIncome = M_Enums.IncomeType.Paycheck}
        ' Three months from today lies well after the income's first payday.
        Dim oFrom As Date = Date.Today.AddMonths(3)
        Dim tRow As String = Nothing
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' picNew opens F_Amount_Change modally; when ClickOn
                                         ' returns, the change has been saved and listed.
                                         ClickOn(oForm.picNew)
                                         ' The row's cells are joined with a bar, so one assertion
                                         ' checks description, start, ending and amount in list
                                         ' order.
                                         tRow = String.Join("|", oForm.lvwChanges.Items.Cast(Of ListViewItem)().SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(si) si.Text)))
                                         ' The form is left with Close rather than a button, yet
                                         ' ChangesMade must still be True afterwards.
                                         oForm.Close()
                                     End Sub)
                        ElseIf TypeOf f Is F_Amount_Change Then
                            Dim oChange = DirectCast(f, F_Amount_Change)
                            Later(f, Sub()
                                         oChange.txtDescription.Text = "Raise"
                                         oChange.txtAmount.Text = "1,100.00"
                                         oChange.dtpStartDate.Value = oFrom
                                         ' NoEndDate is what makes the list show No end date as
                                         ' the ending.
                                         oChange.rdoNoEndDate.Checked = True
                                         oChange.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.True(oForm.ChangesMade)
        ' The start date uses the current culture's short date pattern, as the list shows it.
        Assert.Equal("Raise|" & oFrom.ToShortDateString & "|No end date|1,100.00", tRow)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey)
        Assert.Equal(1, oIncome.AmountChangeCount)
        Assert.Equal(1100D, oIncome.AmountChangeItem(0).Amount)
        ' .Date drops any time of day the saved start carries.
        Assert.Equal(oFrom, oIncome.AmountChangeItem(0).LifeSpan.StartDate.Date)
    End Sub

    <Fact>
    Public Sub EditingAFutureChangeOfAnHourlyIncomeAsksForTheNewHourlyRate()
        NewPlanWithMainWindow()
        Dim tKey As String = AddHourlyIncome("Shop", "20.00", Date.Today.AddDays(7))
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' The change is written straight into the incomes file, so the list form opens on a change
        ' that already exists.
        oIncomes.ItemByKey(tKey).AddAmountChange(New C_Income_Amount_Change With {.Description = "Raise", .Amount = 22D,
            .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, Date.Today.AddMonths(1))})
        oIncomes.Save()
        ' As cmnuLA_Income_FutureAmountChanges_Click opens it; Edit the change.
        Dim oForm As New F_Amount_Changes With {.ItemType = M_Enums.ProjectionItemType.Income, .ItemKey = tKey, .TypeOfIncome = M_Enums.IncomeType.Hourly}
        Dim tLabel As String = Nothing
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' picEdit opens F_Amount_Change for the existing change;
                                         ' that dialog is answered in the branch below before this
                                         ' Close runs.
                                         ClickOn(oForm.picEdit)
                                         oForm.Close()
                                     End Sub)
                        ElseIf TypeOf f Is F_Amount_Change Then
                            ' The label is read as soon as the dialog is shown; for an Hourly
                            ' income it must ask for a rate, not an amount.
                            tLabel = DirectCast(f, F_Amount_Change).lblAmount.Text
                            ' Cancel closes the dialog unchanged, so nothing is saved and no
                            ' message box follows.
                            f.DialogResult = DialogResult.Cancel
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Equal("New hourly rate", tLabel)
    End Sub

    <Fact>
    Public Sub WeeklyScheduleOfAnHourlyIncomeIsSavedForItsWeek()
        NewPlanWithMainWindow()
        Dim tKey As String = AddHourlyIncome("Shop", "20.00", Date.Today.AddDays(7))
        ' As cmnuLA_Income_WeeklyScheduleChanges_Click opens it.
        Dim oForm As New F_WeeklySchedule With {.IncomeKey = tKey, .IncomeName = "Shop"}
        ' Two weeks ahead lies after the income's first payday in seven days.
        Dim oWeek As Date = Date.Today.AddDays(14)
        Dim dShownMonday As Decimal
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ' Choosing the week loads the hours shown for it;
                                         ' Monday's value is read before it is overwritten.
                                         oForm.dtpWeekStartDate.Value = oWeek
                                         dShownMonday = oForm.nudRegularHours_Mon.Value
                                         oForm.nudRegularHours_Mon.Value = 4
                                         oForm.nudOvertime_Tue.Value = 2.5D
                                         oForm.btnDone.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.True(oForm.ChangesMade)
        ' With no schedule saved yet, the form showed 8 hours for Monday.
        Assert.Equal(8D, dShownMonday)
        Dim oSunday As New C_Date With {.BaseDate = oWeek}
        ' SwitchToDay gives the Sunday the week is filed under; its sort-date string is the key
        ' IndexOfIncomeAndWeek looks up.
        oSunday.SwitchToDay(DayOfWeek.Sunday, False)
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        Dim iIndex As Integer = oSchedules.IndexOfIncomeAndWeek(tKey, oSunday.SortDateString)
        Assert.True(iIndex > -1)
        Dim oHours = oSchedules.Item(iIndex).WeeksHours
        ' WeeksHours runs Sunday to Saturday: index 1 is Monday with the 4 typed, and index 2 is
        ' Tuesday, whose 2.5 overtime is checked next.
        Assert.Equal({0D, 4D, 8D, 8D, 8D, 8D, 0D}, oHours.Select(Function(h) h.RegularHours).ToArray())
        Assert.Equal(2.5D, oHours(2).OvertimeHours)
    End Sub

    <Fact>
    Public Sub WeeklyScheduleSavedAgainKeepsOneRecordAndLeavesOtherIncomesAlone()
        NewPlanWithMainWindow()
        Dim tOther As String = AddHourlyIncome("Shop", "20.00", Date.Today.AddDays(7))
        Threading.Thread.Sleep(1000)
        Dim tKey As String = AddHourlyIncome("Cafe", "15.00", Date.Today.AddDays(7))
        Dim oWeek As Date = Date.Today.AddDays(14)
        Dim oSunday As New C_Date With {.BaseDate = oWeek}
        oSunday.SwitchToDay(DayOfWeek.Sunday, False)
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' A record for the other income in the same week, 1 hour every day, must come through the
        ' save unchanged.
        oSchedules.Add(New C_WeeklySchedule With {.Key = "1", .IncomeKey = tOther, .WeekStartSortDate = oSunday.SortDateString,
                       .WeeksHours = Enumerable.Range(0, 7).Select(Function(d) New C_Weeks_Hours With {.RegularHours = 1D, .OvertimeMultiplier = 1D}).ToList()})
        oSchedules.Save()
        ' Save and enter another, then a second change to the same week, then Done.
        Dim oForm As New F_WeeklySchedule With {.IncomeKey = tKey, .IncomeName = "Cafe"}
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         oForm.dtpWeekStartDate.Value = oWeek
                                         oForm.nudRegularHours_Mon.Value = 4
                                         ' btnAgain saves this week and leaves the form open; the
                                         ' Tuesday change after it is for the same week, so the
                                         ' second save must update the one record rather than add
                                         ' another.
                                         oForm.btnAgain.PerformClick()
                                         oForm.nudRegularHours_Tue.Value = 6
                                         oForm.btnDone.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        oSchedules = New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' Assert.Single fails if the Cafe income ends up with two records.
        Dim oSaved As C_WeeklySchedule = Assert.Single(oSchedules.Items.Where(Function(s) s.IncomeKey = tKey))
        ' Monday's 4 from the first save and Tuesday's 6 from the second are both kept.
        Assert.Equal({0D, 4D, 6D, 8D, 8D, 8D, 0D}, oSaved.WeeksHours.Select(Function(h) h.RegularHours).ToArray())
        ' The Shop record still has 1 hour on every day.
        Assert.True(oSchedules.ItemByIncomeAndWeek(tOther, oSunday.SortDateString).WeeksHours.All(Function(h) h.RegularHours = 1D))
    End Sub

    ''' <summary>
    ''' Finds the first 15th on or after From that falls on a weekday, a month at a time; for
    ''' example, From on the 20th starts with next month's 15th, and if that is a Saturday the month
    ''' after is tried.
    ''' </summary>
    Private Shared Function NextWeekdayOn15th(ByVal From As Date) As Date
        Dim d As New Date(From.Year, From.Month, 15)
        If d < From Then d = d.AddMonths(1)
        While d.DayOfWeek = DayOfWeek.Saturday OrElse d.DayOfWeek = DayOfWeek.Sunday
            d = d.AddMonths(1)
        End While
        Return d
    End Function

    <Fact>
    Public Sub IncomeDepositGoesToTheRegisterAndItsPercentSaving()
        ' The main window sets up the ledgers the deposit is split into.
        NewPlanWithMainWindow()
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, Date.Today.AddDays(5))
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        ' A 10 percent saving tied to this income splits each deposit: 100 of 1,000 goes to the
        ' saving and 900 stays unallocated.
        Dim oSaving As New C_Saving With {.Name = "Rainy day", .IncomeKey = tKey, .TypeOfSavings = M_Enums.SavingsType.Percent, .Amount = 10, .Shown = True}
        oSaving.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, Date.Today.AddDays(-30), 1, Date.Today)
        oSavings.Add(oSaving, True)
        oSavings.Save()
        ' As cmnuLA_Income_EnterADeposit_Click fills it.
        Dim oForm As New F_Deposit With {.IncomeKey = tKey}
        ' Set before showing, as the menu handler does; the other fields are typed once the form
        ' is up.
        oForm.txtDescription.Text = "Pay"
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         oForm.txtAmount.Text = "1,000.00"
                                         oForm.dtpEntryDate.Value = Date.Today
                                         oForm.txtMemo.Text = "March pay"
                                         oForm.btnOK.PerformClick()
                                         ' A refused OK would leave the form open, so Cancel
                                         ' closes it and the test fails on its assertions instead
                                         ' of waiting.
                                         If oForm.Visible Then oForm.DialogResult = DialogResult.Cancel
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        ' Assert.Single also fails if a second message box, such as a validation error, appeared.
        Assert.StartsWith("Once entered, a deposit cannot be edited.", Assert.Single(Dialogs.Messages))
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' The deposit comes first, then one move for each share; the format 0.## drops trailing
        ' zeros, so 1000.00 reads as 1000.
        Assert.Equal({"Deposit: Pay|1000", "Move to Unallocated|900", "Move to Rainy day|100"},
                     oRegister.Items.Select(Function(r) r.Description & "|" & r.Amount.ToString("0.##")).ToArray())
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' The 900 moved to Unallocated is checked on the ledger whose parent key is
        ' strCUSHION_KEY.
        Assert.Equal(900D, oLedgers.ItemByParentKey(strCUSHION_KEY).CurrentBalance)
        Assert.Equal(100D, oLedgers.ItemByParentKey(oSaving.Key).CurrentBalance)
        ' The memo typed with the deposit must become an autocomplete entry.
        Assert.Contains("March pay", New C_Memos(gtApp_Memos_Path).AutoCompleteCollection.Cast(Of String)())
    End Sub

    ''' <summary>The rows F_Preview shows for an income, as "date amount".</summary>
    Private Shared Function PreviewRows(ByVal Key As String) As List(Of String)
        ' The preview is shown modeless and DoEvents lets its loading run before the list is read;
        ' subitem 1 holds the date and subitem 3 the amount, joined by one space so callers can
        ' split them.
        Dim oForm As New F_Preview With {.Key = Key, .TypeOfPreview = F_Preview.PreviewType.Income}
        oForm.Show()
        Application.DoEvents()
        Dim oRows As List(Of String) = oForm.lvwPreview.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text & " " & r.SubItems(3).Text).ToList()
        ' Also confirms the preview belongs to this income by the name it shows.
        Assert.Equal(New C_Incomes(gtApp_Incomes_Path).ItemByKey(Key).Name, oForm.lblName.Text)
        oForm.Close()
        Return oRows
    End Function

    <Fact>
    Public Sub PreviewShowsAYearOfPaydaysMovedByTheWeekendRule()
        NewPlanWithMainWindow()
        ' The first payday is a weekday 15th after today, so both incomes start on the same day
        ' with no weekend move.
        Dim oFirst As Date = NextWeekdayOn15th(Date.Today.AddDays(1))
        ' This income keeps the form's default weekend rule; the expectations built below move a
        ' Saturday 15th to Friday the 14th and a Sunday 15th to Friday the 13th.
        Dim tBefore As String = AddSalaryIncome("Before", "100.00", 15, oFirst)
        Threading.Thread.Sleep(1000)
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = "That day"
                                 oForm.rdoSalary.Checked = True
                                 oForm.txtNormalSalaryAmount.Text = "100.00"
                                 oForm.chk15th.Checked = True
                                 ' The rule is chosen by list index, so the enum value must equal
                                 ' its position in the list.
                                 oForm.cmbOccursOnWeekend.SelectedIndex = M_Enums.OnWeekendAction.ThatDay
                                 oForm.dtpStartDate.Value = oFirst
                             End Sub)
        Dim oExpectBefore As New List(Of String)
        Dim oExpectThatDay As New List(Of String)
        Dim oPayday As Date = oFirst
        ' The preview runs to the income end date of a 12-month projection, which bounds the
        ' expected paydays.
        Dim oEnd As Date = New C_Calculate_Projection_Dates(12).ProjectionDates.IncomeEndDate.BaseDate
        ' One payday a month from the first: a Saturday 15th is expected on the 14th for Before
        ' and on the 15th for That day.
        While oPayday <= oEnd
            Select Case oPayday.DayOfWeek
                Case DayOfWeek.Saturday : oExpectBefore.Add(oPayday.AddDays(-1).ToShortDateString & " 100.00")
                Case DayOfWeek.Sunday : oExpectBefore.Add(oPayday.AddDays(-2).ToShortDateString & " 100.00")
                Case Else : oExpectBefore.Add(oPayday.ToShortDateString & " 100.00")
            End Select
            oExpectThatDay.Add(oPayday.ToShortDateString & " 100.00")
            oPayday = oPayday.AddMonths(1)
        End While
        Assert.Equal(oExpectBefore, PreviewRows(tBefore))
        Assert.Equal(oExpectThatDay, PreviewRows(oForm.NewIncomeKey))
    End Sub

    <Fact>
    Public Sub PaycheckDelayedThreeBusinessDaysAfterAFortnightlyPeriod()
        NewPlanWithMainWindow()
        ' The first Friday strictly after today, since the form refuses a period end of today.
        Dim oPeriodEnd As Date = Date.Today.AddDays(1)
        While oPeriodEnd.DayOfWeek <> DayOfWeek.Friday
            oPeriodEnd = oPeriodEnd.AddDays(1)
        End While
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = "Contract"
                                 oForm.rdoSalary.Checked = True
                                 oForm.txtNormalSalaryAmount.Text = "500.00"
                                 oForm.cmbPayPeriods.SelectedIndex = 1
                                 ' Weekly periods every 2 weeks ending on Friday make a
                                 ' fortnightly pay period.
                                 oForm.nudWeeklyEveryNWeeks.Value = 2
                                 oForm.rdoWeeklyFriday.Checked = True
                                 oForm.rdoPaydaysAreDelayed.Checked = True
                                 ' Paydays come 3 business days after each period ends.
                                 oForm.nudPaycheckDelay.Value = 3
                                 oForm.rdoBusiness.Checked = True
                                 oForm.dtpStartDate.Value = oPeriodEnd
                             End Sub)
        Assert.Empty(Dialogs.Messages)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(oForm.NewIncomeKey)
        ' The 3 typed in is stored as -3.
        Assert.Equal(-3D, oIncome.PaycheckDelay)
        Dim oRows As List(Of String) = PreviewRows(oForm.NewIncomeKey)
        ' A year of fortnightly paydays gives about 26 rows; the range allows for where the
        ' projection's edges fall.
        Assert.InRange(oRows.Count, 25, 27)
        ' i counts fortnights: row 0 is 5 days after the first period end and row 1 is 19 days
        ' after.
        For i As Integer = 0 To oRows.Count - 1
            ' Friday + 3 workdays = the Wednesday after, every 14 days.
            Assert.Equal(oPeriodEnd.AddDays(5 + 14 * i).ToShortDateString & " 500.00", oRows(i))
        Next
    End Sub

    <Fact>
    Public Sub HourlyPayIsRateTimesScheduledHoursWithOvertime()
        NewPlanWithMainWindow()
        ' The first Friday strictly after today, even when today is a Friday.
        Dim oFriday As Date = Date.Today.AddDays(1)
        While oFriday.DayOfWeek <> DayOfWeek.Friday
            oFriday = oFriday.AddDays(1)
        End While
        Dim tKey As String = AddHourlyIncome("Shop", "20.00", oFriday)
        ' The week ending on the second payday: Monday 4 hours, Tuesday 2 hours overtime at 1.5.
        Dim oSunday As Date = oFriday.AddDays(2)
        ' Keyed by the Sunday two days after the first payday, so it is the week paid on the
        ' following Friday.
        Dim oSchedule As New C_WeeklySchedule With {.IncomeKey = tKey, .WeekStartSortDate = New C_DateProperties().SortDateString(oSunday)}
        ' Sunday (0) and Saturday (6) have no hours, Monday (1) has 4 and the other days 8, and
        ' Tuesday (2) adds 2 overtime hours at 1.5.
        oSchedule.WeeksHours = Enumerable.Range(0, 7).Select(Function(d) New C_Weeks_Hours With {
            .RegularHours = If(d = 0 OrElse d = 6, 0D, If(d = 1, 4D, 8D)),
            .OvertimeHours = If(d = 2, 2D, 0D), .OvertimeMultiplier = 1.5D}).ToList()
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        oSchedules.Add(oSchedule)
        oSchedules.Save()
        Dim oRows As List(Of String) = PreviewRows(tKey)
        ' A week with no schedule pays 800, which at 20.00 an hour is 40 hours.
        Assert.Equal(oFriday.ToShortDateString & " 800.00", oRows(0))
        ' The scheduled week is 4 + 8 × 4 = 36 regular hours, or 720, plus 2 overtime hours at
        ' 20.00 × 1.5 = 60, giving 780.
        Assert.Equal(oFriday.AddDays(7).ToShortDateString & " 780.00", oRows(1))
        ' The week after has no schedule again and goes back to 800.
        Assert.Equal(oFriday.AddDays(14).ToShortDateString & " 800.00", oRows(2))
    End Sub

    <Fact>
    Public Sub HourlyPayCountsTheHalfHoursOfTheUsualDays()
        NewPlanWithMainWindow()
        Dim oFriday As Date = Date.Today.AddDays(1)
        While oFriday.DayOfWeek <> DayOfWeek.Friday
            oFriday = oFriday.AddDays(1)
        End While
        Dim tKey As String = AddHourlyIncome("Shop", "20.00", oFriday)
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' HoursPerDay runs Sunday to Saturday, so the 7.5 is Monday.
        oIncomes.ItemByKey(tKey).HoursPerDay = {0D, 7.5D, 8D, 8D, 8D, 8D, 0D}
        oIncomes.Save()
        ' 20.00 an hour for 7.5 + 8 + 8 + 8 + 8 = 39.5 hours.
        Assert.Equal(oFriday.ToShortDateString & " 790.00", PreviewRows(tKey)(0))
    End Sub

    <Fact>
    Public Sub IncomeThatOccursNTimesProjectsOnlyThePaydaysItHasLeft()
        NewPlanWithMainWindow()
        Dim oFriday As Date = Date.Today.AddDays(1)
        While oFriday.DayOfWeek <> DayOfWeek.Friday
            oFriday = oFriday.AddDays(1)
        End While
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = "Contract"
                                 oForm.rdoSalary.Checked = True
                                 oForm.txtNormalSalaryAmount.Text = "500.00"
                                 oForm.cmbPayPeriods.SelectedIndex = 1
                                 oForm.rdoWeeklyFriday.Checked = True
                                 oForm.dtpStartDate.Value = oFriday
                             End Sub)
        Assert.Empty(Dialogs.Messages)
        ' Fourteen weekly paydays that began twelve weeks ago: only the ones still to come in the projection are shown.
        Dim oFirst As Date = oFriday.AddDays(-84)
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' The life span is rewritten in the file to begin 84 days (12 weeks) before the Friday and
        ' end after 14 paydays.
        oIncomes.ItemByKey(oForm.NewIncomeKey).LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, oFirst, 14)
        oIncomes.Save()
        ' The projection's income start date decides which of the 14 paydays are still shown.
        Dim oStart As Date = New C_Calculate_Projection_Dates(12).ProjectionDates.IncomeStartDate.BaseDate
        Dim oExpect As New List(Of String)
        ' Payday i is oFirst plus 7i days for i from 0 to 13: payday 12 is the Friday itself and
        ' 13 the week after, and earlier ones count only if on or after the projection start.
        For i As Integer = 0 To 13
            If oFirst.AddDays(7 * i) >= oStart Then oExpect.Add(oFirst.AddDays(7 * i).ToShortDateString & " 500.00")
        Next
        Assert.Equal(oExpect, PreviewRows(oForm.NewIncomeKey))
    End Sub

    <Fact>
    Public Sub AmountChangesApplyFromTheirStartForTheirNumberOfTimes()
        NewPlanWithMainWindow()
        Dim oFirst As Date = Date.Today.AddDays(1)
        Dim iDay As Integer = Math.Min(oFirst.Day, 28)
        oFirst = New Date(oFirst.Year, oFirst.Month, iDay)
        ' Tomorrow's day of the month is capped at 28 so it exists in every month; if tomorrow is
        ' the 30th the cap gives the 28th, which is already past, so the first payday moves to
        ' next month's 28th.
        If oFirst <= Date.Today Then oFirst = oFirst.AddMonths(1)
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", iDay, oFirst)
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As C_Income = oIncomes.ItemByKey(tKey)
        ' ThatDay keeps each payday on its day of the month, so the rows are one per month from
        ' the first payday.
        oIncome.OnWeekend = M_Enums.OnWeekendAction.ThatDay
        ' The bonus starts two months after the first payday and occurs 2 times, so the third and
        ' fourth rows show 1,500.
        oIncome.AddAmountChange(New C_Income_Amount_Change With {.Key = "1", .Description = "Bonus months", .Amount = 1500D,
                                .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, oFirst.AddMonths(2), 2, oFirst)})
        ' The raise starts six months after the first payday with no end, so the seventh row
        ' onward shows 1,100.
        oIncome.AddAmountChange(New C_Income_Amount_Change With {.Key = "2", .Description = "Raise", .Amount = 1100D,
                                .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, oFirst.AddMonths(6), 1, oFirst)})
        oIncomes.Save()
        ' Each row is the date and amount joined by one space, so the second part is the amount.
        Dim oAmounts As String() = PreviewRows(tKey).Select(Function(r) r.Split(" "c)(1)).ToArray()
        Assert.Equal({"1,000.00", "1,000.00", "1,500.00", "1,500.00", "1,000.00", "1,000.00", "1,100.00", "1,100.00"}, oAmounts.Take(8).ToArray())
    End Sub

    <Fact>
    Public Sub IncomeFormRefusesBadEntriesAndSavesNothing()
        ' Nothing valid is ever saved here, so no main window is set up.
        NewPlanFolder()
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        Dim tName As String = "Pay"
        Dim oStart As Date = Date.Today
        ' The lambda reads oForm, tName and oStart when it is called, so the second call uses the
        ' new form and the new values.
        Dim oCheck = Function() As DialogResult
                         Return RunIncomeForm(oForm, Sub()
                                                         oForm.txtName.Text = tName
                                                         oForm.rdoSalary.Checked = True
                                                         oForm.txtNormalSalaryAmount.Text = "100.00"
                                                         oForm.chk1st.Checked = True
                                                         oForm.dtpStartDate.Value = oStart
                                                     End Sub)
                     End Function
        ' A start of today is refused, so the form stays open until RunIncomeForm closes it with
        ' Cancel.
        Assert.Equal(DialogResult.Cancel, oCheck())
        Assert.Equal({"The next pay period end date must be after today"}, Dialogs.Messages)
        ' A form that refused once is replaced by a new one for the next case.
        oForm = New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        ' A name made only of spaces counts as no name.
        tName = "   "
        oStart = Date.Today.AddDays(3)
        Assert.Equal(DialogResult.Cancel, oCheck())
        Assert.Equal({"A Name is required"}, Dialogs.Messages)
        ' Neither refused entry wrote an income.
        Assert.Equal(0, New C_Incomes(gtApp_Incomes_Path).Count)
    End Sub

    <Fact>
    Public Sub EditingAnIncomeKeepsOnlyTheHolidaysLeftChecked()
        NewPlanFolder()
        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        For Each tName As String In {"New Year", "Midsummer"}
            ' Both holidays are saved first, so the income form lists New Year as item 0 and
            ' Midsummer as item 1.
            oHolidays.Add(New C_Holiday With {.Key = tName, .Name = tName, .Pattern = New C_YearlyPattern With {.SelectedMonth = 1, .NthValue = 1, .EveryYYears = 1}})
        Next
        oHolidays.Save()
        Dim oNew As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oNew, Sub()
                                oNew.txtName.Text = "Pay"
                                oNew.rdoSalary.Checked = True
                                oNew.txtNormalSalaryAmount.Text = "100.00"
                                oNew.chk1st.Checked = True
                                oNew.dtpStartDate.Value = Date.Today.AddDays(3)
                                oNew.clbHolidays.SetItemChecked(0, True)
                                oNew.clbHolidays.SetItemChecked(1, True)
                            End Sub)
        Dim oEdit As New F_Income With {.Mode = M_Enums.EventMode.EditEvent, .IncomeKey = oNew.NewIncomeKey}
        ' Unchecking item 0, New Year, must drop it from the saved list and keep only Midsummer.
        RunIncomeForm(oEdit, Sub() oEdit.clbHolidays.SetItemChecked(0, False))
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(oNew.NewIncomeKey)
        Assert.Equal({"Midsummer"}, oIncome.Holidays)
    End Sub

    <Fact>
    Public Sub ReorderAndIncludeIncomes()
        NewPlanFolder()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        For Each tName As String In {"A", "B", "C"}
            ' Unpredictable incomes with a blank pattern need no pay dates, so they can be written
            ' directly.
            oIncomes.Add(New C_Income With {.Key = tName, .Name = tName, .TypeOfPattern = M_Enums.PatternType.Unpredictable, .Pattern = New C_BlankPattern})
        Next
        oIncomes.Save()
        ' As ReorderIncome opens it: move C up, exclude B (double-click), then all included but B again.
        Dim oForm As New F_Income_Reorder
        RunDialogs(Sub() oForm.ShowDialog(),
                   Sub(f)
                       If f Is oForm Then
                           Later(f, Sub()
                                        ' The third row, C, is selected and moved up one place,
                                        ' giving A, C, B.
                                        oForm.lvwIncomes.Items(2).Selected = True
                                        ClickOn(oForm.picUp)
                                        ' The selection is cleared so the double-click acts on B
                                        ' alone.
                                        oForm.lvwIncomes.SelectedItems.Clear()
                                        oForm.lvwIncomes.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "B").Selected = True
                                        ' OnDoubleClick is protected, so it is called through
                                        ' reflection, as ClickOn does for OnClick; on this list it
                                        ' marks B as not included.
                                        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oForm.lvwIncomes, {EventArgs.Empty})
                                        oForm.btnOK.PerformClick()
                                    End Sub)
                       Else
                           Dialogs.Accept(f)
                       End If
                   End Sub)
        Assert.True(oForm.ChangesMade)
        Dim oSaved As New C_Incomes(gtApp_Incomes_Path)
        Assert.Equal({"A", "C", "B"}, oSaved.Items.Select(Function(i) i.Name).ToArray())
        ' Shown follows the saved order A, C, B: only B was excluded.
        Assert.Equal({True, True, False}, oSaved.Items.Select(Function(i) i.Shown).ToArray())
    End Sub

    <Fact>
    Public Sub ReorderOKSavesWithoutAskingToSave()
        NewPlanFolder()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        For Each tName As String In {"A", "B"}
            oIncomes.Add(New C_Income With {.Key = tName, .Name = tName, .TypeOfPattern = M_Enums.PatternType.Unpredictable, .Pattern = New C_BlankPattern})
        Next
        oIncomes.Save()
        ' As ReorderIncome opens it: move B up and press OK; a "Save changes?" would get No.
        Dim oForm As New F_Income_Reorder
        RunDialogs(Sub() oForm.ShowDialog(),
                   Sub(f)
                       If f Is oForm Then
                           Later(f, Sub()
                                        ' The second row, B, moves above A.
                                        oForm.lvwIncomes.Items(1).Selected = True
                                        ClickOn(oForm.picUp)
                                        oForm.btnOK.PerformClick()
                                    End Sub)
                       Else
                           ' A question such as Save changes? is answered No, so the new order
                           ' passes below only if OK saved it itself.
                           Dialogs.Click(f, "No", "&No")
                       End If
                   End Sub)
        ' No message box appeared at all.
        Assert.Empty(Dialogs.Messages)
        Assert.Equal({"B", "A"}, New C_Incomes(gtApp_Incomes_Path).Items.Select(Function(i) i.Name).ToArray())
    End Sub

    <Fact>
    Public Sub DeletingAnHourlyIncomeDropsItsWeeklySchedules()
        NewPlanFolder()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oHourly As New C_Income With {.Key = "1", .Name = "Shop", .TypeOfIncome = M_Enums.IncomeType.Hourly, .Pattern = New C_BlankPattern}
        ' Two hourly incomes each get a schedule for the same week; only the deleted income's
        ' schedule must go.
        Dim oOther As New C_Income With {.Key = "2", .Name = "Other", .TypeOfIncome = M_Enums.IncomeType.Hourly, .Pattern = New C_BlankPattern}
        oIncomes.Add(oHourly)
        oIncomes.Add(oOther)
        oIncomes.Save()
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        oSchedules.Add(New C_WeeklySchedule With {.IncomeKey = oHourly.Key, .WeekStartSortDate = "20300106"})
        oSchedules.Add(New C_WeeklySchedule With {.IncomeKey = oOther.Key, .WeekStartSortDate = "20300106"})
        oSchedules.Save()
        ' What DeleteIncome does once the user is serious.
        oIncomes = New C_Incomes(gtApp_Incomes_Path)
        ' RemoveByKey and Save on the incomes alone must drop that income's schedules; the
        ' schedules file is read fresh afterwards to check.
        oIncomes.RemoveByKey(oHourly.Key)
        oIncomes.Save()
        Assert.Equal({"Other"}, New C_Incomes(gtApp_Incomes_Path).Items.Select(Function(i) i.Name).ToArray())
        Dim oLeft As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' -1 means no record is left for that income and week.
        Assert.Equal(-1, oLeft.IndexOfIncomeAndWeek(oHourly.Key, "20300106"))
        Assert.True(oLeft.IndexOfIncomeAndWeek(oOther.Key, "20300106") > -1)
    End Sub

    <Fact>
    Public Sub NetHourlyRateCalculatorFillsTheHourlyIncome()
        NewPlanFolder()
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        Dim oFriday As Date = Date.Today.AddDays(1)
        While oFriday.DayOfWeek <> DayOfWeek.Friday
            oFriday = oFriday.AddDays(1)
        End While
        ' Collects the rate the calculator showed, then the rate in the income form after the
        ' calculator closed.
        Dim tShown As New List(Of String)
        RunDialogs(Sub() oForm.ShowDialog(),
                   Sub(f)
                       If f Is oForm Then
                           Later(f, Sub()
                                        oForm.txtName.Text = "Shop"
                                        oForm.rdoHourly.Checked = True
                                        oForm.cmbPayPeriods.SelectedIndex = 1
                                        oForm.rdoWeeklyFriday.Checked = True
                                        oForm.dtpStartDate.Value = oFriday
                                        ' picCalcNet opens F_Calculate_Net modally; when ClickOn
                                        ' returns, the rate it computed is in txtNetHourlyRate.
                                        ClickOn(oForm.picCalcNet)
                                        tShown.Add(oForm.txtNetHourlyRate.Text)
                                        oForm.btnDone.PerformClick()
                                    End Sub)
                       ElseIf TypeOf f Is F_Calculate_Net Then
                           Dim oCalc = DirectCast(f, F_Calculate_Net)
                           Later(f, Sub()
                                        ' Gross rate less a percent of deductions, then a paycheck over its hours.
                                        oCalc.rdoGrossHourlyRate.Checked = True
                                        oCalc.txtGrossHourlyRate.Text = "25.00"
                                        oCalc.txtDeductionsPercent.Text = "20"
                                        ' 25.00 gross less 20 percent deductions shows 20.00 net.
                                        tShown.Add(oCalc.txtNetHourlyRate.Text)
                                        oCalc.rdoPaycheckAmount.Checked = True
                                        oCalc.txtPaycheckAmount.Text = "750.00"
                                        ' A 750.00 paycheck over 40 hours is 18.75 an hour, the
                                        ' rate OK hands back.
                                        oCalc.txtHours.Text = "40"
                                        oCalc.btnOK.PerformClick()
                                    End Sub)
                       Else
                           Dialogs.Accept(f)
                       End If
                   End Sub)
        Assert.Empty(Dialogs.Messages)
        ' 20.00 came from the gross-rate method; 18.75 came from the method chosen when OK was
        ' pressed.
        Assert.Equal({"20.00", "18.75"}, tShown)
        ' For an hourly income NormalAmount holds the net hourly rate.
        Assert.Equal(18.75D, New C_Incomes(gtApp_Incomes_Path).ItemByKey(oForm.NewIncomeKey).NormalAmount)
    End Sub

    <Fact>
    Public Sub AmountChangesCannotShareAStartDate()
        NewPlanFolder()
        ' Only the incomes file is involved, so no main window is set up.
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, Date.Today.AddDays(5))
        Dim oFrom As Date = Date.Today.AddMonths(2)
        ' Two changes share one start date: the first is saved and the second must be refused.
        For Each tAmount As String In {"1,100.00", "1,200.00"}
            ' Each attempt gets its own new form.
            Dim oChange As New F_Amount_Change With {.ItemType = M_Enums.ProjectionItemType.Income, .Mode = M_Enums.EventMode.NewEvent, .ItemKey = tKey}
            RunDialogs(Sub() oChange.ShowDialog(),
                       Sub(f)
                           If f Is oChange Then
                               Later(f, Sub()
                                            oChange.txtAmount.Text = tAmount
                                            oChange.dtpStartDate.Value = oFrom
                                            oChange.btnOK.PerformClick()
                                            ' Refused: leave without saving.
                                            If oChange.Visible Then
                                                ' A refused OK leaves the form open. Cancel is
                                                ' pressed from a further Later so that any
                                                ' Information Changed question it raises is seen by
                                                ' the timer and answered.
                                                Later(f, Sub() Dialogs.Click(oChange, "Cancel"))
                                            End If
                                        End Sub)
                           ElseIf f.Text = "Information Changed" Then
                               ' A window titled Information Changed is answered No, so the
                               ' refused entry is not saved.
                               Dialogs.Click(f, "No", "&No")
                           Else
                               Dialogs.Accept(f)
                           End If
                       End Sub)
        Next
        ' Run clears Messages at its start, so after the loop only the second attempt's messages
        ' remain, and its first is the refusal.
        Assert.Equal("Another amount change already starts on " & oFrom.ToShortDateString, Dialogs.Messages.First())
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey)
        ' Only the first change, 1,100, was saved.
        Assert.Equal({1100D}, oIncome.AmountChangeItems.Select(Function(c) c.Amount))
    End Sub

    <Fact>
    Public Sub ExpectedReceiptMustBeAfterTodayAndAboveZero()
        NewPlanFolder()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        oIncomes.Add(New C_Income With {.Key = "1", .Name = "Side jobs", .TypeOfPattern = M_Enums.PatternType.Unpredictable, .Pattern = New C_BlankPattern})
        oIncomes.Save()
        Dim oMessages As New List(Of String)
        ' A receipt due today with a valid amount, then one due in three days with a zero amount;
        ' each must be refused with its own message.
        For Each oCase In {Tuple.Create(Date.Today, "250.00"), Tuple.Create(Date.Today.AddDays(3), "0.00")}
            Dim oReceipt As New F_Income_Unpredictable_Expected_Receipt With {.Mode = M_Enums.EventMode.NewEvent, .IncomeKey = "1"}
            RunDialogs(Sub() oReceipt.ShowDialog(),
                       Sub(f)
                           If f Is oReceipt Then
                               Later(f, Sub()
                                            oReceipt.dtpStart.Value = oCase.Item1
                                            oReceipt.txtAmount.Text = oCase.Item2
                                            oReceipt.btnOK.PerformClick()
                                            ' If OK was refused, Cancel is pressed from a further
                                            ' Later so the question it may raise is answered No.
                                            If oReceipt.Visible Then Later(f, Sub() Dialogs.Click(oReceipt, "Cancel"))
                                        End Sub)
                           ElseIf f.Text = "Information Changed" Then
                               Dialogs.Click(f, "No", "&No")
                           Else
                               Dialogs.Accept(f)
                           End If
                       End Sub)
            ' Taken right after each run, because the next Run clears Messages.
            oMessages.Add(Dialogs.Messages.First())
        Next
        Assert.Equal({"The Date must be after today", "The Amount must be more than zero"}, oMessages)
        ' Neither refused receipt was saved.
        Assert.Empty(New C_Incomes(gtApp_Incomes_Path).ItemByKey("1").UnpredictableIncomes)
    End Sub

End Class
