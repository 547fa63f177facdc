' Keeps a list of C_Spending_Money entries and persists it as XML at the path given to the
' constructor. The constructor loads the file if it exists. Add, Clear and the indexer change only
' memory until Save rewrites the file. Delete removes the file but leaves the in-memory list
' intact.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Spending_Moneys
  Public Sub New(CollectionPath As String)
    mtCollectionPath = CollectionPath
    If File.Exists(CollectionPath) Then
      Dim loStreamReader As New StreamReader(CollectionPath)
      Dim loXmlSerial As New XmlSerializer(moSpendingMoney.GetType)
      ' If deserialization fails, the error is discarded and the list stays empty.
      Try
        moSpendingMoney = CType(loXmlSerial.Deserialize(loStreamReader), List(Of C_Spending_Money))
      Catch tEx As Exception
      End Try
      loStreamReader.Close()
      loStreamReader.Dispose()
    End If
  End Sub

  Private moSpendingMoney As New List(Of C_Spending_Money)
  Private mtCollectionPath As String = String.Empty

  Public Sub Add(NewItem As C_Spending_Money)
    moSpendingMoney.Add(NewItem)
  End Sub

  Public Sub Clear()
    moSpendingMoney.Clear()
  End Sub

  Public Sub Delete()
    If File.Exists(mtCollectionPath) Then
      File.Delete(mtCollectionPath)
    End If
  End Sub

  Public Sub Save()
    ' The old file is deleted first, so saving an empty list leaves no file, and the next load
    ' starts empty.
    File.Delete(mtCollectionPath)
    If moSpendingMoney.Count > 0 Then
      Dim loStreamWriter As New StreamWriter(mtCollectionPath)
      Dim loXmlSerial As New XmlSerializer(moSpendingMoney.GetType)
      loXmlSerial.Serialize(loStreamWriter, moSpendingMoney)
      loStreamWriter.Close()
      loStreamWriter.Dispose()
    End If
  End Sub

  Public ReadOnly Property Count As Integer
    Get
      Return moSpendingMoney.Count
    End Get
  End Property

  ''' <summary>
  ''' Out-of-range reads return Nothing, and out-of-range writes are ignored.
  ''' </summary>
  Default Public Property Item(Index As Integer) As C_Spending_Money
    Get
      Try
        Return moSpendingMoney(Index)
      Catch tEx As Exception
        Return Nothing
      End Try
    End Get
    Set(value As C_Spending_Money)
      Try
        moSpendingMoney(Index) = value
      Catch tEx As Exception

      End Try
    End Set
  End Property

End Class
