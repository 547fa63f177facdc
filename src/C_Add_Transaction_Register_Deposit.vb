' Records a deposit in the transaction register and spreads it across ledgers. AddDeposit writes
' one register Add entry for the full deposit, then splits the amount between the listed savings
' and a remainder for the cushion ledger. Each share gets a cleared Withdraw register entry and an
' Add ledger transaction. Both collections are loaded once from their paths, changed in memory and
' saved together at the end.
Option Strict On
Option Explicit On

Public Class C_Add_Transaction_Register_Deposit

  ''' <summary>
  ''' SavingsName, SavingsKey and SavingsAmount are read by the same index, so they must be parallel
  ''' arrays. SavingsAmount is trimmed in place, so afterwards the caller's array holds the amounts
  ''' actually moved, up to the index where the deposit ran out.
  ''' </summary>
  Public Sub AddDeposit(Description As String, Memo As String, EntryDate As Date, DepositAmount As Decimal, SavingsName() As String, SavingsKey() As String, SavingsAmount() As Decimal)
    Dim loRegisterEntry As C_Transaction_Register_Entry
    loRegisterEntry = New C_Transaction_Register_Entry
    loRegisterEntry.Description = "Deposit: " & Description
    loRegisterEntry.Memo = Memo
    loRegisterEntry.EntryDate = EntryDate
    loRegisterEntry.Amount = DepositAmount
    loRegisterEntry.TransType = M_Enums.LedgerTransType.Add

    Dim loRegisterEntries As C_Transaction_Register_Entries
    loRegisterEntries = New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
    loRegisterEntries.Add(loRegisterEntry)

    '------------------------------------------------------------------------------------------
    'From each savings total, subtract the saving amount.
    'The remainder goes to pocket:
    '------------------------------------------------------------------------------------------
    Dim lcPocketAmount As Decimal = DepositAmount
    ' The pocket share is what remains after every requested savings amount. A 100 deposit with
    ' savings of 30 leaves 70, while savings of 30, 50 and 40 leave -20 and no pocket entry. With
    ' empty arrays the upper bound is -1, the loop is skipped and the whole deposit is pocket.
    For liInd As Integer = 0 To SavingsAmount.GetUpperBound(0)
      lcPocketAmount -= SavingsAmount(liInd)
    Next
    If lcPocketAmount > 0 Then
      loRegisterEntry = New C_Transaction_Register_Entry
      loRegisterEntry.Description = "Move to Unallocated"
      loRegisterEntry.Memo = ""
      loRegisterEntry.EntryDate = EntryDate
      loRegisterEntry.Amount = lcPocketAmount
      loRegisterEntry.TransType = M_Enums.LedgerTransType.Withdraw
      ' Transfer entries are marked cleared on the deposit date, whereas the deposit entry above
      ' is left uncleared.
      loRegisterEntry.DateCleared = EntryDate
      loRegisterEntries.Add(loRegisterEntry)
    End If

    Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
    '------------------------------------------------------------------------------------------
    'ADD THE POCKET DEPOSIT
    '------------------------------------------------------------------------------------------
    If lcPocketAmount > 0 Then
      Dim loTrans As New C_Ledgers_Transaction
      loTrans.Description = "Deposit: " & Description
      loTrans.Memo = Memo
      loTrans.TransactionDate = EntryDate
      loTrans.Amount = lcPocketAmount
      loTrans.TransType = M_Enums.LedgerTransType.Add
      loLedgers.ItemByParentKey(M_Members.strCUSHION_KEY).AddTransaction(loTrans)
    End If

    '------------------------------------------------------------------------------------------
    'For each savings total, subtract the saving amount.
    'Move amount to savings up to the amount available.
    '------------------------------------------------------------------------------------------
    Dim lcDepositAmount As Decimal = DepositAmount
    ' Savings are filled in array order until the deposit is used up. For 100 with savings 30, 50
    ' and 40, the moves are 30, 50 and then 40 trimmed to 20, after which the loop exits.
    For liInd As Integer = 0 To SavingsAmount.GetUpperBound(0)
      If (lcDepositAmount - SavingsAmount(liInd)) < 0 Then
        SavingsAmount(liInd) = lcDepositAmount
        lcDepositAmount = 0
      Else
        lcDepositAmount -= SavingsAmount(liInd)
      End If
      ' A share of zero, including one trimmed to zero, produces neither a register entry nor a
      ' ledger transaction.
      If SavingsAmount(liInd) > 0 Then
        'Add a register entry
        loRegisterEntry = New C_Transaction_Register_Entry
        loRegisterEntry.Description = "Move to " & SavingsName(liInd)
        loRegisterEntry.Memo = ""
        loRegisterEntry.EntryDate = EntryDate
        loRegisterEntry.Amount = SavingsAmount(liInd)
        loRegisterEntry.TransType = M_Enums.LedgerTransType.Withdraw
        loRegisterEntry.DateCleared = EntryDate
        loRegisterEntries.Add(loRegisterEntry)

        '------------------------------------------------------------------------------------------
        'ADD THE SAVINGS DEPOSITS
        '------------------------------------------------------------------------------------------
        'Add a savings ledger transaction
        Dim loTrans As New C_Ledgers_Transaction
        loTrans.Description = "Deposit: " & Description
        loTrans.Memo = Memo
        loTrans.OutgoCategoryKey = "X"
        loTrans.TransactionDate = EntryDate
        loTrans.Amount = SavingsAmount(liInd)
        loTrans.TransType = M_Enums.LedgerTransType.Add
        loLedgers.ItemByParentKey(SavingsKey(liInd)).AddTransaction(loTrans)
      End If
      If lcDepositAmount <= 0 Then
        Exit For
      End If
    Next
    ' Nothing is written to disk until every entry and transaction has been added.
    loRegisterEntries.Save()
    loLedgers.Save()
  End Sub
End Class
