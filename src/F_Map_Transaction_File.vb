''' <summary>
''' Lets the user map the columns of a downloaded CSV transaction file to transaction fields, and
''' stores that map either on the current data set or on one credit card record, depending on
''' meMapType. The caller sets MapType, and CreditCardKey for credit cards, before the form loads,
''' because Load reads any existing map from that record into the NumericUpDown boxes. Opening a CSV
''' fills lvwRows as a preview and enables Test and OK. Test passes the current box values to
''' C_Populate_Transaction_Listview and shows the result in a separate form. Any box change sets
''' mbDataChanged, which FormClosing uses to offer a save; SavedOK writes every box back to the
''' record and clears the flag.
''' </summary>
Public Class F_Map_Transaction_File
    ''' <summary>
    ''' Set by the shared ValueChanged handler and cleared after Load and after each save, so
    ''' FormClosing prompts only for edits the user made.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    Private meMapType As MapType
    Private meMode As FormMode
    ''' <summary>
    ''' Load finds the card with ItemByKey, while SavedOK turns the same key into a position with
    ''' IndexOf.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty
    ''' <summary>
    ''' Path of the CSV shown in the preview; btnOpen_Click passes it to BrowseForFile, then reads
    ''' it, and btnTest_Click hands it to the populate class.
    ''' </summary>
    Private mtFilePath As String = String.Empty

    Private Sub F_Map_Transaction_File_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim oMethods As C_FormMethods = New C_FormMethods
        ' Cancel keeps the form open; None tries to save and keeps the form open if that fails;
        ' any other result lets the close go ahead without saving.
        Select Case oMethods.KeepChangedData(Me, mbDataChanged, ZERO_LENGTH_STRING)
            Case DialogResult.Cancel
                e.Cancel = True
            Case DialogResult.None
                If SavedOK() Then
                Else
                    e.Cancel = True
                End If
        End Select
    End Sub

    Private Sub F_Map_Transaction_File_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through Close, so the unsaved-changes check in FormClosing still runs.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_Map_Transaction_File_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Need to determine if we're dealing with a checking account or credit card.  
        'They need to be controlled seperately
        'A check account map is 1:1 with the data set
        'Credit cards can have multiple maps associated with a data set.  
        '   Additionally, the same credit card can be used on different datsets.
        'Therefore, we need to reach out to the Credit Cards INI file.
        Select Case meMapType
            Case M_Enums.MapType.CheckingAccount
                Me.Text = "Map Checking Account Transaction Download File"
                Dim dataSets As C_DataSets = New C_DataSets(gtApp_Data_Set_Path)
                ' IndexOf turns the current data-set key into a position for Item; SavedOK repeats
                ' this lookup so it writes back to the same record.
                Dim dataSetKey As Integer = dataSets.IndexOf(GlobalINIValues.CurrentDataSetKey)
                Dim dataSet As C_DataSet = dataSets.Item(dataSetKey)
                ' When no map is stored, the boxes keep their designer values.
                If dataSet.HasMap Then
                    nudFirstRowOfData.Value = dataSet.FirstRowOfData
                    nudDate.Value = dataSet.DateColumn
                    nudCheckNumber.Value = dataSet.CheckNumberColumn
                    nudDescription.Value = dataSet.DescriptionColumn
                    nudCategory.Value = dataSet.CategoryColumn
                    nudDebit.Value = dataSet.DebitColumn
                    nudCredit.Value = dataSet.CreditColumn
                    nudStatus.Value = dataSet.StatusColumn
                End If
                dataSet = Nothing
            Case Else
                Me.Text = "Map Credit Card Transaction Download File"
                Dim oCreditCards As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
                Dim dataset As C_Credit_Card = oCreditCards.ItemByKey(mtCreditCardKey)
                If dataset.HasMap Then
                    nudFirstRowOfData.Value = dataset.FirstRowOfData
                    nudDate.Value = dataset.DateColumn
                    nudCheckNumber.Value = dataset.CheckNumberColumn
                    nudDescription.Value = dataset.DescriptionColumn
                    nudCategory.Value = dataset.CategoryColumn
                    nudDebit.Value = dataset.DebitColumn
                    nudCredit.Value = dataset.CreditColumn
                    nudStatus.Value = dataset.StatusColumn
                End If
                dataset = Nothing
        End Select
        ' Filling the boxes above raised ValueChanged and set the flag, so clearing it here stops
        ' a freshly opened form from prompting to save.
        mbDataChanged = False   'Set maily for readability and for consistency among forms
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If SavedOK() Then
            Me.Close()
        End If
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Every NumericUpDown directly on the form is zeroed, which raises ValueChanged and marks
        ' the data changed; saving all zeros stores HasMap as False.
        For Each nudControl As NumericUpDown In (From nudBox In Me.Controls.OfType(Of NumericUpDown)() Order By nudBox.TabIndex)
            nudControl.Value = 0
        Next
        lvwRows.Focus()
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim oFoldersAndFiles As C_Folders_And_Files = New C_Folders_And_Files
        If oFoldersAndFiles.BrowseForFile(".csv", "Delimited File (CSV)|*.csv", "Transaction File", mtFilePath) = True Then
            Dim oReadCsv As C_Read_CSV = New C_Read_CSV(mtFilePath)
            lvwRows.BeginUpdate()
            ' Clear removes both items and columns, so the columns are rebuilt for each file.
            lvwRows.Clear()
            Dim oFont As Font = lvwRows.Font
            Dim newRow As ListViewItem
            Dim rowNumber As Integer
            Dim columnNumber As Integer = 0
            For iRow As Integer = 0 To oReadCsv.Count - 1
                ' The column count comes from the first row only: a first row with 5 fields gives
                ' the headers "Row" and "Column 1" to "Column 5", and later rows with more fields
                ' get subitems that have no header.
                If iRow = 0 Then        'Add the headings
                    lvwRows.Columns.Add("Row")
                    For Each fieldValue In oReadCsv.Rows.Item(iRow)
                        columnNumber += 1       'Count however many columns we've finalized
                        lvwRows.Columns.Add("Column " & columnNumber.ToString)
                    Next
                End If
                newRow = New ListViewItem
                ' The CSV row at index 0 is shown as row 1.
                rowNumber = iRow + 1        'Because the listview starts with row 1
                newRow.SubItems(0).Text = rowNumber.ToString       'Add the row number
                For Each fieldValue In oReadCsv.Rows.Item(iRow)
                    newRow.SubItems.Add(fieldValue)
                Next
                ' Without this setting the per-subitem BackColor is ignored; the loop starts at 1
                ' so the row-number cell keeps the item style.
                newRow.UseItemStyleForSubItems = False
                For iICnt As Integer = 1 To newRow.SubItems.Count - 1
                    newRow.SubItems(iICnt).BackColor = Color.LightGray
                Next
                lvwRows.Items.Add(newRow)
            Next
            Dim oListViewMethods As C_ListviewMethods = New C_ListviewMethods
            oListViewMethods.PadAllColumns(lvwRows)
            lvwRows.EndUpdate()
            oReadCsv = Nothing
            ' Test and OK work only after a file has been loaded, because both depend on the
            ' chosen path.
            btnTest.Enabled = True
            btnOK.Enabled = True
            lvwRows.Focus()
        End If
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        ' bIsError is always True, so the check below amounts to testing AnError = True.
        Dim bIsError As Boolean = True
        Dim frmPopulateListview As F_Test_Listview = New F_Test_Listview
        Dim oPopulateTransactionListview As C_Populate_Transaction_Listview = New C_Populate_Transaction_Listview With {
            .FilePath = mtFilePath,
            .FirstRowOfData = nudFirstRowOfData.Value,
            .DateColumn = nudDate.Value,
            .CheckNumberColumn = nudCheckNumber.Value,
            .DescriptionColumn = nudDescription.Value,
            .CategoryColumn = nudCategory.Value,
            .DebitColumn = nudDebit.Value,
            .CreditColumn = nudCredit.Value,
            .StatusColumn = nudStatus.Value
        }
        With oPopulateTransactionListview
            .PopulateListview(frmPopulateListview.lvwTest)
            If .AnError = bIsError Then
                ' On error, only the C_DisplayError object is created with the message, and the
                ' test form is not shown.
                Dim frmError As C_DisplayError = New C_DisplayError(.ErrorMsg, "Error", False)
            Else
                frmPopulateListview.ShowDialog()
            End If
        End With
        ' ShowDialog does not dispose the form, so it is disposed here on both the error path and
        ' the normal path.
        frmPopulateListview.Dispose()
        lvwRows.Focus()

    End Sub

    ''' <summary>
    ''' One handler covers all eight mapping boxes.
    ''' </summary>
    Private Sub nudFirstRowOfData_ValueChanged(sender As Object, e As EventArgs) Handles nudFirstRowOfData.ValueChanged, nudDate.ValueChanged,
    nudCheckNumber.ValueChanged, nudDescription.ValueChanged, nudDebit.ValueChanged, nudCredit.ValueChanged,
    nudStatus.ValueChanged, nudCategory.ValueChanged
        mbDataChanged = True
    End Sub


    ''' <summary>
    ''' Write-only and read in Load, so it must be assigned before the form is shown.
    ''' </summary>
    Public WriteOnly Property CreditCardKey As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    Public WriteOnly Property MapType As MapType
        Set(ByVal value As MapType)
            meMapType = value
        End Set
    End Property


    Private Function SavedOK() As Boolean
        Dim nControlValuesTotal As Decimal
        ' The sum decides HasMap: all zeros total 0 and give HasMap False, while a single date
        ' column of 2 totals 2 and gives True.
        For Each nudControl As NumericUpDown In (From nudBox In Me.Controls.OfType(Of NumericUpDown)() Order By nudBox.TabIndex)
            nControlValuesTotal += nudControl.Value
        Next
        Select Case meMapType
            Case M_Enums.MapType.CheckingAccount
                Dim dataSets As C_DataSets = New C_DataSets(gtApp_Data_Set_Path)
                Dim dataSetKey As Integer = dataSets.IndexOf(GlobalINIValues.CurrentDataSetKey)
                Dim dataSet As C_DataSet = dataSets.Item(dataSetKey)
                dataSet.FirstRowOfData = nudFirstRowOfData.Value
                dataSet.DateColumn = nudDate.Value
                dataSet.CheckNumberColumn = nudCheckNumber.Value
                dataSet.DescriptionColumn = nudDescription.Value
                dataSet.CategoryColumn = nudCategory.Value
                dataSet.DebitColumn = nudDebit.Value
                dataSet.CreditColumn = nudCredit.Value
                dataSet.StatusColumn = nudStatus.Value
                dataSet.HasMap = (nControlValuesTotal > 0)
                ' The changed record is assigned back into the collection before Save, so the
                ' collection writes out the new values.
                dataSets.Item(dataSetKey) = dataSet
                dataSets.Save()
                dataSet = Nothing
            Case Else
                Dim oCreditCards As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
                ' This resolves the card the same way Load found it, through the key passed in by
                ' the caller.
                Dim nKey As Integer = oCreditCards.IndexOf(mtCreditCardKey)
                Dim oCreditCard As C_Credit_Card = oCreditCards.Item(nKey)
                oCreditCard.FirstRowOfData = nudFirstRowOfData.Value
                oCreditCard.DateColumn = nudDate.Value
                oCreditCard.CheckNumberColumn = nudCheckNumber.Value
                oCreditCard.DescriptionColumn = nudDescription.Value
                oCreditCard.CategoryColumn = nudCategory.Value
                oCreditCard.DebitColumn = nudDebit.Value
                oCreditCard.CreditColumn = nudCredit.Value
                oCreditCard.StatusColumn = nudStatus.Value
                oCreditCard.HasMap = (nControlValuesTotal > 0)
                oCreditCards.Item(nKey) = oCreditCard
                oCreditCards.Save()
                oCreditCard = Nothing
        End Select
        mbDataChanged = False
        ' Returns True once the chosen record has been saved; btnOK_Click and FormClosing then let
        ' the form close.
        Return True
    End Function

End Class
