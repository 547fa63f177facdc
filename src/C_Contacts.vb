Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Holds contacts and calculator links in one list, kept sorted by Name after each Add, and loaded
''' from and saved to a single XML file.
''' </summary>
Public Class C_Contacts
   ' Storage for a list of Contact objects.
   Private moContacts As New List(Of C_Contact)
   ' Path to the stored Contacts file.
   Private mtCollectionPath As String = String.Empty
   ' Storage for the key of a newly Added item
   Private mtNewItemKey As String = String.Empty

   ''' <summary>
   ''' A missing file leaves the list empty. A file that fails to deserialize is also ignored, so
   ''' the list stays empty instead of raising an error.
   ''' </summary>
   Public Sub New(ByVal CollectionPath As String)
      ' Save the path for reuse.
      mtCollectionPath = CollectionPath

      ' Retrieve existing Contacts set.
      If File.Exists(CollectionPath) Then
         ' Set up a File Stream.
         Dim rdr As New StreamReader(CollectionPath)

         ' Set up an XML Serializer.
         Dim srlzr As New XmlSerializer(moContacts.GetType)

         ' Retrieve the collection from XML.
         Try
            ' Deserialize returns Object, and the assignment depends on an implicit conversion to
            ' the list type.
            moContacts = srlzr.Deserialize(rdr)
         Catch ex As Exception
            ' Keep the unreadable file aside, so a later Save does not lose it.
            File.Copy(CollectionPath, CollectionPath & ".bad", True)
         End Try

         rdr.Close()
         rdr.Dispose()
      End If
   End Sub

   Public Sub Add(ByVal NewItem As C_Contact)
      ' Test to see if the Key is already listed.
      If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
         ' If so, iterate untl a new, unused Key is established.
         Dim newKey As New C_Key
         ' On a duplicate key, the generator starts from the colliding key. The loop then ends
         ' only when no stored item has the candidate key.
         newKey.PreviousKey = NewItem.Key

         Do
            newKey.IncrementKey()
         Loop Until Me.ItemByKey(newKey.Key) Is Nothing

         ' Then assign the new Key value to our New Item.
         NewItem.Key = newKey.Key
      End If

      ' Store the Key of the New Item for access by other functions.
      mtNewItemKey = NewItem.Key

      ' Add the item to the collection ...
      moContacts.Add(NewItem)

      ' ... then sort.
      Me.Sort()
   End Sub

   Public Sub RemoveByKey(ByVal Key As String)
      Try
         ' IndexOf gives -1 for an unknown key. RemoveAt(-1) then throws, and the catch swallows
         ' it, so an unknown key removes nothing.
         moContacts.RemoveAt(Me.IndexOf(Key))
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' The XML is built in memory, then the file is deleted. With an empty list nothing is written,
   ''' so the next load finds no file and starts empty.
   ''' </summary>
   Public Sub Save()
      Dim xmlData As Byte() = Nothing

      ' Don't write out an empty file.
      If moContacts.Count > 0 Then
         ' Set up a Memory Stream.
         Using wtr As New MemoryStream()
            ' Set up an XML Serializer.
            Dim srlzr As New XmlSerializer(moContacts.GetType)

            ' Save the Collection as XML, through a text writer as before.
            Dim txt As New StreamWriter(wtr)
            srlzr.Serialize(txt, moContacts)
            txt.Flush()

            xmlData = wtr.ToArray()
         End Using
      End If

      ' Delete the existing file.
      File.Delete(mtCollectionPath)

      If xmlData IsNot Nothing Then File.WriteAllBytes(mtCollectionPath, xmlData)
   End Sub

   ''' <summary>
   ''' The order comes from String.CompareTo, which compares by culture rules.
   ''' </summary>
   Public Sub Sort()
      ' Sort the list of Contacts based on Name.
      moContacts.Sort(Function(x As C_Contact, y As C_Contact) x.Name.CompareTo(y.Name))
   End Sub

   Public ReadOnly Property Count() As Integer
      Get
         Return moContacts.Count
      End Get
   End Property

   ''' <summary>
   ''' This is the default property, so collection("key") returns an index, or -1 when no item has
   ''' that key.
   ''' </summary>
   Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
      Get
         Try
            Return moContacts.FindIndex(Function(x As C_Contact) x.Key = Key)
         Catch ex As Exception
            Return -1
         End Try
      End Get
   End Property

   ''' <summary>
   ''' An out-of-range index returns Nothing on get and is ignored on set.
   ''' </summary>
   Public Property Item(ByVal Index As Integer) As C_Contact
      Get
         Try
            Return moContacts(Index)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
      Set(ByVal Value As C_Contact)
         Try
            moContacts(Index) = Value
         Catch ex As Exception
         End Try
      End Set
   End Property

   Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Contact
      Get
         Try
            Return moContacts.Find(Function(x As C_Contact) x.Key = Key)
         Catch ex As Exception
            Return Nothing
         End Try
      End Get
   End Property

   Public ReadOnly Property Items(Optional ByVal ContactsOnly As Boolean = True) As List(Of C_Contact)
      Get
         ' False returns only CalculatorLink entries, not every entry. Both branches return a new
         ' list, but the items in it are the stored objects.
         If ContactsOnly Then
            Return moContacts.FindAll(Function(x As C_Contact) x.Type = M_Enums.ContactType.Contact)
         Else
            Return moContacts.FindAll(Function(x As C_Contact) x.Type = M_Enums.ContactType.CalculatorLink)
         End If
      End Get
   End Property

   Public ReadOnly Property ItemsByLetter(ByVal FirstLetter As String) As List(Of C_Contact)
      Get
         ' Matches the letter as passed and its lower case. For example, "A" finds "Apple" and
         ' "apple", but "a" does not find "Apple".
         Return moContacts.FindAll(Function(x As C_Contact) x.Type = M_Enums.ContactType.Contact AndAlso (x.Name.StartsWith(FirstLetter) OrElse x.Name.StartsWith(FirstLetter.ToLower)))
      End Get
   End Property

   Public ReadOnly Property ItemsByLoginID(ByVal LoginID As String) As List(Of C_Contact)
      Get
         ' Only the argument is lowered, so a match needs the stored LogonID to be all lower case
         ' already.
         LoginID = LoginID.ToLower
         Return moContacts.FindAll(Function(x As C_Contact) x.LogonID = LoginID)
      End Get
   End Property

   Public ReadOnly Property ItemsFav() As List(Of C_Contact)
      Get
         ' Returns favorites of both types, while ItemsNonFav returns only the Contact type.
         Return moContacts.FindAll(Function(x As C_Contact) x.Favorite)
      End Get
   End Property

   Public ReadOnly Property ItemsNonFav() As List(Of C_Contact)
      Get
         Dim contactList As New List(Of C_Contact)
         contactList = moContacts.FindAll(Function(x As C_Contact) x.Type = M_Enums.ContactType.Contact)
         Return contactList.FindAll(Function(x As C_Contact) x.Favorite = False)

      End Get
   End Property

   ''' <summary>
   ''' This is the key used by the most recent Add, which may differ from the key the item arrived
   ''' with.
   ''' </summary>
   Public ReadOnly Property NewItemKey() As String
      Get
         Return mtNewItemKey
      End Get
   End Property
End Class
