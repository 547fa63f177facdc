Public Class IncomeTests

    ''' <summary>Raises a control's Click as a user's click does (picture boxes have no PerformClick).</summary>
    Private Shared Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs Action once the current timer tick is over: a dialog it opens is then answered too (Mono does not re-enter a busy timer).</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal Action As Action)
        f.BeginInvoke(Sub()
                          Try
                              Action()
                          Catch ex As Exception
                              moFailure = ex
                              f.DialogResult = DialogResult.Cancel
                              If f.Visible Then f.Hide()
                          End Try
                      End Sub)
    End Sub

    ''' <summary>An exception thrown while a dialog was worked: NoFailure throws it on.</summary>
    Private Shared moFailure As Exception

    ''' <summary>Dialogs.Run, then any exception a dialog met is thrown on.</summary>
    Private Shared Sub RunDialogs(ByVal Job As Action, ByVal Respond As Action(Of Form))
        Dialogs.Run(Job, Respond)
        NoFailure()
    End Sub

    Private Shared Sub NoFailure()
        Dim ex As Exception = moFailure
        moFailure = Nothing
        If ex IsNot Nothing Then Throw New Exception("Failed inside a dialog", ex)
    End Sub

    ''' <summary>Opens F_Income as the main window does, lets Fill set it up, clicks Done; message boxes get OK.</summary>
    Private Shared Function RunIncomeForm(ByVal oForm As F_Income, ByVal Fill As Action) As DialogResult
        Dim oResult As DialogResult
        RunDialogs(Sub() oResult = oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(oForm, Sub()
                                             Fill()
                                             oForm.btnDone.PerformClick()
                                             If oForm.Visible Then oForm.DialogResult = DialogResult.Cancel
                                         End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Return oResult
    End Function

    Private Shared Function AddHourlyIncome(ByVal Name As String, ByVal Rate As String, ByVal FirstPayday As Date) As String
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = Name
                                 oForm.rdoHourly.Checked = True
                                 oForm.txtNetHourlyRate.Text = Rate
                                 oForm.cmbPayPeriods.SelectedIndex = 1
                                 oForm.Controls.Find("rdoWeekly" & FirstPayday.DayOfWeek.ToString(), True).OfType(Of RadioButton)().First().Checked = True
                                 oForm.dtpStartDate.Value = FirstPayday
                             End Sub)
        Return oForm.NewIncomeKey
    End Function

    ''' <summary>A new plan as the first start makes it (Primary, its ledgers), with a main window that is never shown.</summary>
    Private Shared Function NewPlanWithMainWindow() As F_MDIMain
        NewPlanFolder()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        moF_MDIMain = New F_MDIMain
        moF_MDIMain.InitializeDataSet()
        Return moF_MDIMain
    End Function

    Private Shared Function AddSalaryIncome(ByVal Name As String, ByVal Amount As String, ByVal Day As Integer, ByVal FirstPayday As Date) As String
        Dim oForm As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oForm, Sub()
                                 oForm.txtName.Text = Name
                                 oForm.rdoSalary.Checked = True
                                 oForm.txtNormalSalaryAmount.Text = Amount
                                 oForm.grpMonthlyDaysPayPeriods.Controls.OfType(Of CheckBox)().OrderBy(Function(c) c.TabIndex).ElementAt(Day - 1).Checked = True
                                 oForm.dtpStartDate.Value = FirstPayday
                             End Sub)
        Return oForm.NewIncomeKey
    End Function

    <Fact>
    Public Sub AddThenEditAndExcludeASalaryIncome()
        NewPlanFolder()
        Dim oStart As Date = Date.Today.AddDays(10)
        Dim oNew As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        Assert.Equal(DialogResult.OK, RunIncomeForm(oNew, Sub()
                                                              oNew.txtName.Text = "Pay"
                                                              oNew.rdoSalary.Checked = True
                                                              oNew.txtNormalSalaryAmount.Text = "1,234.50"
                                                              oNew.chk15th.Checked = True
                                                              oNew.dtpStartDate.Value = oStart
                                                          End Sub))
        Assert.Empty(Dialogs.Messages)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(oNew.NewIncomeKey)
        Assert.Equal("Pay", oIncome.Name)
        Assert.Equal(1234.5D, oIncome.NormalAmount)
        Assert.Equal(M_Enums.PatternType.Monthly, oIncome.TypeOfPattern)
        Assert.Equal(15, oIncome.MonthlyPattern.NthValue(0))
        Assert.Equal(oStart, oIncome.LifeSpan.StartDate.Date)

        ' Edit (as EditRegularIncome): the form shows what was saved; a new amount and "not included" are saved.
        Dim oEdit As New F_Income With {.Mode = M_Enums.EventMode.EditEvent, .IncomeKey = oNew.NewIncomeKey}
        Dim tShownAmount As String = Nothing
        Assert.Equal(DialogResult.OK, RunIncomeForm(oEdit, Sub()
                                                               tShownAmount = oEdit.txtNormalSalaryAmount.Text
                                                               Assert.True(oEdit.chk15th.Checked)
                                                               oEdit.txtNormalSalaryAmount.Text = "1,300.00"
                                                               oEdit.chkShown.Checked = False
                                                           End Sub))
        Assert.Contains("1,234.50", tShownAmount)
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Assert.Equal(1, oIncomes.Count)
        Assert.Equal(1300D, oIncomes.Item(0).NormalAmount)
        Assert.False(oIncomes.Item(0).Shown)
        Assert.Equal("Pay (Not included)", oIncomes.Item(0).GetNameWithStatus())
    End Sub


    <Fact>
    Public Sub UnpredictableIncomeGetsAnExpectedReceipt()
        NewPlanWithMainWindow()
        Dim oNew As New F_Income With {.Mode = M_Enums.EventMode.NewEvent}
        RunIncomeForm(oNew, Sub()
                                oNew.txtName.Text = "Side jobs"
                                oNew.rdoAmountIsUnpredictable.Checked = True
                            End Sub)
        Dim tKey As String = oNew.NewIncomeKey
        Assert.Equal(M_Enums.PatternType.Unpredictable, New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey).TypeOfPattern)

        ' As EditUnpredictableIncome opens it; New adds an expected receipt.
        Dim oForm As New F_Income_Unpredictable With {.Mode = M_Enums.EventMode.EditEvent, .CallingForm = moF_MDIMain, .IncomeKey = tKey}
        Dim oDue As Date = Date.Today.AddDays(20)
        Dim iRows As Integer
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ClickOn(oForm.picNew)
                                         iRows = oForm.lvwIncomes.Items.Count
                                         oForm.btnOK.PerformClick()
                                     End Sub)
                        ElseIf TypeOf f Is F_Income_Unpredictable_Expected_Receipt Then
                            Dim oReceipt = DirectCast(f, F_Income_Unpredictable_Expected_Receipt)
                            Later(f, Sub()
                                         oReceipt.dtpStart.Value = oDue
                                         oReceipt.txtDescription.Text = "Garden work"
                                         oReceipt.txtAmount.Text = "250.00"
                                         oReceipt.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.Equal(1, iRows)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey)
        Assert.Equal(1, oIncome.UnpredictableIncomes.Count)
        Assert.Equal(oDue, oIncome.UnpredictableIncome(0).DueDate)
        Assert.Equal("Garden work", oIncome.UnpredictableIncome(0).Description)
        Assert.Equal(250D, oIncome.UnpredictableIncome(0).Amount)
    End Sub

    <Fact>
    Public Sub FutureAmountChangeOfAnIncomeIsSavedAndListed()
        NewPlanWithMainWindow()
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, Date.Today.AddDays(5))
        ' As cmnuLA_Income_FutureAmountChanges_Click opens it.
        Dim oForm As New F_Amount_Changes With {.ItemType = M_Enums.ProjectionItemType.Income, .ItemKey = tKey, .TypeOfIncome = M_Enums.IncomeType.Paycheck}
        Dim oFrom As Date = Date.Today.AddMonths(3)
        Dim tRow As String = Nothing
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         ClickOn(oForm.picNew)
                                         tRow = String.Join("|", oForm.lvwChanges.Items.Cast(Of ListViewItem)().SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(si) si.Text)))
                                         oForm.Close()
                                     End Sub)
                        ElseIf TypeOf f Is F_Amount_Change Then
                            Dim oChange = DirectCast(f, F_Amount_Change)
                            Later(f, Sub()
                                         oChange.txtDescription.Text = "Raise"
                                         oChange.txtAmount.Text = "1,100.00"
                                         oChange.dtpStartDate.Value = oFrom
                                         oChange.rdoNoEndDate.Checked = True
                                         oChange.btnOK.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.True(oForm.ChangesMade)
        Assert.Equal("Raise|" & oFrom.ToShortDateString & "|No end date|1,100.00", tRow)
        Dim oIncome As C_Income = New C_Incomes(gtApp_Incomes_Path).ItemByKey(tKey)
        Assert.Equal(1, oIncome.AmountChangeCount)
        Assert.Equal(1100D, oIncome.AmountChangeItem(0).Amount)
        Assert.Equal(oFrom, oIncome.AmountChangeItem(0).LifeSpan.StartDate.Date)
    End Sub

    <Fact>
    Public Sub WeeklyScheduleOfAnHourlyIncomeIsSavedForItsWeek()
        NewPlanWithMainWindow()
        Dim tKey As String = AddHourlyIncome("Shop", "20.00", Date.Today.AddDays(7))
        ' As cmnuLA_Income_WeeklyScheduleChanges_Click opens it.
        Dim oForm As New F_WeeklySchedule With {.IncomeKey = tKey, .IncomeName = "Shop"}
        Dim oWeek As Date = Date.Today.AddDays(14)
        Dim dShownMonday As Decimal
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         oForm.dtpWeekStartDate.Value = oWeek
                                         dShownMonday = oForm.nudRegularHours_Mon.Value
                                         oForm.nudRegularHours_Mon.Value = 4
                                         oForm.nudOvertime_Tue.Value = 2
                                         oForm.btnDone.PerformClick()
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Assert.True(oForm.ChangesMade)
        Assert.Equal(8D, dShownMonday)
        Dim oSunday As New C_Date With {.BaseDate = oWeek}
        oSunday.SwitchToDay(DayOfWeek.Sunday, False)
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        Dim iIndex As Integer = oSchedules.IndexOfIncomeAndWeek(tKey, oSunday.SortDateString)
        Assert.True(iIndex > -1)
        Dim oHours = oSchedules.Item(iIndex).WeeksHours
        Assert.Equal({0D, 4D, 8D, 8D, 8D, 8D, 0D}, oHours.Select(Function(h) h.RegularHours).ToArray())
        Assert.Equal(2D, oHours(2).OvertimeHours)
    End Sub

    <Fact>
    Public Sub PreviewListsTwelveMonthsOfPaydays()
        NewPlanWithMainWindow()
        Dim oFirst As Date = NextWeekdayOn15th(Date.Today.AddDays(1))
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, oFirst)
        ' As cmnuLA_Income_Preview_Click opens it.
        Dim oForm As New F_Preview With {.Key = tKey, .TypeOfPreview = F_Preview.PreviewType.Income}
        oForm.Show()
        Application.DoEvents()
        Dim oRows = oForm.lvwPreview.Items.Cast(Of ListViewItem)().ToList()
        Dim tName As String = oForm.lblName.Text
        oForm.Close()
        Assert.Equal("Pay", tName)
        Assert.InRange(oRows.Count, 11, 13)
        Assert.Equal(oFirst.ToShortDateString, oRows(0).SubItems(1).Text)
        Assert.All(oRows, Sub(r) Assert.Equal("1,000.00", r.SubItems(3).Text))
    End Sub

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
        NewPlanWithMainWindow()
        Dim tKey As String = AddSalaryIncome("Pay", "1,000.00", 15, Date.Today.AddDays(5))
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oSaving As New C_Saving With {.Name = "Rainy day", .IncomeKey = tKey, .TypeOfSavings = M_Enums.SavingsType.Percent, .Amount = 10, .Shown = True}
        oSaving.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, Date.Today.AddDays(-30), 1, Date.Today)
        oSavings.Add(oSaving, True)
        oSavings.Save()
        ' As cmnuLA_Income_EnterADeposit_Click fills it.
        Dim oForm As New F_Deposit With {.IncomeKey = tKey}
        oForm.txtDescription.Text = "Pay"
        RunDialogs(Sub() oForm.ShowDialog(),
                    Sub(f)
                        If f Is oForm Then
                            Later(f, Sub()
                                         oForm.txtAmount.Text = "1,000.00"
                                         oForm.dtpEntryDate.Value = Date.Today
                                         oForm.txtMemo.Text = "March pay"
                                         oForm.btnOK.PerformClick()
                                         If oForm.Visible Then oForm.DialogResult = DialogResult.Cancel
                                     End Sub)
                        Else
                            Dialogs.Accept(f)
                        End If
                    End Sub)
        Assert.Empty(Dialogs.Messages)
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Assert.Equal({"Deposit: Pay|1000", "Move to Unallocated|900", "Move to Rainy day|100"},
                     oRegister.Items.Select(Function(r) r.Description & "|" & r.Amount.ToString("0.##")).ToArray())
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Assert.Equal(900D, oLedgers.ItemByParentKey(strCUSHION_KEY).CurrentBalance)
        Assert.Equal(100D, oLedgers.ItemByParentKey(oSaving.Key).CurrentBalance)
        Assert.Contains("March pay", New C_Memos(gtApp_Memos_Path).AutoCompleteCollection.Cast(Of String)())
    End Sub

End Class
