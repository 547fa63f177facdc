' Keeps a list of descriptions that is loaded from an XML file at construction and written back to
' the same path by Save. Add gives each new entry a key no stored entry has, and lookups go by key
' or by list index. The list also feeds text auto-complete. Changes reach the file only when Save
' is called; a file that fails to load leaves the list empty and a copy under the .bad name.
Imports System.IO
Imports System.Xml.Serialization

Public Class C_Descriptions
    Private moDescriptions As New List(Of C_Description)
    Private mtCollectionPath As String = String.Empty

    ' Constructor
    Public Sub New(ByVal CollectionPath As String)
        ' open the collection if it exists
        mtCollectionPath = CollectionPath
        ' With no file at the path the list stays empty, and Save later creates the file.
        If File.Exists(CollectionPath) Then
            ' Create a reader from the path passed in
            Dim FileReader As New StreamReader(CollectionPath)

            ' Create a (de)serializer based on type
            Dim XmlSerializer As New XmlSerializer(moDescriptions.GetType)

            ' Deserialize the collection from disk.
            Try
                moDescriptions = DirectCast(XmlSerializer.Deserialize(FileReader), List(Of C_Description))
            Catch ex As Exception
                ' Keep the unreadable file aside, so a later Save does not lose it
                File.Copy(CollectionPath, CollectionPath & ".bad", True)
            End Try

            ' close the reader
            FileReader.Close()
            FileReader.Dispose()
        End If
    End Sub

    ' Methods
    Public Sub Add(ByVal NewItem As C_Description)
        ' On a key clash, C_Key is seeded with the clashing key and IncrementKey is called until
        ' ItemByKey finds no entry with the resulting key, which then replaces the new item's key.
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim loKeyGenerator As New C_Key
            loKeyGenerator.PreviousKey = NewItem.Key
            Do
                loKeyGenerator.IncrementKey()
            Loop While Me.ItemByKey(loKeyGenerator.Key) IsNot Nothing

            NewItem.Key = loKeyGenerator.Key
        End If

        moDescriptions.Add(NewItem)
    End Sub
    ''' <summary>
    ''' Compares with =, so the match is exact and case-sensitive: "Rent" is not a duplicate of
    ''' "rent".
    ''' </summary>
    Function DupDescription(ByVal Description As String) As Boolean
        DupDescription = moDescriptions.Exists(Function(x) x.Description = Description)
    End Function
    Sub RemoveByKey(ByVal Key As String)
        Try
            ' A missing key gives IndexOf -1, RemoveAt then throws, and the catch turns that into
            ' doing nothing.
            moDescriptions.RemoveAt(Me.IndexOf(Key))
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Save()
        ' Deleting first means an empty list leaves no file at the path, so the next load starts
        ' empty.
        File.Delete(mtCollectionPath)
        If moDescriptions.Count > 0 Then
            ' Create a writer
            Dim XmlWriter As New StreamWriter(mtCollectionPath)

            ' Create a (ser)ializer based on type
            Dim MySerializer As New XmlSerializer(moDescriptions.GetType)

            ' Serialize the collection to disk.
            MySerializer.Serialize(XmlWriter, moDescriptions)

            ' Close
            XmlWriter.Close()
            XmlWriter.Dispose()
        End If
    End Sub
    Public Sub Sort()
        moDescriptions.Sort(Function(x, y) x.Description.CompareTo(y.Description))
    End Sub

    ' Properties accessible by VB code
    Public ReadOnly Property AutoCompleteCollection As AutoCompleteStringCollection
        Get
            ' A new collection is built on every read, so later additions show up only when the
            ' property is read again.
            Dim loCol As New AutoCompleteStringCollection
            For Each loD In moDescriptions
                loCol.Add(loD.Description)
            Next

            Return loCol
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return moDescriptions.Count
        End Get
    End Property
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                Return moDescriptions.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Public Property Item(ByVal Index As Integer) As C_Description
        Get
            Try
                Return moDescriptions(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Description)
            Try
                moDescriptions(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Description
        Get
            Try
                Return moDescriptions.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Items() As List(Of C_Description)
        Get
            Return moDescriptions
        End Get
    End Property
    Public ReadOnly Property ItemsByLetter(ByVal FirstLetter As String) As List(Of C_Description)
        Get
            ' The prefix is matched as given and in lower case: "B" finds both "Bank" and "bank",
            ' while "b" finds only "bank".
            Return moDescriptions.FindAll(Function(x) x.Description.StartsWith(FirstLetter) _
                                OrElse x.Description.StartsWith(FirstLetter.ToLower))
        End Get
    End Property
End Class
