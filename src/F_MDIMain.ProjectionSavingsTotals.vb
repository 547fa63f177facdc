Option Explicit On

Partial Public Class F_MDIMain
  Inherits Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Member level constants"
  ' Members to do with Spreadsheet control

  ' Members to do with Spreadsheet appearance

#End Region

#Region "Add ... methods"
  Private Sub AddProjectionSavings()
    Dim colPayments As List(Of C_Payment)
    Dim moSavings As C_Savings = New C_Savings(gtApp_Savings_Path)
    Dim oSavingsPayment As C_Projection_Payment
    Dim oSavingsPayments As C_Projection_Payments
    Dim ProjectedSavings(miNumericColumns) As Decimal
    ' Detail names are indented five spaces only when payment categories are shown.
    Dim tmpSavingsCategory As String = Space(5)
    If Not LocalINIValues.ShowPaymentCategories Then
      tmpSavingsCategory = String.Empty
    End If
    ' set as True so a savings category is added to the listview
    Dim bAddCategory As Boolean = True
    Dim savingsFundedOn As C_Build_Monthly_Pattern = Nothing
    Dim oSavingsBill As C_Bill = Nothing
    ' set as True so a blank row is added before the first savings item
    Dim bIsFIrstLine As Boolean = True
    Dim SavingAmount As Decimal = 0
    Dim SavingAmountTxt As String = String.Empty
    ' mcSubtotals is reset on every call. mcSavingsTotals and mcSavingsTotal are only added to
    ' here, never cleared.
    mcSubtotals = New Decimal(miNumericColumns) {}
    mcItemsListed = 0
    Dim tmpTotTxt As String = String.Empty
    Dim SavingsAmountTable As New Hashtable
    Dim htKey As String = String.Empty
    Dim subt As Decimal = 0
    Dim ttlpaid As Decimal = 0
    Dim RemainingAmount As Decimal = 0
    Dim TextConvert As New C_StringMethods
    For Each oSaving As C_Saving In moSavings.Items
      If oSaving.Shown Then
        oSavingsBill = New C_Bill
        oSavingsBill.Name = oSaving.Name
        oSavingsBill.LifeSpan = oSaving.LifeSpan
        oSavingsBill.OnWeekend = OnWeekendAction.ThatDay
        oSavingsBill.Active = True
        Select Case oSaving.TypeOfSavings
          Case SavingsType.Percent
            oSavingsBill.TypeOfPattern = PatternType.Unpredictable
            oSavingsBill.Pattern = New C_BlankPattern
            ' for income ledgers, find the matching income by looping thru the temp listview
            ' to get the amount of the income for each check
            For Each li As ListViewItem In moTempListview.Items
              ' Percent savings need the income rows already in moTempListview, in the Incomes
              ' group and tagged with the income key. Its subitem indexes must line up with the
              ' spreadsheet's columns.
              If Convert.ToInt32(li.Group.Name) = ProjectionGroup.ExpectedIncome AndAlso li.Tag.ToString = oSaving.IncomeKey Then
                Dim ItemDate As String = String.Empty
                Dim LastDate As String = oSaving.LifeSpan.StartDateSortString
                Dim StopingDate As String = oSaving.LifeSpan.StopDateSortString
                Dim ttlEarned As Decimal = 0
                Dim oUnscheduledItem As C_Unscheduled_Payment = Nothing
                ' Amount holds a percent. Example: 10 becomes 0.10, so a 1,500 check sets aside
                ' 150.
                Dim SavingPercent As Decimal = oSaving.Amount / 100
                Dim DateMethod As C_DateMethods = New C_DateMethods
                Dim bProceed As Boolean = False
                For Idx As Integer = 1 To li.SubItems.Count - 1
                  ItemDate = DateMethod.ConvertToSortDate(Convert.ToDateTime(lvwProjection_Projection.Columns(Idx).Text))
                  ' ignore checks with past dates.
                  If ItemDate >= LastDate Then
                    ' always put the subtotal value in ttlEarned because it is needed below
                    ttlEarned = TextConvert.DecimalFromText(li.SubItems(Idx).Text)
                    bProceed = False
                    If ttlEarned > 0 Then ' pay cash on incomes received
                      Select Case oSaving.LifeSpan.LifespanEnd
                        Case LifespanEnding.NoEndDate
                          bProceed = True
                        Case LifespanEnding.StopDate
                          ' The stop date is exclusive: a check dated on it sets nothing aside.
                          ' Lifespan endings other than these two leave bProceed False, so nothing
                          ' is set aside.
                          If ItemDate < StopingDate Then
                            bProceed = True
                          End If
                      End Select

                      If bProceed Then
                        subt = ttlEarned * SavingPercent
                        ' htKey is the location of the amount stored in the hash table
                        htKey = Idx.ToString & "/" & oSaving.IncomeKey
                        If SavingsAmountTable.Contains(htKey) Then
                          ' Get the amount previously paid and subtract from the ttlEarned to obtain the remaining amount.
                          ttlpaid = Convert.ToDecimal(SavingsAmountTable(htKey))
                          RemainingAmount = ttlEarned - ttlpaid
                          If RemainingAmount > 0 Then
                            ' if the remaining amount is < next savings amount, use the remaining amount
                            If (RemainingAmount - subt) < 0 Then
                              subt = RemainingAmount
                              ' Storing the full income marks this check as used up for any later
                              ' saving.
                              SavingsAmountTable(htKey) = ttlEarned.ToString
                            Else ' The remaining amount is more than the next savings amount
                              ' add the next savings amount to the amount previously paid
                              SavingsAmountTable(htKey) = (ttlpaid + subt).ToString
                            End If
                          Else  'the ttlEarned amount has been all used
                            subt = 0
                          End If
                        Else ' This htKey is not in the hash table. Need to add it with the amount of subt or ttlEarned
                          ' A percent above 100 is capped at the check amount.
                          If subt > ttlEarned Then
                            subt = ttlEarned
                          End If
                          SavingsAmountTable.Add(htKey, subt.ToString)
                        End If
                        If subt > 0 Then
                          oUnscheduledItem = New C_Unscheduled_Payment
                          oUnscheduledItem.DueDateSortString = ItemDate
                          oUnscheduledItem.Amount = subt
                          oSavingsBill.AddUnscheduledPayment(oUnscheduledItem)
                        End If
                      End If ' if bProceed
                    End If  ' ttlearned > 0
                  End If
                Next
                ' Only the first income row whose tag matches is used.
                Exit For
              End If ' if this is the corresponding income item
            Next
          Case SavingsType.Fixed
            oSavingsBill.NormalAmount = oSaving.Amount
            oSavingsBill.TypeOfPattern = PatternType.Monthly
            savingsFundedOn = New C_Build_Monthly_Pattern(oSaving.FundedOn)
            oSavingsBill.MonthlyPattern = savingsFundedOn.MonthlyPattern
            For Each oAmountChange As C_Amount_Change In oSaving.AmountChanges
              oSavingsBill.AddAmountChange(oAmountChange)
            Next
          Case SavingsType.Unscheduled
            oSavingsBill.TypeOfPattern = PatternType.Unpredictable
            oSavingsBill.Pattern = New C_BlankPattern
            For Each oUnscheduledPayment As C_Unscheduled_Payment In oSaving.UnscheduledPayments
              oSavingsBill.AddUnscheduledPayment(oUnscheduledPayment)
            Next
        End Select
        oSavingsPayments = (New C_Get_Projection_Payments(oSavingsBill, moProjectionDates, False)).ProjectionPayments
        If oSavingsPayments.Count > 0 Then
          ' Amount changes are applied only when there are projected payments to adjust.
          If oSavingsBill.AmountChangeCount > 0 Then
            oSavingsPayments = (New C_Apply_Bill_Adjustments(oSavingsBill, oSavingsPayments, moProjectionDates)).ProjectionPayments
          End If
        End If
        ' find the saving payments in moPayments for this saving
        colPayments = moPayments.ItemsByObjectKey(oSaving.Key)
        ' remove the projection payment if it has already been paid
        For i As Integer = oSavingsPayments.Count - 1 To 0 Step -1
          oSavingsPayment = oSavingsPayments.Items(i)
          SavingAmount = oSavingsPayment.PaymentAmount
          SavingAmountTxt = oSavingsPayment.PaymentSortDate
          ' if this savings item was paid this time it runs, remove it from the projections.
          If colPayments.Exists(Function(x) x.DueDateSortDate = SavingAmountTxt) Then
            If colPayments.Exists(Function(y) y.ProjectedAmount = SavingAmount AndAlso y.DueDateSortDate = SavingAmountTxt) Then
              oSavingsPayments.Remove(oSavingsPayment)
            End If
          End If
        Next
        For i As Integer = 0 To miNumericColumns
          mtEntries(i) = mtZeroValue
        Next
        ProjectedSavings = New Decimal(miNumericColumns) {}
        If oSavingsPayments.Count > 0 Then
          For Each oSavingsPayment In oSavingsPayments.Items
            ' A payment lands in column i - 1 when its date is on or after SortDateString(i) and
            ' before SortDateString(i + 1). Exit For counts it once. A payment dated outside every
            ' interval is not counted.
            For i As Integer = 1 To moProjectionDates.UBound - 2
              If oSavingsPayment.PaymentAmount > 0 AndAlso _
                  oSavingsPayment.PaymentSortDate >= moProjectionDates.SortDateString(i) AndAlso _
                  oSavingsPayment.PaymentSortDate < moProjectionDates.SortDateString(i + 1) Then
                ProjectedSavings(i - 1) += oSavingsPayment.PaymentAmount
                Exit For
              End If
            Next i
          Next oSavingsPayment
        End If

        ' if fixed savings adjust for funded on value
        If oSaving.TypeOfSavings = SavingsType.Fixed Then
          ' Days 29 to 31 match neither case, so no shift happens. The loops stop one short of the
          ' upper bound so Idx + 1 stays in range. An unpaired last column keeps its own amount.
          Select Case oSaving.FundedOn
            Case FundedOn.First
              ' shift amount funded on 1st to paycheck in 2nd period
              Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                ' Each odd column is folded into the even column before it. Example: {0, 50, 0,
                ' 50} becomes {50, 0, 50, 0}.
                Case 1 To 14
                  ' even items to item + 1
                  For Idx As Integer = 0 To ProjectedSavings.GetUpperBound(0) - 1 Step 2
                    ProjectedSavings(Idx) += ProjectedSavings(Idx + 1)
                    ProjectedSavings(Idx + 1) = 0
                  Next
                ' Column 0 is dropped, not moved, and then each even column from 2 on is folded
                ' into the odd column before it. Example: {40, 0, 50, 0, 50} becomes {0, 50, 0,
                ' 50, 0}.
                Case 15 To 28
                  ' 0 + 1 to 1, 2 + 3 to 3 etc
                  ProjectedSavings(0) = 0
                  For Idx As Integer = 1 To ProjectedSavings.GetUpperBound(0) - 1 Step 2
                    ProjectedSavings(Idx) += ProjectedSavings(Idx + 1)
                    ProjectedSavings(Idx + 1) = 0
                  Next
              End Select
            Case FundedOn.Fifteenth
              ' move amount funded 15th to 1st if 1st shifted to 2nd period
              Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                Case 1 To 14
                  ' shift before payday starting at beginning of each month
                  ' add item 2 to item 1 etc but not item 0
                  ProjectedSavings(0) = 0
                  For Idx As Integer = 1 To ProjectedSavings.GetUpperBound(0) - 1 Step 2
                    ProjectedSavings(Idx) += ProjectedSavings(Idx + 1)
                    ProjectedSavings(Idx + 1) = 0
                  Next
                Case 15 To 28
                  ' add item 1 to item 0, 3 to 2 etc
                  For Idx As Integer = 0 To ProjectedSavings.GetUpperBound(0) - 1 Step 2
                    ProjectedSavings(Idx) += ProjectedSavings(Idx + 1)
                    ProjectedSavings(Idx + 1) = 0
                  Next
              End Select
          End Select
        End If

        ' If the savings has a set aside limit, then adjust the amounts in ProjectedSavings
        ' so that, added to the saving's ledger balance, they do not exceed the set-aside-limit.
        If oSaving.SetAsideLimit > 0 Then
          ' ledger balance represents amounts already set aside for the saving item
          Dim ProjectedBalance As Decimal = oSaving.LedgerBalance
          Dim ExcessSavingsAmount As Decimal = 0
          For Idx As Integer = 0 To miNumericColumns
            ProjectedBalance += ProjectedSavings(Idx)
            ' the projected amount exceeds the limit
            If oSaving.SetAsideLimit - ProjectedBalance < 0 Then
              ' the difference between the projected balance and the limit
              ExcessSavingsAmount = ProjectedBalance - oSaving.SetAsideLimit
              ' if the current savings amount is greater than the excess amount it is reduced by the excess amount.
              ' if the current column's add is equal or less than the excess amount, set it to zero.
              If ProjectedSavings(Idx) - ExcessSavingsAmount > 0 Then
                ProjectedSavings(Idx) -= ExcessSavingsAmount
              Else
                ProjectedSavings(Idx) = 0
              End If
            End If
          Next Idx
        End If
        ' Square up the entry length with how many columns we have
        ReDim mtEntries(miNumericColumns)
        ' loop thru all the columns.
        For Idx As Integer = 0 To miNumericColumns
          If ProjectedSavings(Idx) <> 0 Then
            mtEntries(Idx) = TextConvert.MoneyFormat(ProjectedSavings(Idx), False, 2, False)
            ' Totaling each column
            mcSavingsTotals(Idx) += ProjectedSavings(Idx)
          Else
            mtEntries(Idx) = mtZeroValue
          End If
        Next
        ' Now we have a row of values and a row descriptor, add it to the listview.
        mcItemsListed += 1
        ' If the savings subtotal is not to be shown the savings items are listed.
        If Not mnuProjection_Spreadsheet_Subtotal_Saving.Checked Then
          ' add the blank line if this is the first item detail
          If bIsFIrstLine Then
            bIsFIrstLine = False
            ' AddLine_Blank itself adds nothing in group mode, since AddRegardless is False.
            Call AddLine_Blank(Convert.ToInt32(ProjectionGroup.SavingSetAsides).ToString, False, LocalINIValues.HiliteOutgoNumbersOnly, True)
          End If
          ' add the category title
          If bAddCategory Then
            If Not mbShowGroups Then
              ' The category title row appears only outside group mode, where the group header
              ' does not name the section.
              Call AddPaymentCategory(strSAVING, ProjectionGroup.SavingSetAsides, strSAVINGS_ID)
            End If
            bAddCategory = False
          End If
          ' add the detail to the listview
          Call AddProjectionItem((tmpSavingsCategory & oSavingsBill.Name), Convert.ToInt32(ProjectionGroup.SavingSetAsides).ToString, mtEntries, False, oSaving.Key, False, LocalINIValues.HiliteOutgoNumbersOnly)
        End If
        ' sum the amounts to use in the subtotal
        For Idx As Integer = 0 To miNumericColumns
          If ProjectedSavings(Idx) <> 0 Then
            mcSubtotals(Idx) += ProjectedSavings(Idx)
          End If
        Next
      End If
    Next
    ' mcSavingsTotal receives the sum over all columns in both display modes.
    If mcItemsListed > 0 Then
      If mnuProjection_Spreadsheet_Subtotal_Saving.Checked Then
        ' add a blank line above the subtotal
        AddLine_Blank(Convert.ToInt32(ProjectionGroup.SavingSetAsides).ToString, , LocalINIValues.HiliteOutgoNumbersOnly, True)
        ' add the subtotal
        For Idx As Integer = 0 To miNumericColumns
          If mcSubtotals(Idx) <> 0 Then
            mtEntries(Idx) = TextConvert.MoneyFormat(mcSubtotals(Idx), False, 2, False)
            ' Totaling each column
            mcSavingsTotal += mcSubtotals(Idx)
          Else
            mtEntries(Idx) = mtZeroValue
          End If
        Next
        tmpTotTxt = strSAVINGS_TOTAL
        Call AddProjectionItem(tmpTotTxt, Convert.ToInt32(ProjectionGroup.SavingSetAsides).ToString, mtEntries, True, strSUBTOTAL_KEY, False, LocalINIValues.HiliteOutgoNumbersOnly, False, False, True)
      Else
        For Idx As Integer = 0 To miNumericColumns
          mcSavingsTotal += mcSubtotals(Idx)
        Next
      End If
    End If
  End Sub

  Private Sub AddProjectionOutgo()
    ' add a line only consisting of dashes to the spreadsheet just above the outgo total
    Call AddLine_Underline(Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, "---------------------", False, LocalINIValues.HiliteOutgoNumbersOnly)
    ' Add a total of outgo
    Dim TextConvert As New C_StringMethods

    Dim cc As Integer
    For cc = 0 To mtEntries.GetUpperBound(0)
      ' The outgo total is the five outgo totals only; income is not included. Each total array
      ' must be at least as long as mtEntries.
      mtEntries(cc) = TextConvert.MoneyFormat(mcSpendingMoneyTotals(cc) + mcPaymentColumnTotals(cc) + mcCreditCardColumnTotals(cc) + mcSpecialFocusTotals(cc) + mcSavingsTotals(cc), False, 2, False)
    Next
    Call AddProjectionItem(strOUTGO, Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, mtEntries, , , , LocalINIValues.HiliteOutgoNumbersOnly)

  End Sub

  ' the projection cash flow is the amount of cash existing before any payments are made.  
  ' The on hand at beginning of next occurrence = cushion + ledger available - tt cash outgo
  ' this occurrence.
  Private Sub AddProjectionRemaining()
    Call AddLine_Underline(Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, "===========", , False)
    Dim moLedgers As C_Ledgers = New C_Ledgers(gtApp_Ledgers_Path)
    Dim moLedger As C_Ledger = moLedgers.ItemByParentKey(strCUSHION_KEY)
    Dim newLedger As C_NewLedger = New C_NewLedger
    ' A missing cushion ledger is created and saved, so later runs find it, and this run starts
    ' from 0.
    If moLedger Is Nothing Then
      moLedgers.Add(newLedger.NewLedger(LedgerType.Cushion, strCUSHION_KEY))
      moLedgers.Save()
      mcOnHand(0) = 0
    Else
      mcOnHand(0) = moLedger.CurrentBalance
    End If
    Dim tmpRemainingColumn() As Decimal = New Decimal(miNumericColumns) {}
    ' Remaining cash = on hand + ledgers + income - all five outgo totals. Example: 200 + 0 +
    ' 1,000 - 900 = 300, which becomes the on hand of the next column.
    tmpRemainingColumn(0) = mcOnHand(0) + mcLedgers(0) + mcIncomeColumnTotals(0) - _
        mcSpendingMoneyTotals(0) - mcPaymentColumnTotals(0) - mcCreditCardColumnTotals(0) - _
        mcSpecialFocusTotals(0) - mcSavingsTotals(0)

    ' the On-Hand of each column is the remaining cash of the column before it
    Dim idx As Integer
    For idx = 1 To miNumericColumns
      mcOnHand(idx) = tmpRemainingColumn(idx - 1)
      tmpRemainingColumn(idx) = mcOnHand(idx) + mcLedgers(idx) + mcIncomeColumnTotals(idx) - _
        mcSpendingMoneyTotals(idx) - mcPaymentColumnTotals(idx) - mcCreditCardColumnTotals(idx) - _
        mcSpecialFocusTotals(idx) - mcSavingsTotals(idx)
    Next

    Dim TextConvert As New C_StringMethods
    For idx = 0 To miNumericColumns
      mtEntries(idx) = TextConvert.MoneyFormat(tmpRemainingColumn(idx), False, 2, False)
    Next

    mcRemainingTotal = tmpRemainingColumn(miNumericColumns)

    ' we now have a Remaining row, of values
    ' and a row descriptor, so add it into the listview
    Dim tmpTxt As String = strNET_CASH_FLOW
    Call AddProjectionItem(tmpTxt, Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, mtEntries, False, tmpTxt, True, , , , , , , , True)

    ' Net cash with pay
    Dim tmpCashWPay(miNumericColumns) As Decimal
    ' Column 0's change is measured against the starting on hand; each later column against the
    ' column before it. Example: on hand 200, remaining 300 gives +100.
    tmpCashWPay(0) = tmpRemainingColumn(0) - mcOnHand(0)
    For idx = 1 To miNumericColumns
      tmpCashWPay(idx) = tmpRemainingColumn(idx) - tmpRemainingColumn(idx - 1)
    Next

    mtEntries(0) = " "
    For idx = 0 To miNumericColumns
      mtEntries(idx) = TextConvert.MoneyFormat(tmpCashWPay(idx), False, 2, False)
    Next
    tmpTxt = strPLUS_MINUS
    Call AddProjectionItem(tmpTxt, Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, mtEntries, False, tmpTxt, True)
    ' save the bottom line index to use when adding the total paid with credit card amount
    miBottomLineIndex = lvwProjection_Projection.Items.Count
  End Sub
  Private Sub AddCreditCardPaymentsRow()
    ReDim mtEntries(miNumericColumns)
    Dim transferMade As Boolean = False
    Dim TextConvert As New C_StringMethods
    For i As Integer = 0 To miNumericColumns
      ' Only positive amounts are written; other cells stay Nothing after the ReDim, not
      ' mtZeroValue. The row is added only if at least one column is positive.
      If mcCreditCardPaymentTotals(i) > 0 Then
        mtEntries(i) = TextConvert.MoneyFormat(mcCreditCardPaymentTotals(i), False, 2, False)
        transferMade = True
      End If
    Next
    If transferMade Then
      AddLine_Blank(Convert.ToInt32(ProjectionGroup.TotalOutgo), True)
      Call AddProjectionItem(strPAID_WITH_CC, Convert.ToInt32(ProjectionGroup.TotalOutgo).ToString, mtEntries, , _
          strPAID_WITH_CC, False, False, False, True)
    End If
  End Sub

  ' Add the projection On hand item. Takes into account Ledger opening balances. The Cushion and Set Aside lines
  ' can be switched depending on whether or not they are shown in group mode.
  Private Sub AddProjectionOnHand()
    ' the starting Available cash is always the cushion amount. The first time this sub is executed, 
    ' it is surely 0 because its value is set after the processing of the first column is completed
    ' find the availablecash row. Visual Basic doesn't throw an error if the item is not found.
    Dim bSwitchSetAsides As Boolean = mbShowGroups
    ' first occurrence, must use this to get the column values
    If bSwitchSetAsides Then
      AddCushionRow()
      AddLedgerRow()
    Else
      AddLedgerRow()
      AddCushionRow()
    End If

    Dim voListItem As New ListViewItem
    For Each voListItem In lvwProjection_Projection.Items
      If voListItem.Tag = strTOTAL_AVAIL_KEY Then Exit For
    Next
    ' update the values left to right so that starting with the 2nd column remaining cash will become the cash on hand....
    Dim NewVal As Decimal
    Dim TextConvert As New C_StringMethods
    For idx As Integer = 1 To voListItem.SubItems.Count - 1
      ' Subitem 0 is the description, so the value in subitem idx belongs to numeric column idx -
      ' 1. Example: subitem 1 adds mcOnHand(0) and mcLedgers(0).
      NewVal = TextConvert.DecimalFromText(voListItem.SubItems(idx).Text) + mcOnHand(idx - 1) + mcLedgers(idx - 1)
      voListItem.SubItems(idx).Text = TextConvert.MoneyFormat(NewVal, False, 2, False)
      If NewVal < 0 Then
        voListItem.SubItems(idx).ForeColor = mrAmountWarningForecolor
      End If
    Next
  End Sub

#End Region

#Region "Add item methods"

  Private Sub AddLine_Blank(ByVal GroupName As String, Optional ByVal AddRegardless As Boolean = False, _
      Optional ByVal Hilite As Boolean = False, Optional ByVal FirstGroupLine As Boolean = False)
    ' In group mode blank spacer lines are skipped unless AddRegardless is set.
    If Not mbShowGroups OrElse AddRegardless Then
      Dim tEntries(mtEntries.GetUpperBound(0)) As String
      For idx As Integer = 0 To tEntries.GetUpperBound(0)
        tEntries(idx) = " "
      Next
      Call AddProjectionItem(" ", GroupName, tEntries, , , , Hilite, , , , , , FirstGroupLine)
    End If
  End Sub

  Private Sub AddCushionRow()
    ReDim mtEntries(miNumericColumns)
    Dim TextConvert As New C_StringMethods
    For i As Integer = 0 To miNumericColumns
      If mcOnHand(i) <> 0 Then
        mtEntries(i) = TextConvert.MoneyFormat(mcOnHand(i), False, 2, False)
      Else
        mtEntries(i) = mtZeroValue
      End If
    Next
    Call AddProjectionItem(strCUSHION, Convert.ToInt32(ProjectionGroup.MoneyOnHand).ToString, mtEntries, , _
        strCUSHION_KEY, True, , True)
  End Sub
  Private Sub AddLedgerRow()
    ReDim mtEntries(miNumericColumns)
    Dim TextConvert As New C_StringMethods
    Dim SetAside As Boolean = False
    For i As Integer = 0 To miNumericColumns
      ' Only positive ledger amounts are shown, and the row is skipped if none are.
      If mcLedgers(i) > 0 Then
        mtEntries(i) = TextConvert.MoneyFormat(mcLedgers(i), False, 2, False)
        SetAside = True
      Else
        mtEntries(i) = mtZeroValue
      End If
    Next
    If SetAside Then
      Call AddProjectionItem(strLEDGERS, Convert.ToInt32(ProjectionGroup.MoneyOnHand).ToString, mtEntries, , _
          strLEDGERS, , , True)
    End If
  End Sub

  Private Sub AddPaymentCategory(ByVal CatDesc As String, Optional ByVal ProjGroup As ProjectionGroup = ProjectionGroup.BillPayments, _
      Optional ByVal RowTag As String = "")
    Dim liPaymentCatRow As New ListViewItem
    liPaymentCatRow.UseItemStyleForSubItems = False
    With liPaymentCatRow
      ' when row is tagged with strSAVINGS_ID we know it is the savings category row
      .Group = lvwProjection_Projection.Groups(Convert.ToInt32(ProjGroup).ToString)
      .Tag = RowTag
      .SubItems(0).Text = CatDesc
      If Not mbShowGroups Then
        .SubItems(0).ForeColor = mrBillCategoryForecolor
      End If
      For i As Integer = 0 To miNumericColumns
        ' Each blank cell keeps the category row as wide as the numeric columns, so it can take
        ' the highlight color.
        .SubItems.Add(Space(1))
        If LocalINIValues.HiliteOutgoNumbersOnly Then
          .SubItems(i + 1).BackColor = mrOutgoHighlightBackcolor
        End If
      Next
    End With
    lvwProjection_Projection.Items.Add(liPaymentCatRow)
  End Sub

  Private Sub AddProjectionColumn(ByVal ColText As String, ByVal ColWidth As Integer, _
      ByVal ColAlign As HorizontalAlignment)
    Dim cColumn As New ColumnHeader
    With cColumn
      .Text = ColText
      .Width = ColWidth
      .TextAlign = ColAlign
    End With
    lvwProjection_Projection.Columns.Add(cColumn)
  End Sub

  Private Sub AddProjectionItem(ByVal Desc As String, ByVal GrpKey As String, ByVal ColEntries() As String, _
      Optional ByVal HiliteDesc As Boolean = False, Optional ByVal ItemKey As String = "", _
      Optional ByVal RedNegatives As Boolean = False, Optional ByVal HiliteRow As Boolean = False, _
      Optional ByVal OnHandLine As Boolean = False, Optional ByVal PaidWithCreditCard As Boolean = False, _
      Optional ByVal Italisize As Boolean = False, Optional ByVal AddToTempListview As Boolean = False, _
      Optional ByVal AddToTempListviewOnly As Boolean = False, Optional ByVal FirstGroupLine As Boolean = False, _
      Optional ByVal NetCashFlowLine As Boolean = False)
    ' add a projection item to the spreadsheet, or the list, collect all column entries
    ' by using optional parameters, only needed values must be passed.
    Dim lT As New ListViewItem
    lT.UseItemStyleForSubItems = False
    Dim CategoryKey As String = String.Empty
    With lT
      ' the group will be empty when single pass mode is not in effect
      If GrpKey.Length > 0 Then
        .Group = lvwProjection_Projection.Groups(GrpKey)
        CategoryKey = lvwProjection_Projection.Groups(GrpKey).Name
      End If
      .Tag = ItemKey
      .SubItems(0).Text = Desc
      For idx As Integer = 0 To ColEntries.GetUpperBound(0)
        .SubItems.Add(ColEntries(idx))
        ' Colors take precedence in this order: credit card forecolor, then row highlight, then
        ' red for negative numbers.
        If PaidWithCreditCard Then
          .SubItems(idx + 1).ForeColor = mrCreditCardPaymentForecolor
          If HiliteRow Then
            .SubItems(idx + 1).BackColor = mrOutgoHighlightBackcolor
          End If
        ElseIf HiliteRow Then
          .SubItems(idx + 1).BackColor = mrOutgoHighlightBackcolor
        ElseIf RedNegatives AndAlso IsNumeric(ColEntries(idx)) AndAlso Convert.ToDecimal(ColEntries(idx)) < 0 Then
          .SubItems(idx + 1).ForeColor = mrAmountWarningForecolor
        End If
      Next

      If HiliteDesc Then
        Dim oFont As Font = .SubItems(0).Font
        ' Group names are ProjectionGroup values as numeric text, so the name converts to a number
        ' for the comparison.
        If CategoryKey.Length > 0 AndAlso CDbl(CategoryKey) = ProjectionGroup.CreditCardPayments Then
          If Italisize Then
            .SubItems(0).Font = New Font(oFont.FontFamily, oFont.Size, FontStyle.Italic)
          Else
            .SubItems(0).ForeColor = mrCreditCardPaymentForecolor
          End If
        Else
          .SubItems(0).Font = New Font(oFont.FontFamily, oFont.Size, FontStyle.Italic)
        End If

      End If
    End With
    If AddToTempListviewOnly Then
      moTempListview.Items.Add(lT)
    Else
      Select Case OnHandLine
        Case True
          ' On-hand rows go to the top of the list, and the inserted row is left unselected.
          lvwProjection_Projection.Items.Insert(0, lT)
          lvwProjection_Projection.Items(0).Selected = False
        Case Else
          lvwProjection_Projection.Items.Add(lT)
          If AddToTempListview Then
            ' A clone is added, because a ListViewItem cannot belong to two ListViews at once.
            ' Mono's Clone leaves out the Group that AddProjectionSavings reads, so it is copied.
            Dim lTClone As ListViewItem = CType(lT.Clone, ListViewItem)
            lTClone.Group = lT.Group
            moTempListview.Items.Add(lTClone)
          End If
      End Select
    End If
    If NetCashFlowLine Then
      Dim liIndex As Integer = lvwProjection_Projection.Items.Count - 1
      ' The bound runs one past the entries to cover the description subitem as well.
      For idx As Integer = 0 To ColEntries.GetUpperBound(0) + 1
        lvwProjection_Projection.Items(liIndex).SubItems(idx).BackColor = mrFirstColumnBackcolor
      Next
    End If
  End Sub

  Private Sub AddLine_Underline(ByVal GroupName As String, ByVal TheUnderline As String, _
      Optional ByVal IsIncome As Boolean = False, Optional ByVal Hilite As Boolean = False)
    ' set the underline for an unequal number of columns
    SetColumnEntries(TheUnderline)
    If IsIncome Then
      ' The first entry is blanked so the underline skips the first numeric column.
      mtEntries(0) = String.Empty
    End If
    Call AddProjectionItem(Space(1), GroupName, mtEntries, , , , Hilite)
  End Sub

  ''' <summary>
  ''' Builds a bill with a blank pattern that carries the card's unscheduled payments, so card
  ''' payments can be projected like any bill.
  ''' </summary>
  Private Function BuildDummyCreditCardBill(ByRef CCard As C_Credit_Card) As C_Bill
    Dim oBill As New C_Bill

    oBill.Name = CCard.GetCardNameWithStatus
    oBill.HowIsPaid = CCard.HowIsPaid
    oBill.TypeOfPattern = PatternType.Unpredictable
    oBill.Pattern = New C_BlankPattern
    oBill.LifeSpan = New C_Lifespan
    oBill.Active = True
    ' This bill is set up with a blank pattern, the HowIsPaid is also all set up
    ' All that remains is to add the unscheduled Payments to it.
    For Each item As C_Unscheduled_Payment In CCard.PaymentItems
      oBill.AddUnscheduledPayment(item)
    Next
    ' this dummy bill is all set up ready to run
    Return oBill
  End Function

#End Region

End Class
