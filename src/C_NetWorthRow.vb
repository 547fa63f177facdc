''' <summary>
''' Holds one line item of the net-worth balance sheet: an amount, a description, the side it sits
''' on, a group for each side and a key. C_NetWorthRows stores these rows as XML and uses the key to
''' find, remove and deduplicate them.
''' </summary>
Public Class C_NetWorthRow
    ' Coding Status: Complete 04/19/21

    ' *************************************************************************************************
    ' * This class is used to track line item Net Worth information in the Net Worth page.            *
    ' *************************************************************************************************
    Private mcAmount As Decimal = 0
    ''' <summary>
    ''' New rows start on the Assets side.
    ''' </summary>
    Private moBalanceSheetSide As M_Enums.BalanceSheetSide = M_Enums.BalanceSheetSide.Assets
    Private moAssetsGroup As M_Enums.BalanceSheetAssetsGroup = M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents
    ''' <summary>
    ''' Both group fields are kept whatever the side, so an Assets row still carries a liabilities
    ''' group.
    ''' </summary>
    Private moLiabilitiesGroup As M_Enums.BalanceSheetLiabilitiesGroup = M_Enums.BalanceSheetLiabilitiesGroup.ShortTermCredit
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor; on load, the key made here is then
    ''' replaced by the stored one through the Key setter.
    ''' </summary>
    Public Sub New()
        Dim keyGenerator As New C_Key
        mtKey = keyGenerator.Key
    End Sub

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal Value As Decimal)
            ' Stored as given, with no sign or range check.
            mcAmount = Value
        End Set
    End Property

    Public Property AssetsGroup() As M_Enums.BalanceSheetAssetsGroup
        Get
            Return moAssetsGroup
        End Get
        Set(ByVal Value As M_Enums.BalanceSheetAssetsGroup)
            moAssetsGroup = Value
        End Set
    End Property

    Public Property BalanceSheetSide() As M_Enums.BalanceSheetSide
        Get
            Return moBalanceSheetSide
        End Get
        Set(ByVal value As M_Enums.BalanceSheetSide)
            moBalanceSheetSide = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal Value As String)
            mtDescription = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            ' Writable so C_NetWorthRows.Add can swap a key already in its list for an incremented
            ' one.
            mtKey = Value
        End Set
    End Property

    Public Property LiabilitiesGroup() As M_Enums.BalanceSheetLiabilitiesGroup
        Get
            Return moLiabilitiesGroup
        End Get
        Set(ByVal Value As M_Enums.BalanceSheetLiabilitiesGroup)
            moLiabilitiesGroup = Value
        End Set
    End Property
End Class
