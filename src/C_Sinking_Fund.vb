' Holds one sinking fund's settings and links it to a ledger whose parent key equals the fund's
' Key. Both dates are kept as strings: the Date properties are excluded from XML and convert
' through C_DateMethods on each get and set, so only the string properties carry them to the file.
' Ledger data is not cached. LedgerBalance and RemoveLedger each load the ledger collection from
' gtApp_Ledgers_Path when called.
Option Strict On
''' <summary>
''' Sinking Fund class.
''' </summary>
Public Class C_Sinking_Fund
    ' instance variables to store property values
    Private mbShown As Boolean = True
    Private mcGoalAmount As Decimal = 0
    Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
    Private miListOrder As Integer = 0
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty
    ''' <summary>
    ''' An empty string stands for "no date". These strings are what the XmlSerializer writes,
    ''' through the SortDate properties.
    ''' </summary>
    Private mtReachByDate As String = String.Empty
    Private mtStartDate As String = String.Empty

    ''' <summary>
    ''' Each new fund gets a fresh key from C_Key. C_Sinking_Funds.Add replaces it with an
    ''' incremented key if it is already in use.
    ''' </summary>
    Public Sub New()
        Dim loKey As New C_Key
        mtKey = loKey.Key
    End Sub
    Public Function GetNameWithStatus() As String
        Dim ltName As String = mtName
        If Not mbShown Then
            ltName &= " (Not included)"
        End If
        Return ltName
    End Function
    ''' <summary>
    ''' A ledger with this Key as parent must exist. If none does, loLedger is Nothing and the next
    ''' call throws. The removal is saved to the ledger file at once.
    ''' </summary>
    Public Sub RemoveLedger()
        Dim loLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim loLedger As C_Ledger = loLedgers.ItemByParentKey(Me.Key)
        loLedger.RemoveLedgerEntries()
        loLedgers.Remove(loLedger)
        loLedgers.Save()

    End Sub
    Public Property FundedOn() As M_Enums.FundedOn
        Get
            Return meFundedOn
        End Get
        Set(ByVal value As M_Enums.FundedOn)
            meFundedOn = value
        End Set
    End Property
    Public Property GoalAmount() As Decimal
        Get
            Return mcGoalAmount
        End Get
        Set(ByVal value As Decimal)
            mcGoalAmount = value
        End Set
    End Property
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property
    ''' <summary>
    ''' If no ledger matches, the property access throws and the result is 0. RemoveExpired treats
    ''' such a fund as having a zero balance.
    ''' </summary>
    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            Dim loLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            Try
                Return loLedgers.ItemByParentKey(Key).CurrentBalance
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property
    ''' <summary>
    ''' C_Sinking_Funds sets this to the current count on Add and renumbers the list from 0 after
    ''' removals.
    ''' </summary>
    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
        End Set
    End Property
    ''' <summary>
    ''' Fund name.
    ''' </summary>
    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value


        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ReachByDate() As Date
        Get
            ' Returning Nothing from a Date property yields the default Date, not a null.
            If mtReachByDate.Length <= 0 Then
                Return Nothing
            Else
                Dim DateMethods As New C_DateMethods
                Return DateMethods.BuildDate(mtReachByDate)
            End If
        End Get
        Set(ByVal value As Date)
            ' Clearing first means a Nothing date leaves the stored string empty.
            mtReachByDate = System.String.Empty
            If Not value = Nothing Then
                If IsDate(value) Then
                    Dim DateMethods As New C_DateMethods
                    mtReachByDate = DateMethods(value)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' When sorting use this in preference to the Date as set / get.
    ''' </summary>
    Public Property ReachByDateSortDate() As String
        Get
            Return mtReachByDate
        End Get
        Set(ByVal value As String)
            mtReachByDate = value
        End Set
    End Property
    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal value As Boolean)
            mbShown = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property StartDate() As Date
        Get
            If mtStartDate.Length <= 0 Then
                Return Nothing
            Else
                Dim DateMethods As New C_DateMethods
                Return DateMethods.BuildDate(mtStartDate)
            End If
        End Get
        Set(ByVal value As Date)
            mtStartDate = System.String.Empty
            If Not value = Nothing Then
                If IsDate(value) Then
                    Dim DateMethods As New C_DateMethods
                    mtStartDate = DateMethods(value)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' When sorting use this in preference to the Date as set / get.
    ''' </summary>
    Public Property StartDateSortDate() As String
        Get
            Return mtStartDate
        End Get
        Set(ByVal value As String)
            mtStartDate = value
        End Set
    End Property
End Class
