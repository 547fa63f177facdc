Public Class F_History_Outgo_Categories

    'Local declarations
    Private mbIgnoreChange As Object = True       'Set to True to ignore changes to controls
    Private maFirstDate As Date                   'Contains the date of the oldest item found (if any)
    Private maLastDate As Date                    'Contains the date of the newest item found (if any)

    Private Sub F_History_Outgo_Categories_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        'Purpose : Handle navigation keys

        If e.KeyCode = Keys.Escape Then
            ' KeyPreview is set on the form, so Escape arrives here first. Suppressing it keeps
            ' the focused control from also acting on it.
            e.SuppressKeyPress = True
            Close()
        End If

    End Sub

    ''' <summary>
    ''' rdoAll starts checked, so the first fill covers every item and moves the pickers to the
    ''' oldest and newest bill dates found.
    ''' </summary>
    Private Sub F_History_Category_Load(ByVal sender As Object, ByVal e As EventArgs) _
            Handles MyBase.Load
        'Purpose : Handle loading the form

        PopulateListview()

    End Sub

    ''' <summary>
    ''' Changes raised while the form loads and fills the pickers are ignored until this point.
    ''' After this, any control change enables Apply.
    ''' </summary>
    Private Sub F_History_Outgo_Categories_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        'Purpose : To initialise the form

        mbIgnoreChange = False

    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles btnApply.Click
        'Purpose : Handle clicking the button

        If DatesOK() Then
            'Refresh the listview
            PopulateListview()
            ' Apply stays disabled until a control changes again.
            btnApply.Enabled = False
            lvwHistory.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clearing the list means stale totals cannot stay on screen or be printed. The list stays
    ''' empty until Apply is pressed.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _
        rdoAll.CheckedChanged, rdoDateRange.CheckedChanged, dtpFrom.ValueChanged, dtpTo.ValueChanged
        'Purpose : Handle changing a control

        If Not mbIgnoreChange Then
            'Enable the button
            btnApply.Enabled = True

            'Force a reload of the listview
            lvwHistory.Items.Clear()

            'If a date picker was changed, select the date range radio
            If TypeOf sender Is DateTimePicker Then
                ' Setting this raises CheckedChanged again and re-enters this handler. The second
                ' pass only repeats the same steps.
                rdoDateRange.Checked = True
            End If

        End If

    End Sub

    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles picPrint.Click
        'Purpose : Handles clicking the print picture

        PrintIt()

    End Sub
    Private Function DatesOK() As Boolean
        'Purpose   : Test the dates for validity
        'Inputs    : None
        'Returns   : True if dates OK

        Dim bRetval As Boolean = True

        'If All, dates are irelevant
        If rdoAll.Checked = False Then
            Dim oDateMethods As New C_DateMethods

            'Is 'from' date after 'to' date?
            If oDateMethods(dtpFrom.Value) > oDateMethods(dtpTo.Value) Then
                Dim oDisplayError As New C_DisplayError("The to date must be on or after the from date", "Error", False)
                ' The listview is not refreshed when the range is rejected.
                dtpTo.Focus()
                bRetval = False
            End If
        End If

        DatesOK = bRetval

    End Function

    Private Sub PopulateListview()
        'Purpose   : To populate the listview
        'Inputs    : None

        Dim dTotalBills As Decimal
        Dim dAllBills As Decimal
        Dim dTotalCreditCards As Decimal
        Dim dAllCreditCards As Decimal
        Dim dTotalAll As Decimal
        Dim dTotal As Decimal
        Dim oCategories As C_Outgo_Categorys
        Dim olvItem As ListViewItem
        Dim dPercent As Decimal
        Dim dBillTotalPercent As Decimal
        Dim dCreditCardPercent As Decimal
        Dim dTotalPercent As Decimal
        Dim oDateProperties As C_DateProperties
        Dim bPassCriteria As Boolean
        Dim oListviewMethods As C_ListviewMethods
        Dim oStringMethods As C_StringMethods
        Dim oDateMethods As C_DateMethods
        Dim oFormMethods As New C_FormMethods

        oFormMethods.TurnOnHourglass()

        oCategories = New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)

        Dim bFiles As List(Of String) = (New C_Payment_Files()).FilePaths
        Dim oPayments As New List(Of C_Payment)
        Dim oCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim oCreditCardsTransactions As New List(Of C_Credit_Cards_Transaction)

        Dim sFirstDate As String = String.Empty
        Dim sLastDate As String = String.Empty

        lvwHistory.BeginUpdate()

        lvwHistory.Items.Clear()

        dTotalBills = 0
        dAllBills = 0
        dTotalCreditCards = 0
        dAllCreditCards = 0
        dTotal = 0
        dTotalAll = 0

        bPassCriteria = False

        oDateProperties = New C_DateProperties

        oListviewMethods = New C_ListviewMethods

        oStringMethods = New C_StringMethods

        'For each category
        For Each oCategory As C_Outgo_Category In oCategories.ItemsSorted
            ' Per-category totals restart here. The grand totals only accumulate at the end of
            ' each category.
            dTotalBills = 0
            dTotalCreditCards = 0
            dTotal = 0

            'For each payment file
            For Each sFile As String In bFiles
                ' Each payment file is loaded again for every category.
                oPayments = (New C_Payments(sFile)).ItemsByOutgoCategory(oCategory.Key)

                'For each payment
                For Each oPayment As C_Payment In oPayments
                    If rdoAll.Checked Then
                        'Accept all
                        bPassCriteria = True
                    Else
                        'Accept those in range
                        If oDateProperties(oPayment.DueDate, dtpFrom.Value, dtpTo.Value) Then
                            bPassCriteria = True
                        Else
                            bPassCriteria = False
                        End If
                    End If

                    'Do we add this item?
                    If bPassCriteria AndAlso
                        oPayment.ProjGroup = M_Enums.ProjectionGroup.BillPayments Then
                        ' Only bill payments are counted, whatever their date. Only they set the
                        ' first and last dates.
                        dTotalBills += oPayment.ProjectedAmount
                        dTotal += oPayment.ProjectedAmount

                        'Is the date *before* any other date we have found so far?
                        If sFirstDate.Length <= 0 Then
                            'No first date yet - set it the first time
                            sFirstDate = oPayment.DueDateSortDate
                        ElseIf oPayment.DueDateSortDate < sFirstDate Then
                            'Is the date *before* the current first date?
                            sFirstDate = oPayment.DueDateSortDate
                        End If

                        'Is the date *after* any other date we have found so far?
                        If sLastDate.Length <= 0 Then
                            'No last date yet - set it the first time
                            sLastDate = oPayment.DueDateSortDate
                        ElseIf oPayment.DueDateSortDate > sLastDate Then
                            'Is the date *after* the current last date?
                            sLastDate = oPayment.DueDateSortDate
                        End If

                    End If

                Next            'Next oPayment

            Next                'Next sFile

            For Each oCreditCard As C_Credit_Card In oCreditCards.Items
                oCreditCardsTransactions = (New C_Credit_Cards_Transactions(oCreditCard.TransactionsFilePath)).ItemsByOutgoCategory(oCategory.Key)

                For Each oCreditCardsTransaction As C_Credit_Cards_Transaction In oCreditCardsTransactions

                    If rdoAll.Checked Then
                        'Accept all
                        bPassCriteria = True
                    Else
                        'Accept those in range
                        If oDateProperties(oCreditCardsTransaction.TransactionDate, dtpFrom.Value, dtpTo.Value) Then
                            bPassCriteria = True
                        Else
                            bPassCriteria = False
                        End If
                    End If

                    'Do we add this item?
                    If bPassCriteria Then
                        ' Credit card transactions are not filtered by group and never move the
                        ' first or last date.
                        dTotalCreditCards += oCreditCardsTransaction.Amount
                        dTotal += oCreditCardsTransaction.Amount
                    End If

                Next

            Next

            'Do not add if no totals - i.e. both bills and credit cards have no values
            If dTotal > 0 Then
                ' A category gets a row only when its combined total is positive. Its amounts
                ' still go into the grand totals below.
                olvItem = New ListViewItem

                With olvItem
                    .SubItems(0).Text = oCategory.Name            'Outgo category
                    If dTotalBills <= 0 Then
                        ' Blank cells keep the column indexes fixed: 0 name, 1 bills, 2 bills %, 3
                        ' cards, 4 cards %, 5 total, 6 total %. The percent loop relies on these
                        ' indexes.
                        .SubItems.Add(" ")

                    Else
                        .SubItems.Add(oStringMethods.MoneyFormat(dTotalBills, False, 2, False))   'Total bills
                    End If

                    ' Percent cells are filled in later, once the grand totals are known.
                    .SubItems.Add(" ")

                    If dTotalCreditCards <= 0 Then
                        .SubItems.Add(" ")
                    Else
                        .SubItems.Add(oStringMethods.MoneyFormat(dTotalCreditCards, False, 2, False))            'Total credit cards
                    End If

                    .SubItems.Add(" ")
                    .SubItems.Add(oStringMethods.MoneyFormat(dTotal, False, 2, False))        'Total for category

                    .SubItems.Add(" ")
                End With

                lvwHistory.Items.Add(olvItem)

            End If

            dAllBills += dTotalBills
            dAllCreditCards += dTotalCreditCards
            dTotalAll += dTotal

        Next

        oListviewMethods.SetListviewAltLines(lvwHistory, False, 2)

        'Populate percentages
        dPercent = 0
        dBillTotalPercent = 0
        dCreditCardPercent = 0
        dTotalPercent = 0

        ' Amounts are read back from the formatted text, so each percent uses the figure rounded
        ' to 2 places. For example, bills of 150.00 out of 600.00 show 25.0.
        For Each oItem As ListViewItem In lvwHistory.Items
            'Bills
            dTotal = oStringMethods.DecimalFromText(oItem.SubItems(1).Text)

            ' Only positive amounts get a percent. The others keep their blank cell.
            If dTotal > 0 Then
                dPercent = (dTotal / dAllBills) * 100
                oItem.SubItems(2).Text = dPercent.ToString("N1")
                dBillTotalPercent += dPercent
            End If

            'Credit cards
            dTotal = oStringMethods.DecimalFromText(oItem.SubItems(3).Text)

            If dTotal > 0 Then
                dPercent = (dTotal / dAllCreditCards) * 100
                oItem.SubItems(4).Text = dPercent.ToString("N1")
                dCreditCardPercent += dPercent
            End If

            'Totals
            dTotal = oStringMethods.DecimalFromText(oItem.SubItems(5).Text)
            ' Every row here has a positive category total.
            dPercent = (dTotal / dTotalAll) * 100
            oItem.SubItems(6).Text = dPercent.ToString("N1")
            dTotalPercent += dPercent

        Next

        ' The separator and summary rows are added only when at least one category was listed.
        If lvwHistory.Items.Count > 0 Then
            olvItem = New ListViewItem
            With olvItem
                .SubItems(0).Text = " "
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")

            End With

            lvwHistory.Items.Add(olvItem)

            olvItem = New ListViewItem
            With olvItem
                .SubItems(0).Text = " "
                .SubItems.Add(oStringMethods.MoneyFormat(dAllBills, False, 2, False))
                ' This is the sum of the unrounded row percents. It can differ from adding up the
                ' shown one-decimal values.
                .SubItems.Add(dBillTotalPercent.ToString("N1"))
                .SubItems.Add(oStringMethods.MoneyFormat(dAllCreditCards, False, 2, False))
                .SubItems.Add(dCreditCardPercent.ToString("N1"))
                .SubItems.Add(oStringMethods.MoneyFormat(dTotalAll, False, 2, False))
                .SubItems.Add(dTotalPercent.ToString("N1"))
            End With

            lvwHistory.Items.Add(olvItem)
        End If

        lvwHistory.EndUpdate()

        'If did all, update the From and To date fields
        If rdoAll.Checked Then
            ' Without this flag, setting the pickers would run Control_Changed. That would clear
            ' the list just filled, enable Apply and switch to the date range radio.
            mbIgnoreChange = True
            oDateMethods = New C_DateMethods

            ' If BuildDate throws, for example when no bill payment was found, the pickers not yet
            ' set keep their values.
            Try
                dtpFrom.Value = oDateMethods.BuildDate(sFirstDate)
                dtpTo.Value = oDateMethods.BuildDate(sLastDate)
            Catch ex As Exception
            End Try

            mbIgnoreChange = False
        End If

        oFormMethods.TurnOnArrow()

    End Sub

    Private Sub PrintIt()
        'Purpose : To print a report based on this dialog

        Dim sTitle As String
        Dim oSB As C_StringBuilder
        Dim oFormMethods As C_FormMethods
        Dim oCV As C_ConvertListviewToListbox
        Dim oSource As C_Print_Source
        Dim oReport As F_Print_Window

        'Get a printing report title
        oSB = New C_StringBuilder
        ' The title always shows the picker dates. After an All fill these are the first and last
        ' bill dates.
        oSB.AppendString(Me.Text)
        oSB.AppendString(vbCrLf)
        oSB.AppendString("Date range ")
        oSB.AppendString(dtpFrom.Value.ToShortDateString())
        oSB.AppendString(" to ")
        oSB.AppendString(dtpTo.Value.ToShortDateString())
        sTitle = oSB.FullText

        oFormMethods = New C_FormMethods

        'Get details
        If oFormMethods.GetPrintParameters(Me, sTitle, True) = False Then
            ' The print was declined, so nothing is printed.
            lvwHistory.Focus()
            Exit Sub
        End If

        'Convert listview to listbox, to get rid of column issues
        oCV = New C_ConvertListviewToListbox(lvwHistory, M_Members.LocalINIValues.PrintColumnSpacing, M_Members.LocalINIValues.PrintFontSize, True)

        oSource = New C_Print_Source(oCV.Listbox(False))
        oCV = Nothing
        oSource.HeaderText = sTitle
        oSource.CenterHeaderText = M_Members.LocalINIValues.PrintCenterHeading
        oSource.FooterText = M_Members.gtPreparedWith

        oReport = New F_Print_Window
        oReport.DocumentName = sTitle

        'Print
        oReport.Go(oSource, Me)

        lvwHistory.Focus()

    End Sub

End Class
