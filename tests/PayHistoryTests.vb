''' <summary>
''' Drives the main window and its dialogs end to end: paying a projection column and reading the
''' three history views, the net-worth and debt-to-income pages, contacts and calculator links, the
''' calculators, the debt payoff and snowball planners, and deleting old information. Each test
''' calls NewPlanAndMain first, then writes data through the collection classes on the gtApp_ paths,
''' works menus and buttons, and checks both the controls and the files reloaded from disk.
''' Dialogs.Run opens forms and hands each one to a handler. Helpers such as PayTheFirstColumn,
''' Look, AddRow, Calculate and SnowballSchedule reduce a run of dialogs to one value. The helpers
''' rely on the paths and the moF_MDIMain global that NewPlanAndMain leaves set.
''' </summary>
Public Class PayHistoryTests

    ''' <summary>A plan as the first start leaves it, and a main window built (not shown) over it.</summary>
    Private Function NewPlanAndMain() As F_MDIMain
        NewPlanFolder()
        ' The data-set list is written before the window is built, so that ShowDataSet below can
        ' find the plan under the name "Primary" and key "1", stored at the common path.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        oDataSets.Save()
        ' Cleared before the main window exists, so the window is built with the nag screen
        ' already switched off.
        LocalINIValues.ShowBackupNagScreen = False
        Dim oMain As New F_MDIMain
        ' The jobs grey the main window out (C_GreyOutForm), which makes its handle; its HandleCreated
        ' is the start (paths, licence) these tests stand behind, so this window goes without it.
        GetType(Control).GetEvent("HandleCreated").RemoveEventHandler(oMain,
            [Delegate].CreateDelegate(GetType(EventHandler), oMain, "F_MDIMain_HandleCreated"))
        ' The global is set before the calls below, so code that reaches the main window through
        ' it finds this instance.
        moF_MDIMain = oMain
        ' Order matters here: the data set is initialised, then shown by name (the empty second
        ' argument is passed as is), and only then is the projection status set from the loaded
        ' plan.
        oMain.InitializeDataSet()
        oMain.ShowDataSet("Primary", "")
        oMain.SetProjectionStatus()
        Return oMain
    End Function

    ''' <summary>The date of the projection's first column, the period Pay Bills pays.</summary>
    Private Function FirstColumn(ByVal oMain As F_MDIMain) As Date
        ' The panel is shown first so the projection list has its columns. Column 0 is not a date;
        ' column 1's header text is parsed in the current culture.
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Projection)
        Return Convert.ToDateTime(oMain.lvwProjection_Projection.Columns(1).Text)
    End Function

    ''' <summary>A bill due on Day of every month, stored as F_Bill stores it.</summary>
    Private Function AddMonthlyBill(ByVal Name As String, ByVal Amount As Decimal, ByVal Day As Integer, ByVal HowPaid As M_Enums.HowPaid) As String
        ' NthDay with a single value and EveryNMonths of 1 makes the bill fall due on Day in every
        ' month. Passing FirstColumn(...).Day makes it due in the first column's period.
        Dim oPattern As New C_MonthlyPattern With {.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay, .NthValue = {Day},
            .MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths, .EveryMMonths = 1}
        Dim oBill As New C_Bill With {.Name = Name, .NormalAmount = Amount, .HowIsPaid = HowPaid, .Active = True,
            .PaymentStyle = M_Enums.BillPaymentStyle.SameAmount,
            .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, goCurrentDate.BaseDate.AddMonths(-2))}
        oBill.MonthlyPattern = oPattern
        ' A bill needs an outgo category. "Home" is created only when none exist, so a second bill
        ' reuses the same first category. The history tests later show that name.
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        If oCategories.Items.Count = 0 Then
            oCategories.Add(New C_Outgo_Category With {.Name = "Home"})
            oCategories.Save()
        End If
        oBill.OutgoCategoryKey = oCategories.Items(0).Key
        ' Each call loads the bills file afresh, adds one bill and saves, so bills from earlier
        ' calls stay in the file.
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        oBills.Add(oBill, True)
        oBills.Save()
        ' The key is read after Add, which is the point where the collection holds the bill.
        Return oBill.Key
    End Function

    ''' <summary>Pays the bills of the first column as a user does: every row ticked, a check number given, Done, Yes.</summary>
    ''' <summary>The bills charged to a card, as F_Credit_Card_Payments had them after the last PayTheFirstColumn.</summary>
    Private moCardPayments As New List(Of C_Pay_Bills_Credit_Card)

    ''' <summary>
    ''' Returns the number of rows Pay Bills listed, or -1 if the Pay Bills form never appeared.
    ''' </summary>
    Private Function PayTheFirstColumn(ByVal oMain As F_MDIMain) As Integer
        Dim iRows As Integer = -1
        ' Every form opened by the menu click, and each one opened after it, reaches this one
        ' handler. The branches tell the forms apart by type.
        Dialogs.Run(Sub() oMain.mnuProjection_Budget_PayBills_For.PerformClick(),
            Sub(f)
                If TypeOf f Is F_Pay_Bills Then
                    Dim oPay As F_Pay_Bills = DirectCast(f, F_Pay_Bills)
                    ' The rows are counted and ticked inside Later. Pressing OK then starts the
                    ' follow-up dialogs handled by the other branches.
                    Later(f, Sub()
                                 iRows = oPay.lvwPayments.Items.Count
                                 For Each oRow As ListViewItem In oPay.lvwPayments.Items
                                     oRow.Checked = True
                                 Next
                                 ' Done: after this the card, card-payments, check-number and
                                 ' confirmation dialogs arrive in turn at this handler.
                                 oPay.btnOK.PerformClick()
                             End Sub)
                ElseIf TypeOf f Is F_Select_Credit_Card Then
                    ' OK is pressed on the preselected card. The one test that reaches this branch
                    ' has only one card.
                    Dialogs.Click(f, "OK")
                ElseIf TypeOf f Is F_Credit_Card_Payments Then
                    ' Bills charged to a card are listed for this window while it is open.
                    moCardPayments = New C_Pay_Bills_Credit_Cards(gtApp_Pay_Bills_CC_Path).Items
                    f.Close()
                ElseIf TypeOf f Is F_Enter_Check_Number Then
                    ' The check number that the first test expects on the Water entry in the
                    ' register.
                    DirectCast(f, F_Enter_Check_Number).txtCheckNumber.Text = "1001"
                    Dialogs.Click(f, "OK")
                Else
                    ' Any other form, such as the Yes confirmation or a message box, is accepted.
                    Dialogs.Accept(f)
                End If
            End Sub)

        Return iRows
    End Function

    ''' <summary>Opens a form from the main window and reads it (Read) once it is shown, then closes it.</summary>
    Private Sub Look(ByVal Open As Action, ByVal Read As Action(Of Form))
        ' Forms are told apart by type name here, so a message box opened along the way is
        ' accepted and never passed to Read.
        Dialogs.Run(Open, Sub(f)
                              If f.GetType().Name = "MessageBoxForm" Then
                                  Dialogs.Accept(f)
                              Else
                                  Read(f)
                                  ' Closing after Read ends the dialog so that Dialogs.Run can
                                  ' return.
                                  f.Close()
                              End If
                          End Sub)
    End Sub

    ''' <summary>
    ''' One string per item: the item text and every subitem, each trimmed and joined with "|". For
    ''' example, an item "Home" with an empty second cell gives "Home|".
    ''' </summary>
    Private Function Rows(ByVal List As ListView) As List(Of String)
        Return List.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text.Trim()))).ToList()
    End Function

    <Fact>
    Public Sub PayBillsPostsEachBillToTheRegisterAndMovesThePlanOn()
        ' Three bills, all due on the first column's day, one for each way of paying, so one pass
        ' of Pay Bills covers the online, check and card paths.
        Dim oMain As F_MDIMain = NewPlanAndMain()
        Dim dDue As Date = FirstColumn(oMain)
        AddMonthlyBill("Rent", 700D, dDue.Day, M_Enums.HowPaid.Online)
        AddMonthlyBill("Water", 40D, dDue.Day, M_Enums.HowPaid.Check)
        AddMonthlyBill("Phone", 60D, dDue.Day, M_Enums.HowPaid.CreditCard)
        ' Pay Bills needs a card to charge the Phone bill to. The closing day of 5 and due day of
        ' 28 only make the card a valid one.
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As New C_Credit_Card With {.CardName = "Visa", .Active = True, .StatementClosingDay = 5, .PaymentDueDay = 28}
        oCards.Add(oCard, True)
        oCards.Save()
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Projection)
        ' The header is captured before paying, because paying moves the first column on. The last
        ' assertion compares against this value.
        Dim sPeriod As String = oMain.lvwProjection_Projection.Columns(1).Text

        ' Three rows means the bills from all three AddMonthlyBill calls were listed.
        Dim iRows As Integer = PayTheFirstColumn(oMain)
        Assert.Equal(3, iRows)
        ' The cards file is loaded again, so the charge is checked as saved. Single fails if the
        ' Phone bill was charged more than once or not at all.
        Dim oCharge = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(oCard.Key).AllActivity.Single()
        Assert.Equal(60D, oCharge.Amount)
        Assert.Equal("Paid Phone", oCharge.Description)
        Dim oCardPayment As C_Pay_Bills_Credit_Card = moCardPayments.Single()
        Assert.Equal("Phone", oCardPayment.BillName)
        Assert.Equal("Visa", oCardPayment.CardName)
        ' The register is reread from disk. The check and online bills land there, each under its
        ' bill name as the description.
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Dim oCheck = oRegister.Items.Single(Function(r) r.Description = "Water")
        Assert.Equal(40D, oCheck.Amount)
        Assert.Equal("1001", oCheck.CheckNumber)
        Assert.Equal(700D, oRegister.Items.Single(Function(r) r.Description = "Rent").Amount)
        ' The payments file for the paid period is what the history views read later.
        Assert.True(File.Exists(New C_BuildPaths().BuildPaymentsPath(sPeriod)))
        Assert.NotEqual(sPeriod, oMain.lvwProjection_Projection.Columns(1).Text)
    End Sub

    <Fact>
    Public Sub HistoryShowsThePaidPeriodByColumnPayeeAndCategory()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' Only a check bill and an online bill are used, so no card dialog comes up and the totals
        ' are simply 700 + 40 = 740.
        Dim dDue As Date = FirstColumn(oMain)
        AddMonthlyBill("Rent", 700D, dDue.Day, M_Enums.HowPaid.Online)
        AddMonthlyBill("Water", 40D, dDue.Day, M_Enums.HowPaid.Check)
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Projection)
        PayTheFirstColumn(oMain)

        Dim oColumns As List(Of String) = Nothing, oPayees As List(Of String) = Nothing
        Dim oPayments As List(Of String) = Nothing, oCategories As List(Of String) = Nothing
        ' Opened with its default settings, the history groups the paid rows under their category:
        ' a "Home|" header row, then "... Rent" and "... Water".
        Look(Sub() oMain.mnuProjection_Budget_PayBillsHistory_PayBills.PerformClick(),
             Sub(f) oColumns = Rows(DirectCast(f, F_History_Pay_Bills).lvwHistory))
        Dim oSummary As List(Of String) = Nothing
        ' A second opening with Summarize ticked and Apply pressed collapses the category to one
        ' row: 700 + 40 = 740.00.
        Look(Sub() oMain.mnuProjection_Budget_PayBillsHistory_PayBills.PerformClick(),
             Sub(f)
                 With DirectCast(f, F_History_Pay_Bills)
                     .chkSummarizeBills.Checked = True
                     .btnApply.PerformClick()
                     oSummary = Rows(.lvwHistory)
                 End With
             End Sub)
        Look(Sub() oMain.mnuProjection_Budget_PayBillsHistory_Payments.PerformClick(),
             Sub(f)
                 With DirectCast(f, F_History_Payments)
                     oPayees = Rows(.lvwPayees)
                     ' Selecting the first payee, Rent, fills the payments list with that payee's
                     ' rows.
                     .lvwPayees.Items(0).Selected = True
                     oPayments = Rows(.lvwPayments)
                 End With
             End Sub)
        ' The category view lists one row per category, read here as its first row.
        Look(Sub() oMain.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.PerformClick(),
             Sub(f) oCategories = Rows(DirectCast(f, F_History_Outgo_Categories).lvwHistory))
        Dim sDue As String = dDue.ToShortDateString()
        Assert.Equal({"Home|", "... Rent|700.00", "... Water|40.00"}, oColumns)
        Assert.Equal({"Home|740.00"}, oSummary)
        Assert.Equal({"Rent", "Water"}, oPayees)
        ' The due date and the projection date both appear as the first column's date, since the
        ' bill fell due on that column's day.
        Assert.Equal({"|Rent|" & sDue & "|" & sDue & "|700.00|Online|"}, oPayments)
        ' Home holds the whole 740.00 paid, so each of its shares reads 100.0.
        Assert.Equal("Home|740.00|100.0|||740.00|100.0", oCategories(0))
    End Sub

    ''' <summary>Clicks Button on the main window and fills the row dialog it opens: Fill, then OK.</summary>
    Private Sub AddRow(ByVal Button As Control, ByVal Fill As Action(Of Form))
        ' ClickOn is used rather than PerformClick, so the button is pressed as a click on the
        ' control.
        Dialogs.Run(Sub() ClickOn(Button),
            Sub(f)
                If f.GetType().Name = "MessageBoxForm" Then
                    Dialogs.Accept(f)
                Else
                    Fill(f)
                    ' Both OK and its accelerator form &OK are passed, so the button is found
                    ' whichever caption the row dialog uses.
                    Dialogs.Click(f, "OK", "&OK")
                End If
            End Sub)
    End Sub

    ''' <summary>Selects a row as a click does (Mono keeps no selection in a list that has no window yet).</summary>
    Private Sub SelectRow(ByVal List As ListView, ByVal Text As String)
        ' Reading Handle makes the list create its window, so the selection set next is kept (the
        ' summary above says why).
        Dim h As IntPtr = List.Handle
        ' First throws when no row has this text, which fails the test at this point.
        List.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = Text).Selected = True
    End Sub

    <Fact>
    Public Sub NetWorthPageAddsAndEditsRowsAndKeepsTodaysNetWorth()
        ' No NewPlanAndMain setting is needed beyond the fresh plan. The sheet starts empty, so
        ' the net worth is the sum of the two rows added below.
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' The menu shows the Net Worth page. Its buttons are then clicked directly on the main
        ' window.
        oMain.mnuProjection_BudgetSpace_NetWorth.PerformClick()
        AddRow(oMain.btnBalSht_Add, Sub(f)
                                        With DirectCast(f, F_Balance_Sheet_Row)
                                            .txtDescription.Text = "House"
                                            .txtAmount.Text = "250,000.00"
                                        End With
                                    End Sub)
        ' rdoLiabilities puts the Mortgage row on the liabilities side. The House row, added
        ' without it, lands on the assets side.
        AddRow(oMain.btnBalSht_Add, Sub(f)
                                        With DirectCast(f, F_Balance_Sheet_Row)
                                            .rdoLiabilities.Checked = True
                                            .txtDescription.Text = "Mortgage"
                                            .txtAmount.Text = "180,000.00"
                                        End With
                                    End Sub)
        ' Net worth is assets less liabilities, 250,000 - 180,000 = 70,000. The label shows no
        ' decimals.
        Assert.Equal("70,000", oMain.lblBalSht_NetWorth.Text)

        SelectRow(oMain.lvwBalSht_Liabilities, "Mortgage")
        ' The Edit context-menu item acts on the row that SelectRow just selected.
        Dialogs.Run(Sub() oMain.cmnuBalSht_Edit.PerformClick(),
            Sub(f)
                DirectCast(f, F_Balance_Sheet_Row).txtAmount.Text = "170,000.00"
                Dialogs.Click(f, "OK")
            End Sub)
        ' After the edit: 250,000 - 170,000 = 80,000.
        Assert.Equal("80,000", oMain.lblBalSht_NetWorth.Text)
        ' The edit changed the saved row in place. Single would fail if it had added a second
        ' Mortgage row.
        Dim oRow As C_NetWorthRow = New C_NetWorthRows(gtApp_Balance_Sheet_Path).Items.Single(Function(r) r.Description = "Mortgage")
        Assert.Equal(M_Enums.BalanceSheetSide.Liabilities, oRow.BalanceSheetSide)
        Assert.Equal(170000D, oRow.Amount)

        ' Each change of the sheet is today's entry in the history.
        Dim oToday As C_NetWorthUpdate = New C_NetWorthUpdates(gtApp_NetWorth_History_Path).Items.Single()
        Assert.Equal(80000D, oToday.NetWorth)
        Assert.Equal(1, oMain.lvwBalSht_History.Items.Count)

        ' The chart: the history, then now.
        Dim oPoints As New List(Of Double)
        ' Any form other than the chart is answered with OK. Once the chart has been read it is
        ' closed.
        Dialogs.Run(Sub() ClickOn(oMain.btnBalSht_ChartNetWorth),
            Sub(f)
                If TypeOf f Is F_Chart_Net_Worth Then
                    oPoints = DirectCast(f, F_Chart_Net_Worth).chtNetWorth.Series(0).Points.Select(Function(p) p.YValues(0)).ToList()
                    f.Close()
                Else
                    Dialogs.Click(f, "OK")
                End If
            End Sub)
        ' The chart shows today's history entry and the current figure, both 80,000.
        Assert.Equal({80000.0, 80000.0}, oPoints)
    End Sub

    <Fact>
    Public Sub DebtToIncomeRatioIsMonthlyBillsOverGrossMonthlyIncome()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' Shows the debt-to-income page. Its add buttons and labels are on the main window.
        oMain.mnuProjection_BudgetSpace_DTI.PerformClick()
        ' The income row goes in through the income button and the bill row through the bill
        ' button, so each lands in its own list.
        AddRow(oMain.btnDTI_AddIncome, Sub(f)
                                           DirectCast(f, F_DTI_Row).txtDescription.Text = "Salary"
                                           DirectCast(f, F_DTI_Row).txtAmount.Text = "5,000.00"
                                       End Sub)
        AddRow(oMain.btnDTI_AddBill, Sub(f)
                                         DirectCast(f, F_DTI_Row).txtDescription.Text = "Car loan"
                                         DirectCast(f, F_DTI_Row).txtAmount.Text = "1,000.00"
                                     End Sub)
        ' Both amounts are monthly and are shown as yearly totals: 1,000 x 12 = 12,000 and 5,000 x
        ' 12 = 60,000. The ratio is 12,000 / 60,000 = 20.0%.
        Assert.Equal("20.0%", oMain.lblDTI_Value.Text)
        Assert.Equal("12,000.00", oMain.lblDTI_TotalBills.Text)
        Assert.Equal("60,000.00", oMain.lblDTI_TotalIncome.Text)

        SelectRow(oMain.lvwDTI_MonthlyBills, "Car loan")
        ' Editing the bill to 1,500 gives 18,000 / 60,000 = 30.0%.
        Dialogs.Run(Sub() oMain.cmnuDTIRatio_Edit.PerformClick(),
            Sub(f)
                DirectCast(f, F_DTI_Row).txtAmount.Text = "1,500.00"
                Dialogs.Click(f, "OK")
            End Sub)
        Assert.Equal("30.0%", oMain.lblDTI_Value.Text)
        ' The edit replaced the saved bill rather than adding a second one.
        Assert.Equal(1, New C_DTIRatios(gtApp_DTIRatio_Path).BillItems.Count)
    End Sub

    <Fact>
    Public Sub ContactsAreAddedFilteredByLetterDeletedAndFavouritesShowOnTheMainWindow()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        oMain.mnuProjection_Accessories_Contacts.PerformClick()
        ' The letter filter on the main page starts at its first entry before the contacts editor
        ' is opened.
        oMain.cmbContacts_Contacts.SelectedIndex = 0
        ' The two names are taken in order, one for each F_Contact that a picNew click opens.
        Dim oNew As New Queue(Of String)({"Acme Power", "Zed Water"})
        Dim oAll As List(Of String) = Nothing, oFiltered As List(Of String) = Nothing, oLeft As List(Of String) = Nothing
        Dialogs.Run(Sub() ClickOn(oMain.btnContacts_Edit),
            Sub(f)
                If TypeOf f Is F_Contacts Then
                    Dim oContacts As F_Contacts = DirectCast(f, F_Contacts)
                    ' The whole editor session runs inside Later. Each picNew click opens an
                    ' F_Contact, which the branch below fills and confirms before the next step.
                    Later(f, Sub()
                                 ClickOn(oContacts.picNew)
                                 ClickOn(oContacts.picNew)
                                 oAll = Rows(oContacts.lvwContacts)
                                 ' Filtering by "Z" leaves only Zed Water, which is then selected
                                 ' and deleted. The list read afterwards is empty because the
                                 ' filter is still on "Z".
                                 oContacts.cmbContacts_Contacts.SelectedItem = "Z"
                                 oFiltered = Rows(oContacts.lvwContacts)
                                 SelectRow(oContacts.lvwContacts, "Zed Water")
                                 ClickOn(oContacts.picTrash)
                                 oLeft = Rows(oContacts.lvwContacts)
                                 oContacts.Close()
                             End Sub)
                ElseIf TypeOf f Is F_Contact Then
                    With DirectCast(f, F_Contact)
                        .txtName.Text = oNew.Dequeue()
                        ' Only Acme Power is marked as a favourite. Its row shows "Yes" in the
                        ' second cell, and it alone appears in the main window's favourites list.
                        .chkFavorite.Checked = (.txtName.Text = "Acme Power")
                    End With
                    Dialogs.Click(f, "OK")
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)

        Assert.Equal({"Acme Power|Yes", "Zed Water|"}, oAll)
        Assert.Equal({"Zed Water|"}, oFiltered)
        Assert.Empty(oLeft)
        ' The contacts file is reread, so the deletion of Zed Water is checked as saved.
        Assert.Equal({"Acme Power"}, New C_Contacts(gtApp_Contacts_Path).Items(True).Select(Function(c) c.Name))
        Assert.Equal({"Acme Power"}, oMain.lvwFavContacts.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text))
        Assert.Equal({"Acme Power"}, oMain.lvwContacts_Contacts.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text))
    End Sub

    <Fact>
    Public Sub CalculatorLinkIsStoredAsAContactAndListedOnTheCalculatorsPage()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' The link is entered through the same F_Contact form used for contacts, with a URL filled
        ' in.
        AddRow(oMain.btnCalculators_AddLink,
            Sub(f)
                With DirectCast(f, F_Contact)
                    .txtName.Text = "Mortgage calculator"
                    .txtURL.Text = "http://127.0.0.1/mortgage"
                End With
            End Sub)

        ' The links list shows the name in the first cell and the URL in the second.
        Assert.Equal({"Mortgage calculator|http://127.0.0.1/mortgage"},
                     oMain.lvwCalculators_Links.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "|" & r.SubItems(1).Text))
        ' The Items(True) listing of the contacts file leaves the link out, though the link is
        ' stored through the contact form.
        Assert.Empty(New C_Contacts(gtApp_Contacts_Path).Items(True))
    End Sub

    <Fact>
    Public Sub ContactsFilteredByALetterLeaveOutCalculatorLinks()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' "Amortization site" begins with "A", so it would match the letter filter below if links
        ' were listed with contacts.
        AddRow(oMain.btnCalculators_AddLink, Sub(f) DirectCast(f, F_Contact).txtName.Text = "Amortization site")
        oMain.mnuProjection_Accessories_Contacts.PerformClick()
        ' Picking "A" on the main page filters the list. The link must not appear, and no other
        ' contact exists.
        oMain.cmbContacts_Contacts.SelectedItem = "A"
        Assert.Empty(oMain.lvwContacts_Contacts.Items)
    End Sub

    <Fact>
    Public Sub CalculatorLinkGoButtonAsksHowToOpenTheLink()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        AddRow(oMain.btnCalculators_AddLink,
            Sub(f)
                With DirectCast(f, F_Contact)
                    .txtName.Text = "Budget tool" : .txtURL.Text = "http://budget.example.org/"
                End With
            End Sub)
        SelectRow(oMain.lvwCalculators_Links, "Budget tool")
        ' Go asks a question. Cancel answers it without copying the link or opening a browser, and
        ' the text shown is checked through Dialogs.Messages.
        Dialogs.Run(Sub() ClickOn(oMain.btnCalculators_LinkGo), Sub(f) Dialogs.Click(f, "Cancel"))
        Assert.Equal({"Copy the link to the clipboard?" & vbCrLf & vbCrLf & "(Click on No to open the default browser)"}, Dialogs.Messages)
    End Sub

    ''' <summary>Opens a calculator from the main window, fills it, presses Calculate and reads the result.</summary>
    Private Function Calculate(Of T As Form)(ByVal Button As Control, ByVal Fill As Action(Of T)) As Double
        ' The result stays NaN when no form of type T opens or when the result box holds no
        ' digits. A NaN then fails any comparison in the tests.
        Dim dResult As Double = Double.NaN
        Dialogs.Run(Sub() ClickOn(Button),
            Sub(f)
                If TypeOf f Is T Then
                    Fill(DirectCast(f, T))
                    ' The button and the result box are found by name among all the form's
                    ' controls, so this one helper works for every calculator form.
                    Dim oControls As List(Of Control) = Dialogs.AllControls(f).ToList()
                    ClickOn(oControls.First(Function(c) c.Name = "picCalculate"))
                    ' Only digits, "." and "-" are kept. For example, "1,234.56" becomes
                    ' "1234.56", and separators or a "%" sign are dropped before parsing.
                    Dim sText As String = New String(oControls.First(Function(c) c.Name = "txtCalculatedValue").Text.Where(Function(ch) Char.IsDigit(ch) OrElse ch = "."c OrElse ch = "-"c).ToArray())
                    If sText.Length > 0 Then dResult = Double.Parse(sText)
                    f.Close()
                Else
                    ' Any other form, such as a message box raised by the inputs, is accepted so
                    ' the run can go on.
                    Dialogs.Accept(f)
                End If
            End Sub)
        Return dResult
    End Function

    <Fact>
    Public Sub CalculatorsGiveTheTextbookValues()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' The Calculators page is shown, and its buttons open each calculator below.
        oMain.mnuProjection_Accessories_Calculators.PerformClick()
        ' A 6% and a 3% yearly rate taken per month: r = 0.005 and g = 0.0025.
        Const r As Double = 0.06 / 12, g As Double = 0.03 / 12
        ' The level payment on 10,000 over 12 months at r. Worked through, 50 / (1 - 1.005^-12) is
        ' about 860.66. It is the expected loan payment and the input to the three loan cases that
        ' follow.
        Dim dPmt As Double = 10000 * r / (1 - (1 + r) ^ -12)
        ' Each tuple holds a case name, the value the form shows and the formula value.
        Dim oCases As New List(Of Tuple(Of String, Double, Double)) From {
            Tuple.Create("APY 6% monthly", Calculate(Of F_AnnualPercentYield)(oMain.btnCalculators_AnnualPercentYield, Sub(f) f.txtRate.Text = "6"),
                         ((1 + r) ^ 12 - 1) * 100),
            Tuple.Create("APY 0.5% monthly", Calculate(Of F_AnnualPercentYield)(oMain.btnCalculators_AnnualPercentYield, Sub(f) f.txtRate.Text = "0.5"),
                         ((1 + 0.005 / 12) ^ 12 - 1) * 100),
            Tuple.Create("Ordinary annuity", Calculate(Of F_AnnuityOrdinaryDue)(oMain.btnCalculators_AnnuityOrdinaryDue,
                         Sub(f)
                             f.txtPayment.Text = "100" : f.txtRate.Text = "6" : f.txtPeriods.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), 100 * ((1 + r) ^ 12 - 1) / r),
            Tuple.Create("Annuity due", Calculate(Of F_AnnuityOrdinaryDue)(oMain.btnCalculators_AnnuityOrdinaryDue,
                         Sub(f)
                             ' One year with Years ticked is 12 monthly periods. With cmbDueAt at
                             ' index 0 the expected value is the ordinary annuity times (1 + r).
                             f.txtPayment.Text = "100" : f.txtRate.Text = "6" : f.txtPeriods.Text = "1" : f.rdoYears.Checked = True : f.cmbDueAt.SelectedIndex = 0
                         End Sub), 100 * ((1 + r) ^ 12 - 1) / r * (1 + r)),
            Tuple.Create("Growing annuity", Calculate(Of F_AnnuityGrowing)(oMain.btnCalculators_GrowingAnnuity,
                         Sub(f)
                             f.txtFirstPayment.Text = "100" : f.txtRate.Text = "6" : f.txtGrowthRate.Text = "3" : f.txtPeriods.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), 100 * ((1 + r) ^ 12 - (1 + g) ^ 12) / (r - g)),
            Tuple.Create("Annuity payment", Calculate(Of F_AnnuityPayment)(oMain.btnCalculators_PaymentAnnuity,
                         Sub(f)
                             f.txtValue.Text = "10000" : f.txtRate.Text = "6" : f.txtPeriods.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), 10000 * r / ((1 + r) ^ 12 - 1)),
            Tuple.Create("Annuity solve for N", Calculate(Of F_AnnuitySolveForN)(oMain.btnCalculators_SolveForN,
                         Sub(f)
                             ' The number of payments needed is log(1.5) / log(1.005), about 81.3.
                             f.txtValue.Text = "10000" : f.txtRate.Text = "6" : f.txtPayment.Text = "100"
                         End Sub), Math.Log(1 + 10000 * r / 100) / Math.Log(1 + r)),
            Tuple.Create("Compound interest", Calculate(Of F_CompoundInterest)(oMain.btnCalculators_CompoundInterest,
                         Sub(f)
                             f.txtValue.Text = "1000" : f.txtRate.Text = "6" : f.txtPeriods.Text = "2" : f.rdoYears.Checked = True
                         End Sub), 1000 * (1 + r) ^ 24),
            Tuple.Create("Simple interest", Calculate(Of F_SimpleInterest)(oMain.btnCalculators_SimpleInterest,
                         Sub(f)
                             f.txtValue.Text = "1000" : f.txtRate.Text = "6" : f.txtPeriods.Text = "2" : f.rdoYears.Checked = True
                         End Sub), 1000 * (1 + 0.06 * 2)),
            Tuple.Create("Doubling time", Calculate(Of F_DoublingTime)(oMain.btnCalculators_DoublingTime, Sub(f) f.txtRate.Text = "6"),
                         Math.Log(2) / (12 * Math.Log(1 + r))),
            Tuple.Create("Loan payment", Calculate(Of F_Loan_Payment)(oMain.btnCalculators_LoanPayment,
                         Sub(f)
                             f.txtLoanAmount.Text = "10,000.00" : f.txtRate.Text = "6" : f.txtNumberOfPayments.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), dPmt),
            Tuple.Create("Balloon loan payment", Calculate(Of F_Loan_Balloon_Loan_Payment)(oMain.btnCalculators_BalloonLoanPayment,
                         Sub(f)
                             f.txtLoanAmount.Text = "10,000.00" : f.txtBalloonAmount.Text = "2,000.00" : f.txtRate.Text = "6" : f.txtNumberOfPayments.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), (10000 - 2000 / (1 + r) ^ 12) * r / (1 - (1 + r) ^ -12)),
            Tuple.Create("Loan interest rate", Calculate(Of F_Loan_Interest_Rate)(oMain.btnCalculators_LoanInterestRate,
                         Sub(f)
                             ' The payment, rounded to cents as a user would type it, must give
                             ' back the 6% rate within tolerance.
                             f.txtLoanAmount.Text = "10,000.00" : f.txtPayment.Text = dPmt.ToString("0.00") : f.txtNumberOfPayments.Text = "12" : f.rdoMonths.Checked = True
                         End Sub), 6.0),
            Tuple.Create("Number of payments", Calculate(Of F_Loan_Number_Of_Payments)(oMain.btnCalculators_NumberOfPayments,
                         Sub(f)
                             f.txtLoanAmount.Text = "10,000.00" : f.txtRate.Text = "6" : f.txtPayment.Text = dPmt.ToString("0.00")
                         End Sub), 12.0),
            Tuple.Create("Remaining balance", Calculate(Of F_Loan_Remaining_Balance)(oMain.btnCalculators_RemainingBalance,
                         Sub(f)
                             ' The expected balance uses the payment rounded to cents, the same
                             ' figure typed into the form, after 6 payments.
                             f.txtLoanAmount.Text = "10,000.00" : f.txtRate.Text = "6" : f.txtPayment.Text = dPmt.ToString("0.00") : f.txtNumberOfPayments.Text = "6"
                         End Sub), 10000 * (1 + r) ^ 6 - Math.Round(dPmt, 2) * ((1 + r) ^ 6 - 1) / r)}
        ' Some forms work in Single and show 2 or 3 decimals.
        For Each oCase In oCases
            ' The tolerance is the larger of one cent and 0.005% of the expected value. For
            ' example, an expected 10,000 allows 0.5.
            Assert.True(Math.Abs(oCase.Item2 - oCase.Item3) <= Math.Max(0.01, oCase.Item3 * 0.00005), oCase.Item1 & ": " & oCase.Item2 & " <> " & oCase.Item3)
        Next
        ' Worked in Single these came out cents off (the APY in its 4th decimal).
        ' Read in Single, an amount above 262,144 lost its cents (the last three).
        Assert.Equal({16470.09, 32775.87, 7489.33, 320.66, 6.7153, 364582.97, 232635.63, 314999.99, 494102.83, 100082.01}, {
            Calculate(Of F_CompoundInterest)(oMain.btnCalculators_CompoundInterest,
                Sub(f)
                    f.txtValue.Text = "10000" : f.txtRate.Text = "5" : f.txtPeriods.Text = "10" : f.rdoYears.Checked = True
                End Sub),
            Calculate(Of F_AnnuityOrdinaryDue)(oMain.btnCalculators_AnnuityOrdinaryDue,
                Sub(f)
                    f.txtPayment.Text = "200" : f.txtRate.Text = "6" : f.txtPeriods.Text = "10" : f.rdoYears.Checked = True
                End Sub),
            Calculate(Of F_AnnuityGrowing)(oMain.btnCalculators_GrowingAnnuity,
                Sub(f)
                    f.txtFirstPayment.Text = "100" : f.txtRate.Text = "6" : f.txtGrowthRate.Text = "3" : f.txtPeriods.Text = "5" : f.rdoYears.Checked = True
                End Sub),
            Calculate(Of F_AnnuityPayment)(oMain.btnCalculators_PaymentAnnuity,
                Sub(f)
                    f.txtValue.Text = "50000" : f.txtRate.Text = "5" : f.txtPeriods.Text = "10" : f.rdoYears.Checked = True : f.cmbDueAt.SelectedIndex = 0
                End Sub),
            Calculate(Of F_AnnualPercentYield)(oMain.btnCalculators_AnnualPercentYield,
                Sub(f)
                    f.txtRate.Text = "6.5" : f.cmbIntervals.SelectedIndex = 0 : f.nudDecimalPlaces.Value = 4
                End Sub),
            Calculate(Of F_SimpleInterest)(oMain.btnCalculators_SimpleInterest,
                Sub(f)
                    f.txtValue.Text = "333333" : f.txtRate.Text = "3.75" : f.txtPeriods.Text = "30" : f.rdoMonths.Checked = True
                End Sub),
            Calculate(Of F_Loan_Remaining_Balance)(oMain.btnCalculators_RemainingBalance,
                Sub(f)
                    f.txtLoanAmount.Text = "250,000.00" : f.txtRate.Text = "6" : f.txtPayment.Text = "1,498.88" : f.txtNumberOfPayments.Text = "60"
                End Sub),
            Calculate(Of F_SimpleInterest)(oMain.btnCalculators_SimpleInterest,
                Sub(f)
                    f.txtValue.Text = "299,999.99" : f.txtRate.Text = "5" : f.txtPeriods.Text = "1" : f.rdoYears.Checked = True
                End Sub),
            Calculate(Of F_CompoundInterest)(oMain.btnCalculators_CompoundInterest,
                Sub(f)
                    f.txtValue.Text = "299,999.99" : f.txtRate.Text = "5" : f.txtPeriods.Text = "10" : f.rdoYears.Checked = True
                End Sub),
            Calculate(Of F_AnnuityPayment)(oMain.btnCalculators_PaymentAnnuity,
                Sub(f)
                    f.txtValue.Text = "1,234,567.89" : f.txtRate.Text = "6" : f.txtPeriods.Text = "12" : f.rdoMonths.Checked = True : f.cmbDueAt.SelectedIndex = 1
                End Sub)})
        Dim sValue As String = Nothing
        ' The form's own Calculate is clicked inside Fill, before the helper clicks it again, so
        ' the input box can be read once a result has been worked out.
        Calculate(Of F_AnnuitySolveForN)(oMain.btnCalculators_SolveForN,
            Sub(f)
                f.txtValue.Text = "1,234,567.89" : f.txtRate.Text = "6" : f.txtPayment.Text = "10,000.00"
                ClickOn(f.picCalculate)
                sValue = f.txtValue.Text
            End Sub)
        ' The value typed in must survive the calculation unchanged, with its cents and
        ' separators.
        Assert.Equal("1,234,567.89", sValue)
    End Sub

    <Fact>
    Public Sub DebtPayoffPlanByPaymentShowsTheBalanceLeftAfterThePaymentsShown()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        Dim sShown As String = Nothing
        Dim oSchedule As List(Of String) = Nothing
        ' Look closes the planner after the handler, and any message box opened on the way is
        ' accepted.
        Look(Sub() ClickOn(oMain.btnCalculators_OneDebt),
            Sub(f)
                With DirectCast(f, F_DebtPayoffPlan)
                    ' The result boxes are read before Calculate is pressed, so they reflect what
                    ' the form works out from the typed balance, rate and payment.
                    .txtBalance.Text = "5,000.00" : .txtRate.Text = "18" : .txtPayment.Text = "200"
                    sShown = .txtResultingNumberOfPayments.Text & " + " & .txtResultingRemainingBalance.Text
                    .txtName.Text = "Card"
                    ClickOn(.picCalculate)
                    oSchedule = Rows(.lvwSchedule)
                End With
            End Sub)
        ' 5000 * 1.015^31 - 200 * (1.015^31 - 1) / 0.015 is left after 31 payments.
        Assert.Equal("31 + 112.28", sShown)
        ' The schedule runs on the balance owed: 112.28 is left after payment 31, paid with its month's
        ' interest in payment 32, and the totals take in that last payment.
        Assert.Equal("112.28", oSchedule(30).Split("|"c)(6))
        ' In the last schedule row, the fifth cell shows the whole original balance of 5,000.00.
        Assert.Equal("5,000.00", oSchedule.Last.Split("|"c)(4))
    End Sub

    ''' <summary>Lists Debts (name, balance, minimum, rate), all checked, in the debt snowball and returns the schedule it shows for Paying a month.</summary>
    Private Function SnowballSchedule(ByVal oMain As F_MDIMain, ByVal Paying As String, ParamArray Debts As String()()) As List(Of String)
        ' The debts are dequeued in order, one for each F_Snowball_Debt that opens. Fewer than two
        ' makes Dequeue throw.
        Dim oDebts As New Queue(Of String())(Debts)
        Dim oSchedule As List(Of String) = Nothing
        Dialogs.Run(Sub() ClickOn(oMain.btnCalculators_DebtSnowball),
            Sub(f)
                If TypeOf f Is F_DebtSnowball Then
                    Dim oSnowball As F_DebtSnowball = DirectCast(f, F_DebtSnowball)
                    ' Everything runs inside Later. Each picNew click opens an F_Snowball_Debt,
                    ' filled by the branch below, so exactly two debts are entered whatever the
                    ' length of Debts.
                    Later(f, Sub()
                                 Try
                                     ClickOn(oSnowball.picNew)
                                     ClickOn(oSnowball.picNew)
                                     ' Every listed debt is ticked, which includes the two just
                                     ' added.
                                     For Each oRow As ListViewItem In oSnowball.lvwCards.Items
                                         oRow.Checked = True
                                     Next
                                     oSnowball.txtPaying.Text = Paying
                                     ClickOn(oSnowball.picCalculate)
                                     ' The schedule window is found among the open forms, and
                                     ' Single fails if it did not open or opened twice.
                                     Dim oShown As F_Snowball_Schedule = Application.OpenForms.OfType(Of F_Snowball_Schedule)().Single()
                                     oSchedule = Rows(oShown.lvwSchedule)
                                     oShown.Close()
                                     oSnowball.Close()
                                 Finally
                                     ' A step that throws still ends the dialog, so the test fails instead of waiting.
                                     oSnowball.Hide()
                                 End Try
                             End Sub)
                ElseIf TypeOf f Is F_Snowball_Debt Then
                    With DirectCast(f, F_Snowball_Debt)
                        Dim sDebt As String() = oDebts.Dequeue()
                        .txtName.Text = sDebt(0) : .txtBalance.Text = sDebt(1) : .txtMinimumPayment.Text = sDebt(2) : .txtInterestRate.Text = sDebt(3)
                        ' The due date is set 10 days ahead, so it falls in the future.
                        .dtpDueDate.Value = Today.AddDays(10)
                    End With
                    Dialogs.Click(f, "OK")
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)
        Return oSchedule
    End Function

    <Fact>
    Public Sub DebtSnowballPaysTheSmallestDebtFirstThenRollsItsPaymentOn()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' Both debts are at 12% a year, which the model below takes as 1% a month, with 300.00
        ' paid in total each month.
        Dim oSchedule As List(Of String) = SnowballSchedule(oMain, "300.00", {"Store card", "500.00", "50.00", "12"}, {"Car", "2,000.00", "100.00", "12"})

        ' The textbook snowball at 1% a month: minimums on the later debt, the rest on the first,
        ' and what the first leaves in its last month goes to the next.
        Dim dBalances As Double() = {500, 2000}, dMinimums As Double() = {50, 100}
        Dim oExpected As New List(Of Double())
        ' Months are modelled until both balances are under half a cent. Each pass adds one row of
        ' payments, so the row count must match the schedule's.
        While dBalances.Any(Function(b) b > 0.005)
            Dim dLeft As Double = 300, dPaid(1) As Double
            For d As Integer = 0 To 1
                ' Interest is added before any payment. In month 1 this gives 500 x 1.01 = 505 and
                ' 2,000 x 1.01 = 2,020.
                dBalances(d) *= 1.01
            Next
            ' The later debt is visited first, so its minimum comes out of the 300 before the
            ' first open debt takes the rest. Take(0) is empty, so debt 0 always counts as first.
            For d As Integer = 1 To 0 Step -1
                Dim dFirst As Boolean = dBalances.Take(d).All(Function(b) b <= 0.005)
                If dBalances(d) > 0.005 Then
                    ' In month 1 the car pays min(2,020, 100) = 100, leaving 200, and the store
                    ' card pays min(505, 200) = 200.
                    dPaid(d) = Math.Min(dBalances(d), If(dFirst, dLeft, dMinimums(d)))
                    If Not dFirst Then dLeft -= dPaid(d)
                End If
            Next
            ' When the first debt needs less than what is left, in its last month, the difference
            ' goes to the next debt, capped at that debt's balance.
            If dPaid(0) < dLeft AndAlso dBalances(1) > 0.005 AndAlso dBalances(0) > 0.005 Then
                dPaid(1) = Math.Min(dBalances(1), dPaid(1) + dLeft - dPaid(0))
            End If
            For d As Integer = 0 To 1
                dBalances(d) -= dPaid(d)
            Next
            oExpected.Add(dPaid)
        End While
        Assert.Equal(oExpected.Count, oSchedule.Count)
        For m As Integer = 0 To oSchedule.Count - 1
            Dim sCells As String() = oSchedule(m).Split("|"c)
            For d As Integer = 0 To 1
                ' Cells 3 and 5 hold the two debts' payments. An empty cell means nothing was paid
                ' and counts as 0.
                Dim dShown As Double = If(sCells(3 + 2 * d).Length = 0, 0, Double.Parse(sCells(3 + 2 * d).Replace(",", "")))
                ' Two cents of slack allow for the schedule rounding each month.
                Assert.True(Math.Abs(dShown - oExpected(m)(d)) <= 0.02, "month " & (m + 1) & " debt " & (d + 1) & ": " & dShown & " <> " & oExpected(m)(d))
            Next
        Next
    End Sub

    <Fact>
    Public Sub DebtSnowballKeepsTheLastPaymentOfADebtPaidOffExactly()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' At 0 %: 600 takes 3 x 200 (300 less the car's 100 minimum), and the car's 600 left then takes 2 x 300.
        Assert.Equal({"200.00|100.00", "200.00|100.00", "200.00|100.00", "|300.00", "|300.00"},
                     SnowballSchedule(oMain, "300.00", {"Store card", "600.00", "80.00", "0"}, {"Car", "900.00", "100.00", "0"}).Select(Function(r) r.Split("|"c)(3) & "|" & r.Split("|"c)(5)))
    End Sub

    <Fact>
    Public Sub DebtSnowballSavesTwoNewDebtsThatBothClearExactly()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' Both are paid off in month 5, so no sixth month pays the family loan again.
        Assert.Equal(Enumerable.Repeat("200.00|100.00", 5),
                     SnowballSchedule(oMain, "300.00", {"Dentist", "1,000.00", "100.00", "0"}, {"Family loan", "500.00", "100.00", "0"}).Select(Function(r) r.Split("|"c)(3) & "|" & r.Split("|"c)(5)))
        Dim oListed As List(Of String) = Nothing
        Look(Sub() ClickOn(oMain.btnCalculators_DebtSnowball), Sub(f) oListed = Rows(DirectCast(f, F_DebtSnowball).lvwCards))
        ' The saved debts are listed again when the planner reopens. The first cell is empty, and
        ' the last two cells are cut off before comparing.
        Assert.Equal({"|Dentist|1,000.00|100.00|0", "|Family loan|500.00|100.00|0"}, oListed.Select(Function(r) r.Substring(0, r.LastIndexOf("|"c, r.LastIndexOf("|"c) - 1))))
    End Sub

    ''' <summary>A pay-bills file of the plan now open, as Pay Bills leaves it, for the period of Column.</summary>
    Private Function AddPaymentsFile(ByVal Column As Date) As String
        ' The path comes from the date's short string in the plan now open, so a switch of plan
        ' changes where the file goes.
        Dim sPath As String = New C_BuildPaths().BuildPaymentsPath(Column.ToShortDateString())
        Dim oPayments As New C_Payments(sPath)
        oPayments.Add(New C_Payment With {.Name = "Rent", .ProjectedAmount = 700D, .DueDate = Column, .ProjectionDate = Column,
                                          .ProjGroup = M_Enums.ProjectionGroup.BillPayments})
        oPayments.Save()
        Return sPath
    End Function

    <Fact>
    Public Sub DeleteOldInformationRemovesOnlyTheOpenPlansOldHistory()
        Dim oMain As F_MDIMain = NewPlanAndMain()
        ' This file is written in the Primary plan before the switch, so it must survive deletion
        ' in the other plan.
        Dim sPrimaryOld As String = AddPaymentsFile(Today.AddYears(-2))

        ' A second cash plan in its own folder, now open.
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "ycp_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        oDataSets.Add(New C_DataSet With {.Key = "2", .Name = "Cabin", .Path = sFolder}, True)
        oDataSets.Save()
        ' The key is written as current before the folder is reopened, so InitializeDataSet and
        ' ShowDataSet load Cabin. From here the gtApp_ paths point into the Cabin plan.
        GlobalINIValues.CurrentDataSetKey = "2"
        GlobalINIValues.WriteDSKey()
        OpenPlanFolder(gtApp_Common_Path)
        oMain.InitializeDataSet()
        oMain.ShowDataSet("Cabin", "")
        Dim sOld As String = AddPaymentsFile(Today.AddYears(-2))
        Dim sRecent As String = AddPaymentsFile(Today.AddMonths(-1))
        Dim oRegister As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' Of the three register entries, only the one that is both two years old and cleared is
        ' expected to go. The uncleared old entry and the recent one stay.
        oRegister.Add(New C_Transaction_Register_Entry With {.Description = "Old", .Amount = 5D, .EntryDate = Today.AddYears(-2), .DateCleared = Today.AddYears(-2)})
        oRegister.Add(New C_Transaction_Register_Entry With {.Description = "Old, not cleared", .Amount = 5D, .EntryDate = Today.AddYears(-2)})
        oRegister.Add(New C_Transaction_Register_Entry With {.Description = "Recent", .Amount = 5D, .EntryDate = Today.AddMonths(-1), .DateCleared = Today.AddMonths(-1)})
        oRegister.Save()
        ' Allowance changes made four, three, two and one years ago: only the latest of them is kept.
        Dim oMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        ' Changes dated four, three, two and one years back, each carrying its number of years as
        ' the amount.
        For iYears As Integer = 4 To 1 Step -1
            oMoneys.Item(0).AddAmountChange(New C_Spending_Moneys_Change With {.StartDate = Today.AddYears(-iYears), .NewAmount = iYears})
        Next
        oMoneys.Save()
        oMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Projection)

        Dialogs.Run(Sub() oMain.mnuProjection_BudgetSpace_DeleteOldInfo.PerformClick(),
            Sub(f)
                If TypeOf f Is F_Delete_History Then
                    ' With a keep period of 12 months, files and entries from two years back fall
                    ' outside it and last month's stay inside it.
                    DirectCast(f, F_Delete_History).nudMonths.Value = 12
                    ' Go is clicked inside Later, after the months value has been set.
                    Later(f, Sub() Dialogs.Click(f, "Go"))
                Else
                    Dialogs.Accept(f)
                End If
            End Sub)

        Assert.Contains("Old information successfully deleted", Dialogs.Messages)
        Assert.Equal({"Old, not cleared", "Recent"}, New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path).Items.Select(Function(r) r.Description))
        ' Cabin's two-year-old payments file is gone and its recent one is kept, while Primary's
        ' old file is left alone.
        Assert.False(File.Exists(sOld))
        Assert.True(File.Exists(sRecent))
        Assert.True(File.Exists(sPrimaryOld))
        ' Changes dated today or later are filtered out, so the check covers only past changes, of
        ' which the one from a year ago is the only one left.
        Assert.Equal({Today.AddYears(-1)}, New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0).AmountChanges.Select(Function(c) c.StartDate).Where(Function(d) d < Today))
    End Sub

End Class
