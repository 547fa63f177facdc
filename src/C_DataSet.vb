''' <summary>
''' Holds the settings for one imported data set: a key, name, checking account, file and backup
''' paths, and which column and first row hold each field of the data. The constructor takes a fresh
''' key from C_Key, and each value is then read and written through a matching public property.
''' C_DataSets keeps these objects in a list and stores it with XmlSerializer. That serializer
''' builds each object through the parameterless constructor and then sets its public properties, so
''' a loaded Key replaces the freshly generated one.
''' </summary>
Public Class C_DataSet

    Dim mtBackupPath As String = String.Empty

    Dim mtKey As String = String.Empty
    Dim mtName As String = String.Empty
    Dim mtCheckingAccount As String = String.Empty
    Dim mtPath As String = String.Empty
    Dim mbHasMap As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so the first row and every column number below start
    ''' at 0 until set. They are typed Decimal, not Integer, and are stored and returned as given.
    ''' </summary>
    Dim miFirstRowOfData As Decimal = Nothing
    Dim miDateColumn As Decimal = Nothing
    Dim miCheckNumberColumn As Decimal = Nothing
    Dim miDescriptionColumn As Decimal = Nothing
    Dim miCategoryColumn As Decimal = Nothing
    Dim miDebitColumn As Decimal = Nothing
    Dim miCreditColumn As Decimal = Nothing
    Dim miStatusColumn As Decimal = Nothing

    ''' <summary>
    ''' Each new data set gets its key here, before any property is set; Key can still be
    ''' overwritten later through its setter.
    ''' </summary>
    Sub New()
        ' generate a new key
        Dim loKeyGenerator As New C_Key
        mtKey = loKeyGenerator.Key
    End Sub

    ' Properties
    Public Property BackupPath As String
        Get
            Return mtBackupPath
        End Get
        Set(value As String)
            mtBackupPath = value
        End Set
    End Property
    Public Property CategoryColumn() As Decimal
        Get
            Return miCategoryColumn
        End Get
        Set(ByVal Value As Decimal)
            miCategoryColumn = Value
        End Set
    End Property
    Public Property CheckingAccount() As String
        Get
            Return mtCheckingAccount
        End Get
        Set(ByVal Value As String)
            mtCheckingAccount = Value
        End Set
    End Property
    Public Property CheckNumberColumn() As Decimal
        Get
            Return miCheckNumberColumn
        End Get
        Set(ByVal Value As Decimal)
            miCheckNumberColumn = Value
        End Set
    End Property
    Public Property CreditColumn() As Decimal
        Get
            Return miCreditColumn
        End Get
        Set(ByVal Value As Decimal)
            miCreditColumn = Value
        End Set
    End Property
    Public Property DateColumn() As Decimal
        Get
            Return miDateColumn
        End Get
        Set(ByVal Value As Decimal)
            miDateColumn = Value
        End Set
    End Property
    Public Property DebitColumn() As Decimal
        Get
            Return miDebitColumn
        End Get
        Set(ByVal Value As Decimal)
            miDebitColumn = Value
        End Set
    End Property
    Public Property DescriptionColumn() As Decimal
        Get
            Return miDescriptionColumn
        End Get
        Set(ByVal Value As Decimal)
            miDescriptionColumn = Value
        End Set
    End Property
    Public Property FirstRowOfData() As Decimal
        Get
            Return miFirstRowOfData
        End Get
        Set(ByVal Value As Decimal)
            miFirstRowOfData = Value
        End Set
    End Property
    Public Property HasMap() As Boolean
        Get
            Return mbHasMap
        End Get
        Set(ByVal Value As Boolean)
            mbHasMap = Value
        End Set
    End Property
    ''' <summary>
    ''' C_DataSets finds, indexes and removes items by comparing this value exactly, so changing it
    ''' on a stored item changes how that item is found.
    ''' </summary>
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property
    Public Property Path() As String
        Get
            Return mtPath
        End Get
        Set(ByVal Value As String)
            mtPath = Value
        End Set
    End Property
    Public Property StatusColumn() As Decimal
        Get
            Return miStatusColumn
        End Get
        Set(ByVal Value As Decimal)
            miStatusColumn = Value
        End Set
    End Property
End Class
