Public Class C_Populate_Transaction_Listview

    ''' <summary>
    ''' 1-based row number of the first data row, so 2 skips a single header row.
    ''' </summary>
    Private mcFirstRowOfData As Decimal

    'Variables to hold which column contains which value
    Private mcDateColumn As Decimal
    Private mcCheckNumberColumn As Decimal
    Private mcDescriptionColumn As Decimal
    Private mcCategoryColumn As Decimal
    Private mcDebitColumn As Decimal
    Private mcCreditColumn As Decimal

    Private mcStatusColumn As Decimal

    ''' <summary>
    ''' Pairs of 1-based CSV column number and heading. A number of 0 or less means unmapped and
    ''' gets no listview column. A ".R" heading suffix means right-aligned.
    ''' </summary>
    Private mcAllColumns As New List(Of KeyValuePair(Of Decimal, String))

    Private mtErrorMsg As String = String.Empty
    Private mtFilePath As String = String.Empty

    Public Sub PopulateListview(ByRef LV As ListView)

        Dim tText As String
        Dim tRightAlign As Boolean

        'Use mcAllColumns complete with columns defined by the user
        Dim lcTempColumns = mcAllColumns
        ' lcTempColumns is the same list as mcAllColumns, so these entries are what the loops
        ' below read. The order of adding sets the listview column order.
        With lcTempColumns
            .Add(New KeyValuePair(Of Decimal, String)(mcDateColumn, "Date"))
            .Add(New KeyValuePair(Of Decimal, String)(mcCheckNumberColumn, "Check Number"))
            .Add(New KeyValuePair(Of Decimal, String)(mcDescriptionColumn, "Description"))
            .Add(New KeyValuePair(Of Decimal, String)(mcCategoryColumn, "Outgo Category"))
            .Add(New KeyValuePair(Of Decimal, String)(mcDebitColumn, "Debit.R"))
            .Add(New KeyValuePair(Of Decimal, String)(mcCreditColumn, "Credit.R"))

            'Add the columns even if the import file doesn't have a column for it. This way it is 
            '   compatible with older import files
            .Add(New KeyValuePair(Of Decimal, String)(mcStatusColumn, "Status/Type"))
        End With

        'Open the csv file and read each row
        With New C_Read_CSV(mtFilePath)

            ' Every exit path below calls EndUpdate so the control resumes painting.
            LV.BeginUpdate()
            LV.Items.Clear()

            'Create a column in LV for each column specified by the user in the import file
            For Each kvp In mcAllColumns

                'Only set the column if the user specified one
                If kvp.Key > 0 Then

                    tText = kvp.Value

                    'Right justify the required columns
                    If tText.EndsWith(".R") Then

                        ' "Debit.R" (7 characters) becomes "Debit".
                        tText = tText.Substring(0, tText.Length - 2)
                        tRightAlign = True
                    Else
                        tRightAlign = False
                    End If

                    LV.Columns.Add(tText)
                    'Right-align the column if necessary
                    If tRightAlign Then LV.Columns(LV.Columns.Count - 1).TextAlign = HorizontalAlignment.Right
                End If

            Next

            'Now add the rows to the listview
            Dim index As Integer = 0
            Try
                ' mcFirstRowOfData is 1-based, so 2 starts at index 1. A value of 0 gives
                ' index -1 and throws.
                For iRowCount As Integer = CInt(mcFirstRowOfData - 1) To .Count - 1

                    'Create a new listview row
                    Dim iLVItem As New ListViewItem
                    ' A new ListViewItem already holds SubItems(0), its Text, so the first
                    ' mapped value goes there.
                    Dim FirstCol As Boolean = False

                    'For each column
                    For Each kvp In mcAllColumns

                        'Only add columns that are mapped by the user in the import file
                        ' columns will not be mapped if an older import file does not have them mapped
                        If kvp.Key > 0 Then
                            'The index is 0 based
                            index = CInt(kvp.Key - 1)

                            'If this is the first column we've added for this row
                            If Not FirstCol Then

                                'Put the text in the zeroth position
                                iLVItem.SubItems(0).Text = .Rows(iRowCount)(index)

                                'Indicate that the first column has already been added
                                FirstCol = True

                            Else

                                'All columns after the first one must be set to SubItems.Add since SubItems.Add(x) is not congruent to SubItems(y).
                                iLVItem.SubItems.Add(.Rows(iRowCount)(index))
                            End If

                        End If

                    Next

                    'Add the row to the control
                    If FirstCol Then
                        LV.Items.Add(iLVItem)
                    Else
                        ' No column is mapped, so the first row fails and the list stays
                        ' empty. Padding and sorting are skipped.
                        mtErrorMsg = "The map is invalid"
                        LV.EndUpdate()
                        Exit Sub
                    End If

                Next
            Catch ex As Exception
                ' A mapped column past a row's last field, or a bad first-row index, lands
                ' here. Rows already added stay, and padding and sorting are skipped.
                mtErrorMsg = "The map is invalid"
                LV.EndUpdate()
                Exit Sub
            End Try

        End With
        'Space out the columns so that the listview is pretty
        With New C_ListviewMethods
            .PadAllColumns(LV)
        End With
        LV.EndUpdate()

        'Sort by date
        If mcDateColumn > 0 Then
            With New C_ListviewMethods
                ' Date is added to the list first, so when mapped it is listview column 0.
                .Sort(LV, 0, True, False, C_ListviewMethods.ListviewColType.DateCol)
            End With

        End If

    End Sub

    Public ReadOnly Property AnError() As Boolean
        Get
            ' True once PopulateListview has reported an invalid map.
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    Public WriteOnly Property CategoryColumn() As Decimal
        Set(ByVal value As Decimal)
            mcCategoryColumn = value
        End Set
    End Property

    Public WriteOnly Property CheckNumberColumn() As Decimal
        Set(ByVal value As Decimal)
            mcCheckNumberColumn = value
        End Set
    End Property

    Public WriteOnly Property CreditColumn() As Decimal
        Set(ByVal value As Decimal)
            mcCreditColumn = value
        End Set
    End Property

    Public WriteOnly Property DateColumn() As Decimal
        Set(ByVal value As Decimal)
            mcDateColumn = value
        End Set
    End Property

    Public WriteOnly Property DebitColumn() As Decimal
        Set(ByVal value As Decimal)
            mcDebitColumn = value
        End Set
    End Property

    Public WriteOnly Property DescriptionColumn() As Decimal
        Set(ByVal value As Decimal)
            mcDescriptionColumn = value
        End Set
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' The file is read when PopulateListview runs. Errors opening it are not caught there and
    ''' reach the caller.
    ''' </summary>
    Public WriteOnly Property FilePath() As String
        Set(ByVal value As String)
            mtFilePath = value
        End Set
    End Property

    Public WriteOnly Property FirstRowOfData() As Decimal
        Set(ByVal value As Decimal)
            mcFirstRowOfData = value
        End Set
    End Property

    Public WriteOnly Property StatusColumn() As Decimal
        Set(ByVal value As Decimal)
            mcStatusColumn = value
        End Set
    End Property

End Class
