Public Class C_Read_CSV

    Private moRows As New List(Of String())

    ''' <summary>
    ''' The whole file is read here. Rows keep whatever field count they have, so callers must
    ''' check lengths.
    ''' </summary>
    Public Sub New(ByVal filePath As String)

        'Read the file and save a list of String() for each row read
        Using parser As New FileIO.TextFieldParser(filePath)
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                'Add each column to the property with a try catch to ensure that 
                ' some crappy eport doesn't invalidate the whole file.
                Try
                    ' A malformed line throws. Catching per line lets the later lines still
                    ' load.
                    Dim fields As String() = parser.ReadFields()
                    moRows.Add(fields)
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & " is not valid and is being skipped.", MsgBoxStyle.OkOnly, "You Need A Cash Plan")
                End Try
            End While
        End Using
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moRows.Count
        End Get
    End Property

    Public ReadOnly Property Rows() As List(Of String())
        Get
            Return moRows
        End Get
    End Property
End Class
