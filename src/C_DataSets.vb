Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Keeps data sets in an XML file at the collection path, sorted by name unless the caller skips
''' it.
''' </summary>
Public Class C_DataSets
    Private moDataSets As New List(Of C_DataSet)
    Private mtCollectionPath As String = String.Empty

    ' Constructor
    Public Sub New(ByVal CollectionPath As String)
        ' open the collection if it exists
        mtCollectionPath = CollectionPath
        If File.Exists(CollectionPath) Then
            ' Create a reader from the path passed in
            Dim FileReader As New StreamReader(CollectionPath)

            ' Create a (de)serializer based on type
            Dim XmlSerializer As New XmlSerializer(moDataSets.GetType)

            ' Deserialize the collection from disk.
            Try
                moDataSets = DirectCast(XmlSerializer.Deserialize(FileReader), List(Of C_DataSet))
            Catch ex As Exception
                ' Nothing to do
            End Try

            ' close the reader
            FileReader.Close()
            FileReader.Dispose()
        End If
    End Sub

    'Methods
    Function ADataSetPath(ByVal ThePath As String) As Boolean
        Dim lbRtn As Boolean = False
        Dim loSM As New C_StringMethods
        Dim lsPath As String = loSM.AddChar(ThePath, "\").ToLower
        For Each loDS In moDataSets
            If loSM.AddChar(loDS.Path, "\").ToLower = lsPath Then
                lbRtn = True
                Exit For
            End If
        Next
        Return lbRtn
    End Function

    ''' <summary>
    ''' Pass False when adding many items, then call SortByName once.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_DataSet,
                   Optional ByVal SortItems As Boolean = True)
        moDataSets.Add(NewItem)
        If SortItems Then Me.SortByName()
    End Sub

    ''' <summary>
    ''' Case-insensitive, so "Checking" and "checking" count as the same name.
    ''' </summary>
    Function DupName(ByVal Name As String) As Boolean
        DupName = moDataSets.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function

    ''' <summary>
    ''' Add does not check keys, so only the first item with the key is removed. An unknown key
    ''' removes nothing.
    ''' </summary>
    Sub RemoveByKey(ByVal Key As String)
        Try
            moDataSets.RemoveAt(Me.IndexOf(Key))
        Catch ex As Exception
        End Try
    End Sub

    ' Saving the collection
    Public Sub Save()
        If moDataSets.Count > 0 Then
            ' Create a writer over a buffer so the old file stays until the new content is ready
            Dim Buffer As New MemoryStream
            Dim XmlWriter As New StreamWriter(Buffer)

            ' Create a (ser)ializer based on type
            Dim MySerializer As New XmlSerializer(moDataSets.GetType)

            ' Serialize the collection, then write it to disk.
            MySerializer.Serialize(XmlWriter, moDataSets)
            XmlWriter.Flush()
            File.WriteAllBytes(mtCollectionPath, Buffer.ToArray())

            ' Close
            XmlWriter.Close()
            XmlWriter.Dispose()
        Else
            ' An empty collection leaves no file behind.
            File.Delete(mtCollectionPath)
        End If
    End Sub 'Save

    ' Sort
    Sub SortByName()
        ' String.CompareTo uses the current culture, so the order can differ between machines.
        moDataSets.Sort(Function(x, y) x.Name.CompareTo(y.Name))
    End Sub

    ' Properties accessible by VB code
    Public ReadOnly Property Count() As Integer
        Get
            Return moDataSets.Count
        End Get
    End Property
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                Return moDataSets.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Public Property Item(ByVal Index As Integer) As C_DataSet
        Get
            Try
                Return moDataSets(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_DataSet)
            Try
                moDataSets(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_DataSet
        Get
            Try
                Return moDataSets.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Items() As List(Of C_DataSet)
        Get
            Return moDataSets
        End Get
    End Property
    ''' <summary>
    ''' Matches FirstLetter as given or lowercased. "B" finds "Bank" and "bank", but "b" finds only
    ''' "bank".
    ''' </summary>
    Public ReadOnly Property ItemsByLetter(ByVal FirstLetter As String) As List(Of C_DataSet)
        Get
            Return moDataSets.FindAll(Function(x) x.Name.StartsWith(FirstLetter) _
                                    OrElse x.Name.StartsWith(FirstLetter.ToLower))
        End Get
    End Property
End Class
