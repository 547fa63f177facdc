Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Holds net worth rows, rebuilt on each Add into assets then liabilities, grouped, with each group
''' ordered by Description.
''' </summary>
Public Class C_NetWorthRows
   ' Storage for a list of Net Worth rows.
   Private moBalanceSheetRows As New List(Of C_NetWorthRow)
   ' Path to the stored Net Worth rows file.
   Private mtCollectionPath As String = String.Empty

   Public Sub New(ByVal CollectionPath As String)
      ' Save the path for reuse.
      mtCollectionPath = CollectionPath

      ' Retrieve existing item set.
      If File.Exists(CollectionPath) Then
         ' Set up a File Stream.
         Dim rdr As New StreamReader(CollectionPath)

         ' Set up an XML Serializer.
         Dim srlzr As New XmlSerializer(moBalanceSheetRows.GetType)

         ' Retrieve the collection from XML.
         Try
            moBalanceSheetRows = srlzr.Deserialize(rdr)
         Catch ex As Exception
            ' Keep the unreadable file aside, so a later Save does not lose it.
            File.Copy(CollectionPath, CollectionPath & ".bad", True)
         End Try

         rdr.Close()
         rdr.Dispose()
      End If
   End Sub

   ''' <summary>
   ''' Key uniqueness is checked before insertion, the same way as in the other collections.
   ''' </summary>
   Public Sub Add(ByVal NewItem As C_NetWorthRow)
      ' Test to see if the Key is already listed.
      If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
         ' If so, iterate untl a new, unused Key is established.
         Dim newKey As New C_Key
         newKey.PreviousKey = NewItem.Key

         Do
            newKey.IncrementKey()
         Loop Until Me.ItemByKey(newKey.Key) Is Nothing

         ' Then assign the new Key value to our New Item.
         NewItem.Key = newKey.Key
      End If

      ' Add the item to the collection ...
      moBalanceSheetRows.Add(NewItem)

      ' ... then arbitrarily sort the existing lines by alphabetizing
      ' on Description.
      If moBalanceSheetRows.Count > 1 Then
         Dim assetRows As New List(Of C_NetWorthRow)
         Dim liabilityRows As New List(Of C_NetWorthRow)

         ' FindAll returns new lists, so these subsets survive the Clear below.
         assetRows = Me.ItemsBySide(M_Enums.BalanceSheetSide.Assets)
         liabilityRows = Me.ItemsBySide(M_Enums.BalanceSheetSide.Liabilities)

         moBalanceSheetRows.Clear()

         ' Each call appends its subset to the cleared list, so the call order is the stored
         ' order.
         SortOnDescription(assetRows)
         SortOnDescription(assetRows, M_Enums.BalanceSheetAssetsGroup.BrokerageAccounts)
         SortOnDescription(assetRows, M_Enums.BalanceSheetAssetsGroup.RetirementAccounts)
         SortOnDescription(assetRows, M_Enums.BalanceSheetAssetsGroup.Properties)
         SortOnDescription(assetRows, M_Enums.BalanceSheetAssetsGroup.OtherAssets)

         SortOnDescription(liabilityRows)
         SortOnDescription(liabilityRows, M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents, M_Enums.BalanceSheetLiabilitiesGroup.LoansAndMortgages)
         SortOnDescription(liabilityRows, M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents, M_Enums.BalanceSheetLiabilitiesGroup.OtherLiabilities)
      End If
   End Sub

   Public Sub RemoveByKey(ByVal Key As String)
      Try
         ' An unknown key gives index -1, and the swallowed exception makes the call a no-op.
         moBalanceSheetRows.RemoveAt(Me.IndexOf(Key))
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Deleting first means an emptied list leaves no file behind.
   ''' </summary>
   Public Sub Save()
      ' Delete the existing file.
      File.Delete(mtCollectionPath)

      ' Don't write out an empty file.
      If moBalanceSheetRows.Count > 0 Then
         ' Set up a File Stream.
         Dim wtr As New StreamWriter(mtCollectionPath)

         ' Set up an XML Serializer.
         Dim srlzr As New XmlSerializer(moBalanceSheetRows.GetType)

         ' Save the Collection as XML.
         srlzr.Serialize(wtr, moBalanceSheetRows)

         wtr.Close()
         wtr.Dispose()
      End If
   End Sub

   Public ReadOnly Property Count() As Integer
      Get
         Return moBalanceSheetRows.Count
      End Get
   End Property

   Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
      Get
         Try
            Return moBalanceSheetRows.FindIndex(Function(x As C_NetWorthRow) x.Key = Key)
         Catch ex As Exception
            Return -1
         End Try
      End Get
   End Property

   Public Property Item(ByVal Index As Integer) As C_NetWorthRow
      Get
         Try
            Return moBalanceSheetRows(Index)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
      Set(ByVal Value As C_NetWorthRow)
         Try
            moBalanceSheetRows(Index) = Value
         Catch ex As Exception
         End Try
      End Set
   End Property

   Public ReadOnly Property ItemByKey(ByVal Key As String) As C_NetWorthRow
      Get
         Try
            Return moBalanceSheetRows.Find(Function(x As C_NetWorthRow) x.Key = Key)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
   End Property

   ''' <summary>
   ''' Returns the live list, so changes made through it skip the key check and the ordering done in
   ''' Add.
   ''' </summary>
   Public ReadOnly Property Items() As List(Of C_NetWorthRow)
      Get
         Return moBalanceSheetRows
      End Get
   End Property

   Public ReadOnly Property ItemsBySide(ByVal Side As M_Enums.BalanceSheetSide) As List(Of C_NetWorthRow)
      Get
         Return moBalanceSheetRows.FindAll(Function(x As C_NetWorthRow) x.BalanceSheetSide = Side)
      End Get
   End Property

   ''' <summary>
   ''' Appends the rows of FullSet chosen by the group arguments to the stored list. FullSet itself
   ''' is never reordered.
   ''' </summary>
   Private Sub SortOnDescription(ByVal FullSet As List(Of C_NetWorthRow), Optional ByVal AssetsGroup As M_Enums.BalanceSheetAssetsGroup = M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents, Optional ByVal LiabilitiesGroup As M_Enums.BalanceSheetLiabilitiesGroup = M_Enums.BalanceSheetLiabilitiesGroup.ShortTermCredit)
      Dim sortSubset As New List(Of C_NetWorthRow)

      If AssetsGroup <> M_Enums.BalanceSheetAssetsGroup.CashAndCashEquivalents Then
         sortSubset = FullSet.FindAll(Function(x As C_NetWorthRow) x.AssetsGroup = AssetsGroup)
      Else
         ' When AssetsGroup is left at CashAndCashEquivalents, rows are matched by comparing the
         ' numeric value of their AssetsGroup to that of LiabilitiesGroup.
         sortSubset = FullSet.FindAll(Function(x As C_NetWorthRow) CInt(x.AssetsGroup) = CInt(LiabilitiesGroup))
      End If

      ' List.Sort is unstable, so rows with equal descriptions may change places.
      If sortSubset.Count > 1 Then
         sortSubset.Sort(Function(x As C_NetWorthRow, y As C_NetWorthRow) x.Description.CompareTo(y.Description))
      End If

      If sortSubset.Count > 0 Then
         For Each row As C_NetWorthRow In sortSubset
            moBalanceSheetRows.Add(row)
         Next
      End If
   End Sub
End Class
