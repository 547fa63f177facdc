''' <summary>
''' Deletes a user's history older than a chosen number of months from many separately stored data
''' sets: incomes, bills, spending money, weekly schedules, credit cards, special focus funds,
''' savings, the transaction register and payment files. The cut-off date is recalculated whenever
''' the month count changes. OK asks for confirmation, then DeleteHistory runs the per-area Delete
''' steps in a fixed order, writes the deletion date to the local INI and refreshes the main window.
''' The steps share maThresholdDate, the ledger set moLedgers and the counter miCounter.
''' ProjectionDates must be assigned before OK, because several steps read moProjectionDates.
''' </summary>
Public Class F_Delete_History

    ''' <summary>
    ''' ar appends to arrays and st sorts a pair of parallel arrays; both are used only when regular
    ''' bill amount changes are removed.
    ''' </summary>
    Private ar As New C_Arrays
    Private st As New C_String_Sort_DEC
    ''' <summary>
    ''' The cut-off date: each step that uses it removes items dated before it, and the date itself
    ''' is kept.
    ''' </summary>
    Private maThresholdDate As Date
    ''' <summary>
    ''' Each Delete step resets this count of removed items and then writes to it, so it only ever
    ''' reflects the step that ran last. DeleteHistory reads it right after a ledger step to decide
    ''' whether ledgers need saving.
    ''' </summary>
    Private miCounter As Integer = 0
    Private miProjectionMonths As Integer = 0
    Private moDeleteDates As C_Projection_Dates
    Private moProjectionDates As C_Projection_Dates
    ''' <summary>
    ''' Loaded once when the form is created. Every ledger step edits this one in-memory set, and
    ''' DeleteHistory saves it at most once, at the end.
    ''' </summary>
    Private moLedgers As New C_Ledgers(gtApp_Ledgers_Path)

    Private Sub F_Delete_History_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels the dialog, and SuppressKeyPress keeps the key from also reaching the
        ' focused control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Delete_History_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The threshold is computed on load, so it is valid even if the user never changes the
        ' month count.
        CalculateThreshold()
    End Sub

    Private Sub btnBackup_Click(sender As System.Object, e As System.EventArgs) Handles btnBackup.Click
        ' Only the constructor of C_TakeABackup is called, with its message flag off, and focus
        ' then goes back to the month box.
        Dim blnShowMessage As Boolean = False
        Dim oBackup As New C_TakeABackup(blnShowMessage)
        nudMonths.Focus()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim oFormMethods As New C_FormMethods
        ' Nothing is deleted unless the user confirms. On refusal only the focus changes.
        If oFormMethods.UserIsSerious(Me, "Delete information more than " & nudMonths.Value.ToString & " months old?", "Delete Old Info", False, True) Then
            ' Pending window messages are processed so the form can repaint after the confirmation
            ' box closes and before the long deletion starts.
            Application.DoEvents()
            DeleteHistory()
            Dim oDateMethods As New C_DateMethods
            ' The date of this deletion is written to the local INI values and saved to disk
            ' straight away.
            LocalINIValues.OldInfoLastDeleteDate = oDateMethods(Now())
            LocalINIValues.WriteINI()
            Dim oMsg As New C_SetOldInfoDeleteMsg
            ' The main window is switched to the Allowance panel before the success message is
            ' shown.
            moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
            MessageBox.Show("Old information successfully deleted", "Delete Old Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            nudMonths.Focus()
        End If
    End Sub

    Private Sub Checkbox_CheckedChanged(sender As Object, e As System.EventArgs)
        ' RED is just True, so the first case matches a checked box, which turns blue; an
        ' unchecked box goes back to black.
        Const RED As Boolean = True
        Dim chkBox As CheckBox = DirectCast(sender, CheckBox)
        Select Case chkBox.Checked
            Case RED
                chkBox.ForeColor = Color.Blue
            Case Else
                chkBox.ForeColor = Color.Black
        End Select
    End Sub

    Private Sub nudMonths_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudMonths.ValueChanged
        CalculateThreshold()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Several steps read payment, income and spending-money start and end dates from this object.
    ''' Deleting without setting it first fails when it is dereferenced.
    ''' </summary>
    Public WriteOnly Property ProjectionDates As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property

    ''' <summary>
    ''' Added to the chosen month count to size the date range built at the start of DeleteHistory.
    ''' </summary>
    Public WriteOnly Property ProjectionMonths() As Integer
        Set(ByVal value As Integer)
            miProjectionMonths = value
        End Set
    End Property


#End Region

#Region "Private Methods"

    ''' <summary>
    ''' The threshold is the first day of the current month moved back nudMonths months. For
    ''' example, any day in the ninth month with 6 selected gives the first day of the third month.
    ''' </summary>
    Private Sub CalculateThreshold()
        Dim oDateMethods As New C_DateMethods
        maThresholdDate = oDateMethods.GetFirstDateInMonth(Now())
        maThresholdDate = maThresholdDate.AddMonths(-nudMonths.Value)
        oDateMethods = Nothing
    End Sub

    ''' <summary>
    ''' Removes credit card ledger transactions dated before the threshold, one ledger per card key.
    ''' The count each call leaves in iCount is added to miCounter. Nothing is saved here, because
    ''' the ledgers are saved by DeleteHistory.
    ''' </summary>
    Private Sub DeleteCreditCardLedgerTransactions()
        Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oKeys As List(Of String) = oCreditCards.AllKeys
        miCounter = 0
        Dim iCount As Integer = 0
        For Each strCreditCardKey In oKeys
            moLedgers.ItemByParentKey(strCreditCardKey).RemoveTransactionsBeforeDate(maThresholdDate, iCount)
            miCounter += iCount
        Next
        oKeys = Nothing
    End Sub


    ''' <summary>
    ''' Works in two phases. First it collects a card key and statement key pair for every statement
    ''' dated before the threshold. Then it removes each statement's transactions and the statement
    ''' itself, and saves all cards once. Because of the gathering phase, no card or statement list
    ''' is changed while it is being iterated.
    ''' </summary>
    Private Sub DeleteCreditCardReconciledStatements()
        Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCC As C_Credit_Card
        Dim oListOfDeletedStatements As New List(Of C_Credit_Cards_Statement)
        Dim oStatement As C_Credit_Cards_Statement
        Dim oKeys As New List(Of String)
        Dim strTransactionKey As String = String.Empty
        For Each oCC In oCCs.Items
            If oCC.HasStatement Then
                oListOfDeletedStatements = oCC.StatementsBeforeDate(maThresholdDate)
                If oListOfDeletedStatements.Count > 0 Then
                    For Each oStatement In oListOfDeletedStatements
                        ' A tab joins the two keys, and the second phase splits on it. For
                        ' example, card CC1 with statement S7 becomes "CC1<tab>S7", which splits
                        ' back into CC1 and S7. So neither key may contain a tab.
                        strTransactionKey = oCC.Key & vbTab & oStatement.Key
                        oKeys.Add(strTransactionKey)
                    Next
                End If
            End If
        Next
        oListOfDeletedStatements = Nothing

        Dim iIndex As Integer
        If oKeys.Count > 0 Then
            Dim strValues() As String = {}
            iIndex = 0
            For Each strTransactionKey In oKeys
                strValues = strTransactionKey.Split(vbTab)
                iIndex = oCCs.IndexOf(strValues(0))
                oCC = oCCs.Items(iIndex)
                ' The statement's transactions are removed first, and then the statement is looked
                ' up by key and removed from the card.
                oCC.RemoveTransactionsByStatementKey(strValues(1))
                oStatement = oCC.StatementItemByKey(strValues(1))
                oCC.RemoveStatement(oStatement)
                oCCs.Items(iIndex) = oCC
            Next
            ' The card file is written only when at least one statement matched.
            oCCs.Save()
        End If
        oKeys = Nothing
        oCC = Nothing
        oCCs = Nothing
        oStatement = Nothing
    End Sub

    ''' <summary>
    ''' Removes card payments paid before the threshold and saves the cards only if some were
    ''' removed. DeleteHistory does not read this count, because the two steps that follow overwrite
    ''' miCounter.
    ''' </summary>
    Private Sub DeleteCreditCardPaidPayments()
        Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        miCounter = 0
        Dim iCount As Integer = 0
        For Each oCC As C_Credit_Card In oCCs.Items
            oCC.RemoveAllPaymentsPaidBefore(maThresholdDate, iCount)
            miCounter += iCount
        Next
        If miCounter > 0 Then
            oCCs.Save()
        End If
        oCCs = Nothing
    End Sub

    ''' <summary>
    ''' The order matters because each step resets miCounter. Ledger changes are detected by
    ''' checking the counter immediately after the cushion, spending, regular bill, unscheduled
    ''' bill, credit card, special focus and saving ledger steps. The other steps save their own
    ''' files themselves, and the shared ledgers are saved once at the end.
    ''' </summary>
    Private Sub DeleteHistory()
        Dim oFM As New C_FormMethods
        oFM.TurnOnHourglass()
        moDeleteDates = New C_Projection_Dates(Convert.ToInt32(nudMonths.Value) + miProjectionMonths, maThresholdDate)
        Dim blnSaveLedgers As Boolean = False
        miCounter = 0
        Dim oCushionLedger As C_Ledger = moLedgers.ItemByParentKey(strCUSHION_KEY)
        ' The cushion ledger is trimmed directly here, with miCounter reset just before so that it
        ' holds only this removal count.
        oCushionLedger.RemoveTransactionsBeforeDate(maThresholdDate, miCounter)
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteRegularIncomeAmountChanges()
        DeleteUnpredictableIncomeExpectedDeposits()
        DeleteWeeklySchedules()
        DeleteSpendingMoneyChanges()
        Dim oSpendingLedger As C_Ledger = moLedgers.ItemByParentKey(strSPENDING_MONEY_KEY)
        miCounter = 0
        oSpendingLedger.RemoveTransactionsBeforeDate(maThresholdDate, miCounter)
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteRegularBillAmountChanges()
        DeleteRegularBillUnscheduledPayments()
        DeleteRegularBillLedgerTransactions()
        ' This check sees only the count from DeleteRegularBillLedgerTransactions, the last step
        ' to set miCounter.
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteUnscheduledBillUnscheduledPayments()
        DeleteUnscheduledBillLedgerTransactions()
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteCreditCardPaidPayments()
        DeleteCreditCardReconciledStatements()
        DeleteCreditCardLedgerTransactions()
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteSpecialFocus()
        DeleteSpecialFocusLedgerTransactions()
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteSavingLedgerTransactions()
        If miCounter > 0 Then
            blnSaveLedgers = True
        End If
        DeleteTransactionRegisterEntries()
        DeletePayBillsData()
        If blnSaveLedgers Then
            moLedgers.Save()
        End If
        oFM.TurnOnArrow()
    End Sub

    Private Sub DeleteTransactionRegisterEntries()
        Dim oTRE As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        ' RemoveByDate returns how many entries it removed, and the register is saved only when
        ' that number is positive.
        miCounter = oTRE.RemoveByDate(maThresholdDate)
        If miCounter > 0 Then
            oTRE.Save()
        End If
        oTRE = Nothing
    End Sub

    ''' <summary>
    ''' Deletes payment files from the data folder whose name matches the payments prefix and whose
    ''' date, taken from the file name, falls before the threshold. The dates are compared as
    ''' strings, so both must be in the same sortable form. A file dated on the threshold is kept.
    ''' Files are deleted directly, so there is nothing to save afterwards.
    ''' </summary>
    Private Sub DeletePayBillsData()
        Dim strLastDateToKeep As String = New C_DateMethods().ConvertToSortDate(maThresholdDate)
        miCounter = 0
        Dim strDirPath As String = gtApp_Data_Folder
        Dim oDirInfo As New IO.DirectoryInfo(strDirPath)
        Dim oBuildPaths As New C_BuildPaths
        Dim strFilePrefix As String = oBuildPaths.PaymentsFilePrefix()
        Dim oFiles() As IO.FileInfo = oDirInfo.GetFiles(strFilePrefix & "*.xml")
        For Each oFile As IO.FileInfo In oFiles
            If oBuildPaths.PaymentsFileDate(oFile.FullName) < strLastDateToKeep Then
                IO.File.Delete(oFile.FullName)
                miCounter += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each bill with a pattern other than Unpredictable or None, every amount change starting
    ''' on or before PaymentsEndDate(-1) is applied to the bill and projected. A change that yields
    ''' no projected payments is marked for removal. Each removal then loads the bills again from
    ''' disk, removes that change by its key and saves.
    ''' </summary>
    Private Sub DeleteRegularBillAmountChanges()
        miCounter = 0
        Dim oSaveBill As C_Bill
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim strSortArray() As String = {}
        Dim strAmountChangeKeysArray() As String = {}
        For Each oBill As C_Bill In oBills.Items
            If Not oBill.TypeOfPattern = PatternType.Unpredictable AndAlso
                Not oBill.TypeOfPattern = PatternType.None Then
                oSaveBill = oBills.ItemByKey(oBill.Key)
                Dim iSequenceNo As Integer = -1
                For Each oAmountChange As C_Amount_Change In oBill.AmountChangeItems
                    If oAmountChange.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate(-1).SortDateString Then
                        oSaveBill.NormalAmount = oAmountChange.Amount
                        oSaveBill.LifeSpan = oAmountChange.LifeSpan
                        Dim oGP As New C_Get_Projection_Payments(oSaveBill, moProjectionDates, True)
                        If oGP.ProjectionPayments.Count <= 0 Then
                            iSequenceNo += 1
                            ' The sort key is the bill key followed by a 10-digit zero-padded
                            ' sequence number that starts at 0 for each bill. For example, bill
                            ' B12's first match gives B120000000000. The amount change key is
                            ' stored at the same index.
                            ar.AddStringToArray(strSortArray, oBill.Key & iSequenceNo.ToString.PadLeft(10, "0"))
                            ar.AddStringToArray(strAmountChangeKeysArray, oAmountChange.Key)
                            miCounter += 1
                        End If
                    End If
                Next
            End If
        Next
        oSaveBill = Nothing
        If strSortArray.Count > 0 Then
            ' Both arrays are sorted together, so each sort key stays paired with its amount
            ' change key.
            st.Sort(strSortArray, strAmountChangeKeysArray, True)
            Dim strBKey As String = String.Empty
            Dim iBillIndex As Integer
            For i = 0 To strSortArray.Count - 1
                ' Dropping the last 10 characters recovers the bill key: B120000000000 becomes
                ' B12.
                strBKey = strSortArray(i).Substring(0, strSortArray(i).Length - 10)
                oBills = New C_Bills(gtApp_Bills_Path)
                iBillIndex = oBills.IndexOf(strBKey)
                Dim oB As C_Bill = oBills.Item(iBillIndex)
                oB.RemoveAtAmountChange(oB.AmountChangeIndexOf(strAmountChangeKeysArray(i)))
                oBills.Item(iBillIndex) = oB
                oB = Nothing
                oBills.Save()
                oBills = Nothing
            Next
        End If
    End Sub

    Private Sub DeleteRegularBillLedgerTransactions()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oKeys As List(Of String) = oBills.RegularKeys
        miCounter = 0
        Dim iCount As Integer = 0
        For Each strBillKey In oKeys
            ' Unlike the payment step above, this one uses the threshold date. Regular bill
            ' ledgers are only changed in memory here.
            moLedgers.ItemByParentKey(strBillKey).RemoveTransactionsBeforeDate(maThresholdDate, iCount)
            miCounter += iCount
        Next
    End Sub

    ''' <summary>
    ''' Removes unscheduled payments on regular bills dated before the projection payments start
    ''' date, not the threshold. The bills are saved once, and only if something was removed.
    ''' </summary>
    Private Sub DeleteRegularBillUnscheduledPayments()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oKeys As List(Of String) = oBills.RegularKeys
        miCounter = 0
        Dim iCount As Integer = 0
        Dim oBill As C_Bill = Nothing
        Dim iBillIndex As Integer = 0
        For Each strBillKey In oKeys
            iBillIndex = oBills.IndexOf(strBillKey)
            oBill = oBills.Items(iBillIndex)
            oBill.RemoveBeforeDateUnscheduledPayments(moProjectionDates.PaymentsStartDate.BaseDate, iCount, True)
            If iCount > 0 Then
                miCounter += iCount
                oBills.Items(iBillIndex) = oBill
            End If
        Next
        If miCounter > 0 Then
            oBills.Save()
        End If
        oKeys = Nothing
        oBill = Nothing
        oBills = Nothing
    End Sub

    ''' <summary>
    ''' Works like the regular bill version but keeps its marks in a Hashtable. The key is a
    ''' 10-digit sequence number followed by the income key, and the value is the amount change key.
    ''' Hashtable order is not defined, so removals happen in no fixed order, and each one loads the
    ''' incomes again from disk and saves.
    ''' </summary>
    Private Sub DeleteRegularIncomeAmountChanges()
        miCounter = 0
        Dim oSaveIncome As C_Income
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oHash As New Hashtable
        For Each oIncome As C_Income In oIncomes.Items
            If Not oIncome.TypeOfPattern = PatternType.Unpredictable AndAlso
                Not oIncome.TypeOfPattern = PatternType.None Then
                oSaveIncome = oIncome
                Dim iSequenceNo As Integer = -1
                For Each oAmountChange As C_Income_Amount_Change In oIncome.AmountChangeItems
                    If oAmountChange.LifeSpan.StartDateSortString <= moProjectionDates.IncomeEndDate.SortDateString Then
                        oSaveIncome.NormalAmount = oAmountChange.Amount
                        oSaveIncome.LifeSpan = oAmountChange.LifeSpan
                        Dim oGP As New C_Get_Projection_Incomes(oSaveIncome, moProjectionDates, True)
                        If oGP.ProjectionIncomes.Count <= 0 Then
                            iSequenceNo += 1
                            ' Add throws if the key already exists. The per-income sequence number
                            ' combined with the income key makes each key unique, provided income
                            ' keys are unique.
                            oHash.Add(iSequenceNo.ToString.PadLeft(10, "0") & oIncome.Key, oAmountChange.Key)
                            miCounter += 1
                        End If
                    End If
                Next
            End If
        Next
        If oHash.Count > 0 Then
            Dim strIKey As String = String.Empty
            Dim iIncomeIndex As Integer
            For Each oItem As DictionaryEntry In oHash
                ' Dropping the 10-character prefix leaves the income key: 0000000000I5 becomes I5.
                strIKey = oItem.Key.ToString.Substring(10)
                oIncomes = New C_Incomes(gtApp_Incomes_Path)
                iIncomeIndex = oIncomes.IndexOf(strIKey)
                Dim oIn As C_Income = oIncomes.Item(iIncomeIndex)
                oIn.RemoveAtAmountChange(oIn.AmountChangeIndexOf(oItem.Value))
                oIncomes.Item(iIncomeIndex) = oIn
                oIn = Nothing
                oIncomes.Save()
                oIncomes = Nothing
            Next
        End If
        oHash = Nothing
    End Sub

    Private Sub DeleteSavingLedgerTransactions()
        Dim oAS As New C_Savings(gtApp_Savings_Path)
        Dim oKeys As List(Of String) = oAS.AllKeys
        miCounter = 0
        Dim iCount As Integer = 0
        For Each strSavingKey In oKeys
            moLedgers.ItemByParentKey(strSavingKey).RemoveTransactionsBeforeDate(maThresholdDate, iCount)
            miCounter += iCount
        Next
        oKeys = Nothing
    End Sub

    Private Sub DeleteSpecialFocus()
        Dim oSF As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        ' RemoveExpired returns how many funds expired before the threshold, and the file is saved
        ' only if that is positive.
        miCounter = oSF.RemoveExpired(maThresholdDate)
        If miCounter > 0 Then
            oSF.Save()
        End If
        oSF = Nothing
    End Sub

    Private Sub DeleteSpecialFocusLedgerTransactions()
        Dim oSF As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim oKeys As List(Of String) = oSF.AllKeys
        miCounter = 0
        Dim iCount As Integer = 0
        For Each strSinkingKey In oKeys
            moLedgers.ItemByParentKey(strSinkingKey).RemoveTransactionsBeforeDate(maThresholdDate, iCount)
            miCounter += iCount
        Next
        oKeys = Nothing
    End Sub

    ''' <summary>
    ''' Only the first spending money item is processed. Scanning from the highest index down, the
    ''' first amount change that starts before the spending money start date is kept, and every
    ''' change below it is removed. For example, with four changes where index 2 is the first such
    ''' match, indexes 1 and 0 are removed and the count is 2.
    ''' </summary>
    Private Sub DeleteSpendingMoneyChanges()
        Dim oSM As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        Dim oSpendingMoney As C_Spending_Money = oSM.Item(0)
        miCounter = 0
        If oSpendingMoney.AmountChangeCount > 1 Then
            Dim oD As C_Date = moProjectionDates.SpendingMoneyStartDate(oSpendingMoney.FundedOn)
            For i = oSpendingMoney.AmountChangeCount - 1 To 0 Step -1
                If oSpendingMoney.AmountChangeItem(i).StartDateSortString < oD.SortDateString Then
                    ' If the match is index 0 there is nothing below it, so nothing is removed.
                    If i = 0 Then
                        Exit For
                    End If
                    ' Removing from the highest of these indexes down to 0 keeps the lower indexes
                    ' valid while items are being removed.
                    For x = i - 1 To 0 Step -1
                        oSpendingMoney.RemoveAmountChange(oSpendingMoney.AmountChangeItem(x))
                        miCounter += 1
                    Next
                    Exit For
                End If
            Next
        End If
        If miCounter > 0 Then
            oSM.Item(0) = oSpendingMoney
            oSM.Save()
        End If
        oSpendingMoney = Nothing
        oSM = Nothing
    End Sub

    Private Sub DeleteUnscheduledBillLedgerTransactions()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oKeys As List(Of String) = oBills.UnscheduledKeys
        miCounter = 0
        Dim iCount As Integer = 0
        For Each strBillKey In oKeys
            moLedgers.ItemByParentKey(strBillKey).RemoveTransactionsBeforeDate(maThresholdDate, iCount)
            miCounter += iCount
        Next
    End Sub

    Private Sub DeleteUnscheduledBillUnscheduledPayments()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oKeys As List(Of String) = oBills.UnscheduledKeys
        miCounter = 0
        Dim iCount As Integer = 0
        Dim oBill As C_Bill = Nothing
        Dim iBillIndex As Integer = 0
        For Each strBillKey In oKeys
            iBillIndex = oBills.IndexOf(strBillKey)
            oBill = oBills.Items(iBillIndex)
            ' Same as the regular bill step, except the final argument is False and only
            ' unscheduled bill keys are used.
            oBill.RemoveBeforeDateUnscheduledPayments(moProjectionDates.PaymentsStartDate.BaseDate, iCount, False)
            If iCount > 0 Then
                miCounter += iCount
                oBills.Items(iBillIndex) = oBill
            End If
        Next
        If miCounter > 0 Then
            oBills.Save()
        End If
        oKeys = Nothing
        oBill = Nothing
        oBills = Nothing
    End Sub

    Private Sub DeleteUnpredictableIncomeExpectedDeposits()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oKeys As List(Of String) = oIncomes.UnpredictableKeys
        miCounter = 0
        Dim iCount As Integer = 0
        Dim oIncome As C_Income = Nothing
        Dim iIncomeIndex As Integer = 0
        For Each strIncomeKey In oKeys
            iIncomeIndex = oIncomes.IndexOf(strIncomeKey)
            oIncome = oIncomes.Items(iIncomeIndex)
            ' Expected deposits dated before the projection income start date are removed, and the
            ' incomes are saved only if any were.
            oIncome.RemoveBeforeDateUnpredictableIncomes(moProjectionDates.IncomeStartDate.BaseDate, iCount)
            If iCount > 0 Then
                miCounter += iCount
                oIncomes.Items(iIncomeIndex) = oIncome
            End If
        Next
        If miCounter > 0 Then
            oIncomes.Save()
        End If
        oIncome = Nothing
        oIncomes = Nothing
    End Sub

    Private Sub DeleteWeeklySchedules()
        Dim oWS As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' RemoveBeforeDate returns how many schedules were removed, and the file is written only
        ' when that is positive.
        miCounter = oWS.RemoveBeforeDate(maThresholdDate)
        If miCounter > 0 Then
            oWS.Save()
        End If
        oWS = Nothing
    End Sub

#End Region

End Class
