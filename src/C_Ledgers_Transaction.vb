' Represents one ledger transaction, serialized with short element names such as Amt, Bal and
' TrnDt. Dates are held as C_DateMethods sort-date strings. Each Date property is excluded from
' XML and has a string twin that is written instead. C_Ledger.AddTransaction fills in Balance with
' the running total after this transaction.
Imports System.Xml.Serialization

Public Class C_Ledgers_Transaction
	Private mcAmount As Decimal
	Private mcBalance As Decimal
	Private meTransactionType As M_Enums.LedgerTransType
	Private miListOrder As Integer
	Private mtDateCleared As String
	Private mtDescription As String
	Private mtKey As String
	Private mtMemo As String
	Private mtOutgoCategoryKey As String
	Private mtTransactionDate As String

	Public Sub New()
		MyBase.New
		mcAmount = 0D
		mcBalance = 0D
		meTransactionType = M_Enums.LedgerTransType.Add
		miListOrder = 0
		mtDateCleared = String.Empty
		mtDescription = String.Empty
		mtKey = String.Empty
		mtMemo = String.Empty
		mtOutgoCategoryKey = String.Empty
		mtTransactionDate = String.Empty
		Dim loKey As New C_Key
		mtKey = loKey.Key
	End Sub

	''' <summary>
	''' These element names are what existing transaction files contain. Renaming one means values
	''' stored under the old name are no longer read back.
	''' </summary>
	<XmlElement(ElementName:="Amt")> Public Property Amount As Decimal
		Get
			Return mcAmount
		End Get
		Set(value As Decimal)
			mcAmount = value
		End Set
	End Property
	<XmlElement(ElementName:="Bal")> Public Property Balance As Decimal
		Get
			Return mcBalance
		End Get
		Set(value As Decimal)
			mcBalance = value
		End Set
	End Property
	''' <summary>
	''' Counts as cleared only when the stored string is exactly 8 characters. An empty string, or
	''' one of any other length, counts as not cleared.
	''' </summary>
	<XmlIgnore()> Public ReadOnly Property HasDateCleared As Boolean
		Get
			If mtDateCleared.Length = 8 Then Return True
			Return False
		End Get
	End Property
	''' <summary>
	''' An empty key and the key "X" both count as having no category. As a read-only property, this
	''' is not written by XmlSerializer.
	''' </summary>
	Public ReadOnly Property HasOutgoCategory As Boolean
		Get
			Dim lbHas As Boolean = False
			If mtOutgoCategoryKey.Length > 0 Then
				Select Case mtOutgoCategoryKey
					Case "X"
					Case Else : lbHas = True
				End Select
			End If
			Return lbHas
		End Get
	End Property
	''' <summary>
	''' An empty stored string reads back as Nothing, which is the default Date. Assigning that
	''' default Date clears the string again.
	''' </summary>
	<XmlIgnore()> Public Property DateCleared As Date
		Get
			If mtDateCleared.Length > 0 Then
				Dim loDM As New C_DateMethods
				Return CDate(loDM.BuildDate(mtDateCleared))
			Else
				Return Nothing
			End If
		End Get
		Set(value As Date)
			mtDateCleared = String.Empty
			If value <> #12:00:00 AM# AndAlso IsDate(value) Then
				Dim loDM As New C_DateMethods
				mtDateCleared = CStr(loDM.ConvertToSortDate(value))
			End If
		End Set
	End Property
	<XmlElement(ElementName:="DtClrd")> Public Property DateClearedSortDate As String
		Get
			Return mtDateCleared
		End Get
		Set(value As String)
			mtDateCleared = value
		End Set
	End Property
	<XmlElement(ElementName:="Desc")> Public Property Description As String
		Get
			Return mtDescription
		End Get
		Set(value As String)
			mtDescription = value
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
	Public Property Memo As String
		Get
			Return mtMemo
		End Get
		Set(value As String)
			mtMemo = value
		End Set
	End Property
	''' <summary>
	''' The property is exposed as Long but stored as Integer. CInt throws an OverflowException for
	''' values outside the Integer range.
	''' </summary>
	<XmlElement(ElementName:="LstOrd")> Public Property ListOrder As Long
		Get
			Return miListOrder
		End Get
		Set(value As Long)
			miListOrder = CInt(value)
		End Set
	End Property
	<XmlElement(ElementName:="CatKey")> Public Property OutgoCategoryKey As String
		Get
			Return mtOutgoCategoryKey
		End Get
		Set(value As String)
			mtOutgoCategoryKey = value
		End Set
	End Property
	<XmlIgnore()> Public Property TransactionDate As Date
		Get
			If mtTransactionDate.Length > 0 Then
				Dim loDM As New C_DateMethods
				Return CDate(loDM.BuildDate(mtTransactionDate))
			Else
				Return Nothing
			End If
		End Get
		Set(value As Date)
			mtTransactionDate = String.Empty
			If value <> #12:00:00 AM# AndAlso IsDate(value) Then
				Dim loDM As New C_DateMethods
				mtTransactionDate = CStr(loDM.ConvertToSortDate(value))
			End If
		End Set
	End Property
	<XmlElement(ElementName:="TrnDt")> Public Property TransactionSortDate As String
		Get
			Return mtTransactionDate
		End Get
		Set(value As String)
			mtTransactionDate = value
		End Set
	End Property

	<XmlElement(ElementName:="TrType")> Public Property TransType As M_Enums.LedgerTransType
		Get
			Return meTransactionType
		End Get
		Set(value As M_Enums.LedgerTransType)
			meTransactionType = value
		End Set
	End Property
	''' <summary>
	''' True only when the category key is empty. Unlike HasOutgoCategory, the key "X" counts as
	''' present here, so both properties are False for "X".
	''' </summary>
	Public ReadOnly Property WithdrawalOfSpendingMoney As Boolean
		Get
			Return If(mtOutgoCategoryKey.Length > 0, False, True)
		End Get
	End Property
End Class
