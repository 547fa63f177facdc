''' <summary>
''' Fills a ledger list from the ledgers file. Each row shows the owner's name, then (optionally)
''' the balance as money text; its Tag is the ledger key and its group is named by the numeric
''' LedgerType, which callers read back with Convert.ToInt32(Group.Name).
''' </summary>
Public Class C_Populate_Ledger_Listview
    Private mbShowBalances As Boolean = True
    Private mbShowZeroBalances As Boolean = True
    Private moListview As ListView = Nothing

    ''' <summary>
    ''' With ShowBalances False the rows hold the name only. With ShowZeroBalances False, ledgers
    ''' whose current balance is zero are left out.
    ''' </summary>
    Public Sub AddListviewControl(ByVal LedgerListview As ListView, ByVal ShowBalances As Boolean, ByVal ShowZeroBalances As Boolean)
        moListview = LedgerListview
        mbShowBalances = ShowBalances
        mbShowZeroBalances = ShowZeroBalances
    End Sub

    ''' <summary>
    ''' One group per ledger type listed, in the order of the ledger summary. The non-check-register
    ''' and card activity ledgers are internal and get no group, so they are never listed.
    ''' </summary>
    Public Sub AddGroups()
        Dim leTypes() As M_Enums.LedgerType = {M_Enums.LedgerType.Cushion, M_Enums.LedgerType.SpendingMoney,
                                               M_Enums.LedgerType.Bill, M_Enums.LedgerType.CreditCard,
                                               M_Enums.LedgerType.SpecialFocus, M_Enums.LedgerType.Savings}
        moListview.Groups.Clear()
        Dim loGroup As ListViewGroup
        For Each leType As M_Enums.LedgerType In leTypes
            loGroup = New ListViewGroup
            Select Case leType
                Case M_Enums.LedgerType.Cushion
                    loGroup.Header = M_Members.strCUSHION
                Case M_Enums.LedgerType.SpendingMoney
                    loGroup.Header = M_Members.gtSpendingMoneyName
                Case M_Enums.LedgerType.Bill
                    loGroup.Header = "Bills"
                Case M_Enums.LedgerType.CreditCard
                    loGroup.Header = "Credit cards"
                Case M_Enums.LedgerType.SpecialFocus
                    loGroup.Header = "Sinking funds"
                Case M_Enums.LedgerType.Savings
                    loGroup.Header = "Savings"
            End Select
            loGroup.Name = Convert.ToInt32(leType).ToString
            moListview.Groups.Add(loGroup)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the rows. The spending money ledger is listed only when IncludeSpendingMoney is
    ''' True; money leaves it through Get Allowance, so the source lists leave it out.
    ''' </summary>
    Public Sub ListLedgers(ByVal IncludeSpendingMoney As Boolean)
        Dim loLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
        Dim loStringMethods As New C_StringMethods
        Dim loParentName As C_Ledger_Parent_Name = Nothing
        Dim loGroup As ListViewGroup
        Dim loItem As ListViewItem

        moListview.BeginUpdate()
        moListview.Items.Clear()
        For Each loLedger As C_Ledger In loLedgers.Items
            loGroup = moListview.Groups(Convert.ToInt32(loLedger.TypeOfLedger).ToString)
            If loGroup Is Nothing Then Continue For
            If loLedger.TypeOfLedger = M_Enums.LedgerType.SpendingMoney AndAlso Not IncludeSpendingMoney Then Continue For
            If loLedger.CurrentBalance = 0D AndAlso Not mbShowZeroBalances Then Continue For

            loItem = New ListViewItem
            If loParentName Is Nothing Then
                loParentName = New C_Ledger_Parent_Name(loItem, loLedger.ParentKey)
            Else
                loParentName.ListviewControl = loItem
                loParentName.ParentKey = loLedger.ParentKey
            End If
            loItem.Text = loParentName(loLedger.TypeOfLedger)
            If mbShowBalances Then
                loItem.SubItems.Add(loStringMethods.MoneyFormat(loLedger.CurrentBalance, False, 2, False))
            End If
            loItem.Tag = loLedger.Key
            loItem.Group = loGroup
            moListview.Items.Add(loItem)
        Next
        moListview.EndUpdate()
    End Sub
End Class
