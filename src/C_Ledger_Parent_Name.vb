''' <summary>
''' Names the owner of a ledger: the bill, card, sinking fund or saving whose key is the ledger's
''' ParentKey, or the fixed names of the unallocated and spending money ledgers. ListviewControl
''' and ParentKey may be reassigned to name another ledger with the same object; each owner file is
''' read once, on first use.
''' </summary>
Public Class C_Ledger_Parent_Name
    Private moBills As C_Bills = Nothing
    Private moCreditCards As C_Credit_Cards = Nothing
    Private moIncomes As C_Incomes = Nothing
    Private moListviewItem As ListViewItem = Nothing
    Private moSavings As C_Savings = Nothing
    Private moSinkingFunds As C_Sinking_Funds = Nothing
    Private mtParentKey As String = String.Empty

    Public Sub New(ByVal ListviewItem As ListViewItem, ByVal ParentKey As String)
        moListviewItem = ListviewItem
        mtParentKey = ParentKey
    End Sub

    ''' <summary>
    ''' When the owner is not found, or the type has no owner file, the row's own text is given.
    ''' </summary>
    Default Public ReadOnly Property ParentName(ByVal TypeOfLedger As M_Enums.LedgerType) As String
        Get
            Dim ltName As String = Nothing
            Select Case TypeOfLedger
                Case M_Enums.LedgerType.Cushion
                    ltName = M_Members.strCUSHION
                Case M_Enums.LedgerType.SpendingMoney
                    ltName = M_Members.gtSpendingMoneyName
                Case M_Enums.LedgerType.Bill
                    If moBills Is Nothing Then moBills = New C_Bills(M_Members.gtApp_Bills_Path)
                    Dim loBill As C_Bill = moBills.ItemByKey(mtParentKey)
                    If loBill IsNot Nothing Then ltName = loBill.Name
                Case M_Enums.LedgerType.CreditCard
                    If moCreditCards Is Nothing Then moCreditCards = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
                    Dim loCard As C_Credit_Card = moCreditCards.ItemByKey(mtParentKey)
                    If loCard IsNot Nothing Then ltName = loCard.CardName
                Case M_Enums.LedgerType.SpecialFocus
                    If moSinkingFunds Is Nothing Then moSinkingFunds = New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)
                    Dim loFund As C_Sinking_Fund = moSinkingFunds.ItemByKey(mtParentKey)
                    If loFund IsNot Nothing Then ltName = loFund.Name
                Case M_Enums.LedgerType.Savings
                    If moSavings Is Nothing Then moSavings = New C_Savings(M_Members.gtApp_Savings_Path)
                    Dim loSaving As C_Saving = moSavings.ItemByKey(mtParentKey)
                    If loSaving IsNot Nothing Then ltName = loSaving.Name
            End Select
            If ltName Is Nothing Then ltName = moListviewItem.Text
            Return ltName
        End Get
    End Property

    Public Property ListviewControl As ListViewItem
        Get
            Return moListviewItem
        End Get
        Set(value As ListViewItem)
            moListviewItem = value
        End Set
    End Property

    Public Property ParentKey As String
        Get
            Return mtParentKey
        End Get
        Set(value As String)
            mtParentKey = value
        End Set
    End Property

    ''' <summary>
    ''' The row's group name holds the numeric ProjectionGroup, as F_Pay_Bills names its groups; it
    ''' picks the kind of owner. An income's name comes from the incomes file.
    ''' </summary>
    Public ReadOnly Property ParentNameByProjectionGroup As String
        Get
            Select Case CType(Convert.ToInt32(moListviewItem.Group.Name), M_Enums.ProjectionGroup)
                Case M_Enums.ProjectionGroup.MoneyOnHand
                    Return Me(M_Enums.LedgerType.Cushion)
                Case M_Enums.ProjectionGroup.Allowance, M_Enums.ProjectionGroup.SpendingMoney
                    Return Me(M_Enums.LedgerType.SpendingMoney)
                Case M_Enums.ProjectionGroup.BillPayments
                    Return Me(M_Enums.LedgerType.Bill)
                Case M_Enums.ProjectionGroup.CreditCardPayments
                    Return Me(M_Enums.LedgerType.CreditCard)
                Case M_Enums.ProjectionGroup.SinkingFundSetAsides, M_Enums.ProjectionGroup.SpecialFocusSetAsides
                    Return Me(M_Enums.LedgerType.SpecialFocus)
                Case M_Enums.ProjectionGroup.SavingSetAsides
                    Return Me(M_Enums.LedgerType.Savings)
                Case M_Enums.ProjectionGroup.ExpectedIncome
                    If moIncomes Is Nothing Then moIncomes = New C_Incomes(M_Members.gtApp_Incomes_Path)
                    Dim loIncome As C_Income = moIncomes.ItemByKey(mtParentKey)
                    If loIncome IsNot Nothing Then Return loIncome.Name
            End Select
            Return moListviewItem.Text
        End Get
    End Property
End Class
