' Keeps an in-memory list of C_Bill objects that is loaded from and saved to an XML file at the
' path given to the constructor, and offers lookups, filters and edits over it. Bills of one outgo
' category are regrouped when added or sorted: they are pulled out and appended, ordered by
' ListOrder, to the end of the list. Removals renumber the category's remaining bills from zero.
' Removing a bill also changes other stores, namely the contacts file and the bill's ledger, and
' Add can write a new ledger. Changes to the bills themselves reach disk only when Save is called.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Bills
 Private moBills As New List(Of C_Bill)
 Private mtCollectionPath As String = String.Empty

#Region "New"
#Region "Variations On A Theme"
 Public Sub New(CollectionPath As String)
  mtCollectionPath = CollectionPath
  ' With no file present the list stays empty, but the path is still kept so that Save can create
  ' the file.
  If File.Exists(CollectionPath) Then
   Dim oReader As StreamReader = New StreamReader(CollectionPath)
   Dim oXmlSerializer As New XmlSerializer(moBills.[GetType]())

   'read the file
   Try
    ' A file that cannot be read leaves the collection empty. It is copied aside first, so a
    ' later Save does not lose it.
    moBills = DirectCast(oXmlSerializer.Deserialize(oReader), List(Of C_Bill))
   Catch ex As Exception
    'return empty collection
    File.Copy(CollectionPath, CollectionPath & ".bad", True)
   End Try

   'tidy up
   oReader.Close()
   oReader.Dispose()
  End If
 End Sub
#End Region
#End Region

#Region "Subs"
 ''' <summary>
 ''' Loads the shared contacts collection, removes the one key and saves it at once, separately from
 ''' this collection's own Save.
 ''' </summary>
 Private Sub DeleteContact(ContactKey As String)
  Dim pobjContacts As New C_Contacts(M_Members.gtApp_Contacts_Path)
  pobjContacts.RemoveByKey(ContactKey)
  pobjContacts.Save()
 End Sub

 ''' <summary>
 ''' Bills outside the category keep their places, and the category's block moves to the end. For
 ''' example, [A(X, order 1), B, C(X, order 0)] becomes [B, C, A].
 ''' </summary>
 Private Sub SortIntoListOrderSequence(CategoryKey As String)
  Dim palBills As List(Of C_Bill) = ItemsByOutgoCategory(CategoryKey)
  For Each oBill As C_Bill In palBills
   moBills.Remove(oBill)
  Next

  'sort it
  palBills.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))

  For Each SB As C_Bill In palBills
   moBills.Add(SB)
  Next
 End Sub

 ''' <summary>
 ''' Renumbers the category 0, 1, 2… in current list order, so after removing the bill with order 1
 ''' from orders 0, 1, 2, the others become 0 and 1.
 ''' </summary>
 Private Sub UpdateListOrder(CategoryKey As String)
  Dim intCount As Integer = -1
  Dim palBills As List(Of C_Bill) = ItemsByOutgoCategory(CategoryKey)
  If palBills.Count > 0 Then
   For Each oBill As C_Bill In palBills
    intCount += 1
    ' IndexOf finds the first bill with the key, and Add keeps keys unique.
    moBills(IndexOf(oBill.Key)).ListOrder = intCount
   Next
  End If
 End Sub
#Region "Public"
 Public Sub Add(NewItem As C_Bill, CreateLedger As Boolean)
  ' The total count of all bills, not just this category's, is used, so with 5 bills the new one
  ' gets 5 and sorts after lower-numbered bills of its category.
  NewItem.ListOrder = moBills.Count
  ' A duplicate key is replaced by incrementing from it until no existing bill has the result.
  If ItemByKey(NewItem.Key) IsNot Nothing Then
   Dim pobjKey As New C_Key
   pobjKey.PreviousKey = NewItem.Key

   Do
    pobjKey.IncrementKey()
   Loop While ItemByKey(pobjKey.Key) IsNot Nothing

   NewItem.Key = pobjKey.Key
  End If

  ' This comes after the key check, so the ledger is tied to the final key.
  If CreateLedger Then
   Dim pobjLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
   Dim pobjLedger As New C_NewLedger

   With pobjLedgers
    .Add(pobjLedger.NewLedger(LedgerType.Bill, NewItem.Key))
    .Save()
   End With
  End If

  moBills.Add(NewItem)

  SortIntoListOrderSequence(NewItem.OutgoCategoryKey)
 End Sub

 ''' <summary>
 ''' An unknown key gives index -1, and indexing with it throws. Only the exact string "Yes" sets
 ''' Active, so "yes" clears it. Nothing is re-sorted here.
 ''' </summary>
 Public Sub ChangeListOrderAndActive(Key As String, ListOrder As Integer, Active As String)
  Dim i As Integer = IndexOf(Key)
  moBills(i).ListOrder = ListOrder
  If Active = "Yes" Then
   moBills(i).Active = True
  Else
   moBills(i).Active = False
  End If
 End Sub

 Public Sub DeleteHoliday(HolidayKey As String)
  For Each oBill In moBills
   oBill.RemoveHoliday(HolidayKey)
  Next
 End Sub

 ''' <summary>
 ''' BillKey is written only when a match exists; otherwise the caller's value is left unchanged.
 ''' </summary>
 Public Function LedgerIsLinked(LedgerKey As String, ByRef BillKey As String) As Boolean
  Dim oBill As C_Bill = moBills.Find(Function(x) x.LinkLedgerKey = LedgerKey)
  If oBill Is Nothing Then
   LedgerIsLinked = False
  Else
   BillKey = oBill.Key
   LedgerIsLinked = True
  End If
 End Function

 Public Function LedgerIsLinked(LedgerKey As String) As Boolean
  Dim oBill As C_Bill = moBills.Find(Function(x) x.LinkLedgerKey = LedgerKey)
  If oBill Is Nothing Then
   LedgerIsLinked = False
  Else
   LedgerIsLinked = True
  End If
 End Function

 Public Sub RemoveAt(Index As Integer)
  Try
   ' Item returns Nothing for a bad index, so the next line throws into the Catch and nothing is
   ' removed.
   Dim oBill As C_Bill = Item(Index)
   ' Only unpredictable bills with a contact have that contact deleted from the contacts file.
   If oBill.TypeOfPattern = PatternType.Unpredictable AndAlso oBill.Contact.Length > 0 Then
    DeleteContact(oBill.Contact)
   End If

   oBill.RemoveLedger()
   moBills.Remove(oBill)

   ' The removed bill still supplies its category for renumbering the bills left in it.
   UpdateListOrder(oBill.OutgoCategoryKey)
  Catch ex As Exception
   'don't need to do anything
  End Try
 End Sub

 Public Sub RemoveByKey(Key As String)
  Try
   Dim oBill As C_Bill = ItemByKey(Key)
   If oBill.TypeOfPattern = PatternType.Unpredictable AndAlso oBill.Contact.Length > 0 Then
    DeleteContact(oBill.Contact)
   End If

   oBill.RemoveLedger()
   moBills.Remove(oBill)

   UpdateListOrder(oBill.OutgoCategoryKey)
  Catch ex As Exception
   'don't need to do anything
  End Try
 End Sub

 Public Sub RemoveContact(ContactKey As String)
  Dim palBills As New List(Of C_Bill)
  ' Only unpredictable bills are searched. Their contact is cleared and the file is saved
  ' immediately.
  palBills = moBills.FindAll(Function(x) x.TypeOfPattern = PatternType.Unpredictable).FindAll(Function(x) x.Contact = ContactKey)
  If palBills.Count > 0 Then
   Dim intIndex As Integer

   For Each oBill As C_Bill In palBills
    intIndex = moBills.IndexOf(oBill)
    oBill.Contact = String.Empty
    moBills(intIndex) = oBill
   Next

   Save()
  End If
 End Sub

 Public Sub Save()
  ' File.Delete does not throw for a missing file. An empty collection leaves no file, which the
  ' constructor reads back as empty.
  File.Delete(mtCollectionPath)
  If moBills.Count > 0 Then
   Dim oStreamWriter As New StreamWriter(mtCollectionPath)
   Dim oXmlSerializer As New XmlSerializer(moBills.[GetType]())
   oXmlSerializer.Serialize(oStreamWriter, moBills)
   oStreamWriter.Close()
   oStreamWriter.Dispose()
  End If
 End Sub

 Public Sub SortByListOrder(CategoryKey As String)
  SortIntoListOrderSequence(CategoryKey)
 End Sub
#End Region
#End Region

#Region "Functions"
 ''' <summary>
 ''' As the default property, this lets bills(cardKey) answer whether any bill uses that card.
 ''' </summary>
 Default Public ReadOnly Property AnyBillsPaidWithCard(CardKey As String) As Boolean
  Get
   AnyBillsPaidWithCard = moBills.FindAll(Function(x) x.CreditCardKey = CardKey).Count > 0
  End Get
 End Property

 Public ReadOnly Property BillsPaidWithCreditCard(CardKey As String) As List(Of C_Bill)
  Get
   BillsPaidWithCreditCard = moBills.FindAll(Function(x) x.CreditCardKey = CardKey)
  End Get
 End Property

 Public ReadOnly Property CountByOutgoCategory(OutgoCategoryKey As String) As Integer
  Get
   CountByOutgoCategory = ItemsByOutgoCategory(OutgoCategoryKey).Count
  End Get
 End Property

 Public ReadOnly Property CountOfHoliday(HolidayKey As String) As Integer
  Get
   CountOfHoliday = 0
   For Each oBill In moBills
    If oBill.HolidayAssigned(HolidayKey) Then
     CountOfHoliday += 1
    End If
   Next
  End Get
 End Property

 Public ReadOnly Property IndexOf(Key As String) As Integer
  Get
   Try
    ' FindIndex already returns -1 when no bill matches.
    IndexOf = moBills.FindIndex(Function(x) x.Key = Key)
   Catch ex As Exception
    Return -1
   End Try
  End Get
 End Property

 Public Property Item(Index As Integer) As C_Bill
  Get
   Try
    Item = moBills(Index)
   Catch ex As Exception
    Item = Nothing
   End Try
  End Get
  Set(value As C_Bill)
   Try
    moBills(Index) = value
   Catch ex As Exception
    'carry on as normal
   End Try
  End Set
 End Property

 Public ReadOnly Property ItemByKey(Key As String) As C_Bill
  Get
   Try
    Return moBills.Find(Function(x) x.Key = Key)
   Catch ex As Exception
    Return Nothing
   End Try
  End Get
 End Property

 ''' <summary>
 ''' This is the live list, so callers editing it bypass key checks and ordering.
 ''' </summary>
 Public ReadOnly Property Items As List(Of C_Bill)
  Get
   Return moBills
  End Get
 End Property

 Public ReadOnly Property ItemsByLetter(FirstLetter As String) As List(Of C_Bill)
  Get
   ' The letter is tried as given and in lower case, so a lowercase argument matches only
   ' lowercase names.
   Return moBills.FindAll(Function(x) x.Name.StartsWith(FirstLetter) OrElse x.Name.StartsWith(FirstLetter.ToLower))
  End Get
 End Property

 Public ReadOnly Property ItemsByLetterInCategory(FirstLetter As String, OutgoCategoryKey As String) As List(Of C_Bill)
  Get
   Dim pallSub_Bills As New List(Of C_Bill)
   pallSub_Bills = moBills.FindAll(Function(x) x.OutgoCategoryKey = OutgoCategoryKey).FindAll(Function(x) x.Name.StartsWith(FirstLetter) OrElse x.Name.StartsWith(FirstLetter.ToLower))
   Return pallSub_Bills
  End Get
 End Property

 Public ReadOnly Property ItemsByLoginID(LoginID As String) As List(Of C_Bill)
  Get
   ' Only the argument is lowercased, so stored LogonID values match only if they are lowercase.
   Dim ptLoginID As String = LoginID.ToLower
   Return moBills.FindAll(Function(x) x.LogonID = ptLoginID)
  End Get
 End Property

 Public ReadOnly Property ItemsByOutgoCategory(OutgoCategoryKey As String) As List(Of C_Bill)
  Get
   Return moBills.FindAll(Function(x) x.OutgoCategoryKey = OutgoCategoryKey)
  End Get
 End Property

 ''' <summary>
 ''' Together with UnscheduledKeys, this splits every key by whether the pattern is unpredictable.
 ''' </summary>
 Public ReadOnly Property RegularKeys As List(Of String)
  Get
   Dim palBills As New List(Of C_Bill)
   palBills = moBills.FindAll(Function(x) x.TypeOfPattern <> PatternType.Unpredictable)
   Dim palKeys As New List(Of String)
   For Each oBill As C_Bill In palBills
    palKeys.Add(oBill.Key)
   Next
   Return palKeys
  End Get
 End Property

 Public ReadOnly Property UnscheduledKeys As List(Of String)
  Get
   Dim palBills As New List(Of C_Bill)
   palBills = moBills.FindAll(Function(x) x.TypeOfPattern = PatternType.Unpredictable)
   Dim palKeys As New List(Of String)
   For Each oBill As C_Bill In palBills
    palKeys.Add(oBill.Key)
   Next
   Return palKeys
  End Get
 End Property
#End Region
End Class
