Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Holds dated net worth snapshots, with at most one entry per date string when they are added
''' through Add.
''' </summary>
Public Class C_NetWorthUpdates
   ' Coding Status: Complete 04/19/21

   ' *************************************************************************************************
   ' * This class saves periodic summary updates of the Net Worth statements prepared and set up    *
   ' * in pages Assets Summary and Liabilities Summary (Home finance), Securities and Retirement     *
   ' * (Investing - summary section), Adjustments and Accounting (Manage Property and Costs).        *
   ' *************************************************************************************************

   ' Storage for a list of Net Worth Update rows.
   Private moBalanceSheetUpdates As New List(Of C_NetWorthUpdate)
   ' Path to the stored NetWorth file.
   Private mtCollectionPath As String = String.Empty

   Public Sub New(ByVal CollectionPath As String)
      ' Save the path for reuse.
      mtCollectionPath = CollectionPath

      ' Retrieve existing item set.
      If File.Exists(CollectionPath) Then
         ' Set up a File Stream.
         Dim rdr As New StreamReader(CollectionPath)

         ' Set up an XML Serializer.
         Dim srlzr As New XmlSerializer(moBalanceSheetUpdates.GetType)

         ' Retrieve the collection from XML.
         Try
            moBalanceSheetUpdates = srlzr.Deserialize(rdr)
         Catch ex As Exception
            ' Keep the unreadable file aside, so a later Save does not lose it.
            File.Copy(CollectionPath, CollectionPath & ".bad", True)
         End Try

         rdr.Close()
         rdr.Dispose()
      End If
   End Sub

   ''' <summary>
   ''' The key is made unique even when the item is later merged into an existing entry instead of
   ''' being stored.
   ''' </summary>
   Public Sub Add(ByVal NewItem As C_NetWorthUpdate)
      ' Adds a NetWorth Update to the list. If a prior update
      ' for the same date is found, replace existing update.
      Dim itemIndex As Integer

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

      ' Check whether an item for the same date arleady exists. 
      ' If not, add it as a new NetWorth Udpate.
      itemIndex = moBalanceSheetUpdates.FindIndex(
         Function(x As C_NetWorthUpdate) _
            x.UpdateDateSortDate = NewItem.UpdateDateSortDate)

      ' Dates are compared as stored strings, so two snapshots with empty dates also count as the
      ' same date.
      If itemIndex < 0 Then
         ' Add the item to the collection ...
         moBalanceSheetUpdates.Add(NewItem)
      Else
         ' If an item with the same date exists, replace it by 
         ' modifying the key fields in that item.
         Dim replacementValue As C_NetWorthUpdate = moBalanceSheetUpdates(itemIndex)
         replacementValue.Assets = NewItem.Assets
         replacementValue.Liabilities = NewItem.Liabilities
         replacementValue.NetWorth = NewItem.NetWorth
         ' The entry is a class instance already changed in place, so this stores the same object
         ' back.
         moBalanceSheetUpdates(itemIndex) = replacementValue
      End If
   End Sub

   ''' <summary>
   ''' Clears only the in-memory list. The file changes on Save, which deletes it when the list is
   ''' empty.
   ''' </summary>
   Public Sub Clear()
      Try
         moBalanceSheetUpdates.Clear()
      Catch ex As Exception
      End Try
   End Sub

   Public Sub RemoveByKey(ByVal Key As String)
      Try
         ' An unknown key gives index -1, and the swallowed exception makes the call a no-op.
         moBalanceSheetUpdates.RemoveAt(Me.IndexOf(Key))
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
      If moBalanceSheetUpdates.Count > 0 Then
         ' Set up a File Stream.
         Dim wtr As New StreamWriter(mtCollectionPath)

         ' Set up an XML Serializer.
         Dim srlzr As New XmlSerializer(moBalanceSheetUpdates.GetType)

         ' Save the Collection as XML.
         srlzr.Serialize(wtr, moBalanceSheetUpdates)

         wtr.Close()
         wtr.Dispose()
      End If
   End Sub

   Public ReadOnly Property Count() As Integer
      Get
         Return moBalanceSheetUpdates.Count
      End Get
   End Property

   Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
      Get
         Try
            Return moBalanceSheetUpdates.FindIndex(Function(x As C_NetWorthUpdate) x.Key = Key)
         Catch ex As Exception
            Return -1
         End Try
      End Get
   End Property

   ''' <summary>
   ''' An out-of-range index returns Nothing on get and is ignored on set.
   ''' </summary>
   Public Property Item(ByVal Index As Integer) As C_NetWorthUpdate
      Get
         Try
            Return moBalanceSheetUpdates(Index)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
      Set(ByVal Value As C_NetWorthUpdate)
         Try
            moBalanceSheetUpdates(Index) = Value
         Catch ex As Exception
         End Try
      End Set
   End Property

   Public ReadOnly Property ItemByKey(ByVal Key As String) As C_NetWorthUpdate
      Get
         Try
            Return moBalanceSheetUpdates.Find(Function(x As C_NetWorthUpdate) x.Key = Key)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
   End Property

   ''' <summary>
   ''' Returns the live list, so items added through it skip the same-date merge and the key check.
   ''' </summary>
   Public ReadOnly Property Items() As List(Of C_NetWorthUpdate)
      Get
         Return moBalanceSheetUpdates
      End Get
   End Property
End Class
