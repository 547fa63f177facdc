''' <summary>
''' Defines the program's named constants as enumerations in one module, with no state or methods.
''' Most enums give each member an explicit number, but ProjectionItemType, ProjectionGroup,
''' LedgerType and LedgerTransType rely on Visual Basic's default numbering, which counts up from
''' zero in declaration order.
''' </summary>
Public Module M_Enums

    Public Enum FormMode
        NewItem = 0
        EditItem = 1
    End Enum

    ''' <summary>
    ''' The answer of C_FormMethods.KeepChangedData.
    ''' </summary>
    Public Enum YesNCancel
        Yes = 0
        No = 1
        Cancel = 2
    End Enum

    Public Enum EmailChoice
        AskMe = 0
        DefaultEmail = 1
        CopyEmail = 2
    End Enum

    Public Enum LinksChoice
        AskMe = 0
        DefaultBrowser = 1
        CopyBrowser = 2
    End Enum

    Public Enum ListType
        Categories = 0
        Descriptions = 1
        Memos = 2
    End Enum

    ''' <summary>
    ''' Both is a third value of its own, not a bitwise combination of First and Fifteenth, because
    ''' the values are 0, 1 and 2 rather than flag bits.
    ''' </summary>
    Public Enum FundedOn
        First = 0
        Fifteenth = 1
        Both = 2
    End Enum

    Public Enum LifespanEnding
        NoEndDate = 0
        OccursNTimes = 1
        StopDate = 2
    End Enum

    Public Enum AppMode
        Evaluation = 0
        Activation = 1
    End Enum

    ''' <summary>
    ''' None comes last here with the value 5, whereas several later pattern enums put None first at
    ''' 0, so a default-initialized PatternType is Daily, not None.
    ''' </summary>
    Public Enum PatternType
        Daily = 0
        Weekly = 1
        Monthly = 2
        Yearly = 3
        Unpredictable = 4
        None = 5
    End Enum

    Public Enum MonthlyProgression
        None = 0
        EveryNMonths = 1
        InOneOrMoreMonths = 2
    End Enum

    Public Enum OnWeekendAction
        ThatDay = 0
        WorkdayBefore = 1
        WorkdayAfter = 2
        NotReceived = 3
    End Enum

    Public Enum TypeOfDailyPattern
        None = 0
        EveryNDays = 1
        OnDaysOfWeek = 2
    End Enum

    Public Enum TypeOfMonthlyPattern
        None = 0
        NthDay = 1
        NthWorkday = 2
        Ordinal = 3
    End Enum

    Public Enum TypeOfYearlyPattern
        None = 0
        NthDay = 1
        NthWorkday = 2
        Ordinal = 3
    End Enum

    ''' <summary>
    ''' The seven named days run from 3 to 9 in the same Sunday-first order as System.DayOfWeek, so
    ''' each is exactly 3 higher. For example, Wednesday is 6 here and 3 in DayOfWeek. The generic
    ''' choices Day, Weekday and WeekendDay take 0 to 2, and None takes 10.
    ''' </summary>
    Public Enum OrdinalSelection
        Day = 0
        Weekday = 1
        WeekendDay = 2
        Sunday = 3
        Monday = 4
        Tuesday = 5
        Wednesday = 6
        Thursday = 7
        Friday = 8
        Saturday = 9
        None = 10
    End Enum

    Public Enum EventMode
        NewEvent = 0
        EditEvent = 1
        DisplayOnly = 2
        DupeEvent = 3
        AddCalculatorLink = 4
    End Enum

    Public Enum ChartValues
        Numbers = 0
        Percent = 1
    End Enum

    ''' <summary>
    ''' CancelExport shares the numbering with the two file formats, so a single value can carry
    ''' either a chosen format or a cancellation.
    ''' </summary>
    Public Enum SpreadsheetType
        CommaDelimited = 0
        TabDelimited = 1
        CancelExport = 2
    End Enum

    ''' <summary>
    ''' No values are given, so Income is 0 and Savings is 5, and inserting a member renumbers every
    ''' one after it.
    ''' </summary>
    Public Enum ProjectionItemType
        Income
        SpendingMoney
        Bill
        CreditCard
        SpecialFocus
        Savings
    End Enum

    ''' <summary>
    ''' The first nine members are numbered implicitly from 0 (MoneyOnHand) to 8 (Balance).
    ''' SpecialFocusSetAsides and SpendingMoney are pinned at 98 and 99, which places them outside
    ''' that contiguous run, so a loop from MoneyOnHand to Balance does not reach them.
    ''' </summary>
    Public Enum ProjectionGroup
        MoneyOnHand
        ExpectedIncome
        Allowance
        BillPayments
        CreditCardPayments
        SinkingFundSetAsides
        SavingSetAsides
        TotalOutgo
        Balance
        SpecialFocusSetAsides = 98
        SpendingMoney = 99
    End Enum

    ''' <summary>
    ''' Implicit numbering runs from Cushion = 0 to CreditCardActivity = 7, so reordering these
    ''' members changes their stored integer values.
    ''' </summary>
    Public Enum LedgerType
        Cushion
        SpendingMoney
        Bill
        CreditCard
        SpecialFocus
        Savings
        NonCheckRegister
        CreditCardActivity
    End Enum

    ''' <summary>
    ''' Add is 0 and Payment is 7 by declaration order, since no explicit values are set.
    ''' </summary>
    Public Enum LedgerTransType
        Add
        Withdraw
        Charge
        Refund
        CashAdvance
        FinanceCharge
        Fee
        Payment
    End Enum

    Public Enum SavingsType
        Percent = 0
        Fixed = 1
        Unscheduled = 2
    End Enum

    Public Enum MapType
        CheckingAccount = 0
        CreditCard = 1
    End Enum

    Public Enum MapAmountCol
        DebitAndCredit = 0
        Amount = 1
        None = 2
    End Enum

    Public Enum BillPaymentStyle
        SameAmount = 0
        VariesSlightly = 1
        Patterned = 2
    End Enum

    Public Enum ContactType
        Contact = 0
        CalculatorLink = 1

    End Enum

    Public Enum HowPaid
        Check = 0
        Online = 1
        AutomaticDeduction = 2
        CreditCard = 3
        AutomaticCreditCard = 4
        MoneyOrder = 5
        Other = 6
    End Enum

    Public Enum IncomeType
        Paycheck = 0
        Hourly = 1
    End Enum

    ''' <summary>
    ''' The values are contiguous from 0 (Allowance) to 17 (Support) with no gaps, so each panel's
    ''' number is its position in this list.
    ''' </summary>
    Public Enum ShownMainPanel
        Allowance = 0
        HubAccount = 1
        Income = 2
        SpendingMoney = 3
        Bills = 4
        CreditCards = 5
        SpecialFocus = 6
        Saving = 7
        PayBills = 8
        Contacts = 9
        Tools = 10
        Projection = 11
        DataSets = 12
        Charts = 13
        Charges = 14
        BalanceSheet = 15
        DTIRatio = 16
        Support = 17
    End Enum

    Public Enum DTISide
        Bill = 0
        Income = 1
    End Enum

    Public Enum BalanceSheetAssetsGroup
        CashAndCashEquivalents = 0
        BrokerageAccounts = 1
        RetirementAccounts = 2
        Properties = 3
        OtherAssets = 4
    End Enum

    Public Enum BalanceSheetLiabilitiesGroup
        ShortTermCredit = 0
        LoansAndMortgages = 1
        OtherLiabilities = 2
    End Enum

    Public Enum SourceOfIncome
        Earned = 0
        Portfolio = 1
        Passive = 2
    End Enum

    Public Enum BalanceSheetSide
        Assets = 0
        Liabilities = 1
    End Enum

End Module
