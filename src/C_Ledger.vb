' Represents one ledger with a beginning balance, a running current balance, a type and a parent
' key. Its transactions live in a separate XML file whose name is built from the type and the
' parent key. AddTransaction moves the current balance and stores each transaction with the
' balance after it. RemoveTransactionsBeforeDate folds older transactions into the beginning
' balance. The balances themselves are only fields on this object and persist when the ledger is
' serialized, for example by C_Ledgers.Save.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Ledger
	Private mcBeginningBalance As Decimal
	Private mcCurrentBalance As Decimal
	Private meLedgerType As M_Enums.LedgerType
	Private mtBeginningBalanceDate As String
	Private mtKey As String
	Private mtParentKey As String

	Public Sub New()
		MyBase.New
		mcBeginningBalance = 0D
		mcCurrentBalance = 0D
		meLedgerType = M_Enums.LedgerType.Cushion
		mtBeginningBalanceDate = String.Empty
		mtKey = String.Empty
		mtParentKey = String.Empty
		Dim loKey As New C_Key
		mtKey = loKey.Key
	End Sub
	''' <summary>
	''' The balance changes before the transaction is stored, so Balance records the total after it.
	''' For example, a current balance of 100 followed by a Withdraw of 30 gives 70 on both the
	''' ledger and the transaction. Other TransType values leave the balance unchanged but are still
	''' stored. Each call loads and saves the whole transaction file.
	''' </summary>
	Public Sub AddTransaction(ByVal NewTransaction As C_Ledgers_Transaction)
		Select Case NewTransaction.TransType
			Case M_Enums.LedgerTransType.Add
				mcCurrentBalance += NewTransaction.Amount
			Case M_Enums.LedgerTransType.Withdraw
				mcCurrentBalance -= NewTransaction.Amount
		End Select
		NewTransaction.Balance = mcCurrentBalance
		Dim loTransactions As New C_Ledgers_Transactions(Me.TransactionsPath)
		loTransactions.Add(NewTransaction)
		loTransactions.Save()
	End Sub
	Public Function NbrPctDeposits(ByVal Since As Date) As Integer
		Dim loTransactions As New C_Ledgers_Transactions(Me.TransactionsPath)
		Return loTransactions.PctSavingsDeposits(Since)
	End Function
	Public Sub RemoveLedgerEntries()
		If File.Exists(Me.TransactionsPath) Then
			File.Delete(Me.TransactionsPath)
		End If
	End Sub
	''' <summary>
	''' Count is returned through ByRef. Removed amounts are folded into the beginning balance:
	''' starting at 50, a removed Add of 20 and a removed Withdraw of 5 give 65. The current balance
	''' is untouched because it already includes them. BeginningBalanceDate moves to Threshold only
	''' when at least one transaction was removed.
	''' </summary>
	Public Sub RemoveTransactionsBeforeDate(ByVal Threshold As Date, ByRef Count As Integer)
		Dim loTransactions As New C_Ledgers_Transactions(Me.TransactionsPath)
		Dim loItemList As List(Of C_Ledgers_Transaction)
		loItemList = loTransactions.ItemsBeforeDate(Threshold)
		Count = loItemList.Count
		If Count > 0 Then
			For Each loItem As C_Ledgers_Transaction In loItemList
				Select Case loItem.TransType
					Case M_Enums.LedgerTransType.Add
						mcBeginningBalance += loItem.Amount
					Case M_Enums.LedgerTransType.Withdraw
						mcBeginningBalance -= loItem.Amount
				End Select
				loTransactions.RemoveByKey(loItem.Key, False)
			Next
			Me.BeginningBalanceDate = Threshold
			loTransactions.UpdateTheListOrder()
			loTransactions.Save()
		End If
	End Sub

	Public Property BeginningBalance As Decimal
		Get
			Return mcBeginningBalance
		End Get
		Set(value As Decimal)
			mcBeginningBalance = value
		End Set
	End Property
	''' <summary>
	''' This property is not serialized. The date travels through BeginningBalanceSortDate as a
	''' C_DateMethods sort-date string. An empty string reads back as Nothing, which is the default
	''' Date.
	''' </summary>
	<XmlIgnore()> Public Property BeginningBalanceDate As Date
		Get
			If mtBeginningBalanceDate.Length > 0 Then
				Dim loDM As New C_DateMethods
				Return CDate(loDM.BuildDate(mtBeginningBalanceDate))
			End If
			Return Nothing
		End Get
		Set(value As Date)
			mtBeginningBalanceDate = String.Empty
			' Assigning the default Date stores an empty string, which reads back as Nothing.
			If value <> #12:00:00 AM# AndAlso IsDate(value) Then
				Dim loDM As New C_DateMethods
				mtBeginningBalanceDate = CStr(loDM.ConvertToSortDate(value))
			End If
		End Set
	End Property
	Public Property BeginningBalanceSortDate As String
		Get
			Return mtBeginningBalanceDate
		End Get
		Set(value As String)
			mtBeginningBalanceDate = value
		End Set
	End Property
	Public Property CurrentBalance As Decimal
		Get
			Return mcCurrentBalance
		End Get
		Set(value As Decimal)
			mcCurrentBalance = value
		End Set
	End Property
	Public Property Key As String
		Get
			Return mtKey
		End Get
		Set(value As String)
			mtKey = value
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
	Public ReadOnly Property TransactionsFilePath As String
		Get
			Return TransactionsPath()
		End Get
	End Property
	Public Property TypeOfLedger As M_Enums.LedgerType
		Get
			Return meLedgerType
		End Get
		Set(value As M_Enums.LedgerType)
			meLedgerType = value
		End Set
	End Property

	''' <summary>
	''' Builds the path as the data folder, then "IncComp_ledger_trans_", then the lowercased type
	''' name, then "_" plus the parent key, then ".xml". The "_" plus parent key part is left out
	''' when the parent key is empty or is one of the two reserved keys. For example, type Cushion
	''' with parent "ABC" ends in "IncComp_ledger_trans_cushion_ABC.xml", while parent
	''' strCUSHION_KEY gives "IncComp_ledger_trans_cushion.xml".
	''' </summary>
	Private Function TransactionsPath() As String
		Dim ltSubInfo As String = String.Empty
		If mtParentKey.Length > 0 Then
			Select Case mtParentKey
				Case M_Members.strCUSHION_KEY
				Case M_Members.strSPENDING_MONEY_KEY
				Case Else
					ltSubInfo = "_" & mtParentKey
			End Select
		End If
		Return M_Members.gtApp_Data_Folder & "IncComp_ledger_trans_" & meLedgerType.ToString.ToLower & ltSubInfo & ".xml"
	End Function
End Class
