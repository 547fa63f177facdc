' Keeps the list of C_Ledger objects in one XML file, loaded by the constructor and written back
' by Save. A load failure shows a message and copies the file aside, leaving the list empty. Add
' keeps ordinary keys unique but lets the three reserved keys through unchanged. Lookups are by
' key, parent key or ledger type, and TotalBalances sums current balances for a type.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Ledgers
	Private moLedgers As New List(Of C_Ledger)
	Private mtCollectionPath As String = String.Empty

	Public Sub New(ByVal CollectionPath As String)
		MyBase.New
		mtCollectionPath = CollectionPath
		If File.Exists(CollectionPath) = True Then
			Dim reader As New StreamReader(CollectionPath)
			Dim x As New XmlSerializer(moLedgers.GetType)

			Try
				moLedgers = CType(x.Deserialize(reader), List(Of C_Ledger))
			Catch ex As Exception
				' The user is told about the failure and the unreadable file is kept as ".bad".
				' Because the list stays empty, a later Save would otherwise leave no trace of the
				' old data.
				MsgBox(ex.Message, , "You Need A Cash Plan")
				File.Copy(CollectionPath, CollectionPath & ".bad", True)
			End Try

			reader.Close()
			reader.Dispose()
		End If
	End Sub
	Public Sub Add(ByVal NewItem As C_Ledger)
		' The reserved keys skip the uniqueness check, so a ledger with one of them is added as
		' is, even when a ledger with that key is already present.
		Select Case NewItem.Key
			Case M_Members.strCUSHION_KEY
			Case M_Members.strSPENDING_MONEY_KEY
			Case M_Members.strNON_CHECK_REGISTER_KEY
			Case Else
				If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
					Dim loKey As New C_Key : loKey.PreviousKey = NewItem.Key
					Do
						loKey.IncrementKey()
					Loop Until Me.ItemByKey(loKey.Key) Is Nothing
					NewItem.Key = loKey.Key
				End If
		End Select
		moLedgers.Add(NewItem)
	End Sub
	Public Sub Remove(ByVal Ledger As C_Ledger)
		moLedgers.Remove(Ledger)
	End Sub
	Public Sub Save()
		' The old file is deleted first. An empty list therefore leaves no file, which the
		' constructor reads back as an empty collection.
		File.Delete(mtCollectionPath)
		If moLedgers.Count > 0 Then
			Dim w As New StreamWriter(mtCollectionPath)
			Dim x As New XmlSerializer(moLedgers.GetType)
			x.Serialize(w, moLedgers)
			w.Close()
			w.Dispose()
		End If
	End Sub

	''' <summary>
	''' This is the default property, so ledgers(type) returns how many ledgers have that type.
	''' </summary>
	Default Public ReadOnly Property CountByType(ByVal TypeOfLedger As M_Enums.LedgerType) As Integer
		Get
			Return moLedgers.FindAll(Function(x As C_Ledger) x.TypeOfLedger = TypeOfLedger).Count
		End Get
	End Property
	Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
		Get
			Return moLedgers.FindIndex(Function(x As C_Ledger) x.Key = Key)
		End Get
	End Property
	''' <summary>
	''' Returns the position of the first ledger with this parent key, or -1 when none matches.
	''' </summary>
	Public ReadOnly Property IndexOfParent(ByVal ParentKey As String) As Integer
		Get
			Try
				Return moLedgers.FindIndex(Function(x As C_Ledger) x.ParentKey = ParentKey)
			Catch ex As Exception
				Return -1
			End Try
		End Get
	End Property
	Public Property Item(ByVal Index As Integer) As C_Ledger
		Get
			Try
				Return moLedgers(Index)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(value As C_Ledger)
			Try
				moLedgers(Index) = value
			Catch ex As Exception
				' Unlike the getter, which returns Nothing for a bad index, the setter passes the
				' out-of-range exception on to the caller.
				Throw
			End Try
		End Set
	End Property
	Public ReadOnly Property ItemByParentKey(ByVal ParentKey As String) As C_Ledger
		Get
			Try
				Return moLedgers.Find(Function(x As C_Ledger) x.ParentKey = ParentKey)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property
	Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Ledger
		Get
			Try
				Return moLedgers.Find(Function(x As C_Ledger) x.Key = Key)
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
	End Property
	Public ReadOnly Property ItemsByType(ByVal TypeOfLedger As M_Enums.LedgerType) As List(Of C_Ledger)
		Get
			Return moLedgers.FindAll(Function(x As C_Ledger) x.TypeOfLedger = TypeOfLedger)
		End Get
	End Property
	Public ReadOnly Property Items As List(Of C_Ledger)
		Get
			Return moLedgers
		End Get
	End Property
	''' <summary>
	''' Only CurrentBalance is summed, not BeginningBalance. For example, two Cushion ledgers at 100
	''' and 25.50 give 125.50, and a type with no ledgers gives 0.
	''' </summary>
	Public ReadOnly Property TotalBalances(ByVal LgType As M_Enums.LedgerType) As Decimal
		Get
			Dim loResult As New List(Of C_Ledger)
			loResult = moLedgers.FindAll(Function(x As C_Ledger) x.TypeOfLedger = LgType)
			Dim lcTotal As Decimal = 0D
			For Each loItem As C_Ledger In loResult
				lcTotal += loItem.CurrentBalance
			Next
			Return lcTotal
		End Get
	End Property
End Class
