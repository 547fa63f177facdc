''' <summary>
''' Form that lists bills in a list view and filters them by outgo category, by the List dropdown,
''' by active state and by how they are paid. Load fills the category and how-paid dropdowns and
''' sets the starting selections while mbLoadingForm is True, which keeps every SelectedIndexChanged
''' handler from rebuilding the list. It then clears the flag and calls ListBills once. After that,
''' any dropdown change rebuilds the whole list. picPrint_Click prints what the list view currently
''' shows, with a header built from the dropdowns. Escape closes the form.
''' </summary>
Public Class F_Bill_List_All

#Region " Class constants "

    ' ###########################################
    ' #                                         #
    ' #         Class variable Declarations     #
    ' #                                         #
    ' ###########################################
    Private mbLoadingForm As Boolean = True

#End Region

#Region " Form Events "

    ' ###########################################
    ' #                                         #
    ' #            Form Keydown                 #
    ' #                                         #
    ' ###########################################
    Private Sub F_Bill_List_All_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        'Close form
        If e.KeyCode = Keys.Escape Then Call Me.Close()

    End Sub


    ' ###########################################
    ' #                                         #
    ' #             Form Load                   #
    ' #                                         #
    ' ###########################################
    Private Sub F_Bill_List_All_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The how-paid setup below uses the same pattern: DisplayMember is set first, then a
        ' populator is created that fills the combobox it is given.
        cmbBills_OutgoCategory.DisplayMember = "DisplayText"
        Dim oPopulateOutgoCategories As New C_Populate_Categories(cmbBills_OutgoCategory, True)

        'Set up how paid combobox
        cmbBills_HowPaid.DisplayMember = "DisplayText"
        Dim oPopulateHowPaid As New C_Populate_How_Paid(cmbBills_HowPaid, True)

        ' These assignments raise SelectedIndexChanged, so mbLoadingForm must still be True here.
        ' Otherwise ListBills would run once per line. The category combobox index is not set
        ' here, so its selection is whatever its populator leaves.
        cmbBills_Show.SelectedIndex = 0
        cmbBills_List.SelectedIndex = 0
        cmbBills_HowPaid.SelectedIndex = 0

        ' From here on, every dropdown change rebuilds the list.
        mbLoadingForm = False

        ' Builds the first list after all the starting filters are in place.
        Call ListBills()
    End Sub
#End Region

#Region " Combobox events "

    ' ###########################################
    ' #                                         #
    ' #        Change How Paid                  #
    ' #                                         #
    ' ###########################################
    Private Sub cmbBills_HowPaid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBills_HowPaid.SelectedIndexChanged

        ' The guard skips rebuilds caused by Load setting the index.
        If mbLoadingForm = False Then Call Me.ListBills()
    End Sub


    ' ###########################################
    ' #                                         #
    ' #              Change Bills List          #
    ' #                                         #
    ' ###########################################
    Private Sub cmbBills_List_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBills_List.SelectedIndexChanged, cmbBills_Show.SelectedIndexChanged

        ' This one handler serves both the List and Show dropdowns, because each of them just
        ' triggers a full rebuild.
        If mbLoadingForm = False Then Call Me.ListBills()
    End Sub


    ' ###########################################
    ' #                                         #
    ' #       Change Outgo Category List        #
    ' #                                         #
    ' ###########################################
    Private Sub cmbBills_OutgoCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBills_OutgoCategory.SelectedIndexChanged

        ' This rebuild runs the category branch of ListBills, which reads the selected item's tag
        ' as the category key.
        If mbLoadingForm = False Then Call Me.ListBills()
    End Sub

#End Region

#Region " Routines "

    ' ###########################################
    ' #                                         #
    ' #            Print                        #
    ' #                                         #
    ' ###########################################
    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
        ' The header records each filter as "label: selection" on its own line, so a printout
        ' shows which subset of bills it holds.
        Dim oStringBuilder As New C_StringBuilder
        Dim sHeaderText As String

        oStringBuilder.AppendString("Bills")
        oStringBuilder.AppendString(vbNewLine)
        oStringBuilder.AppendString(lblBills_OutgoCategory.Text)
        oStringBuilder.AppendString(": ")
        oStringBuilder.AppendString(cmbBills_OutgoCategory.Text)
        oStringBuilder.AppendString(vbNewLine)
        oStringBuilder.AppendString(lblBills_Show.Text)
        oStringBuilder.AppendString(": ")
        oStringBuilder.AppendString(cmbBills_Show.Text)
        oStringBuilder.AppendString(vbNewLine)
        oStringBuilder.AppendString(lblBills_List.Text)
        oStringBuilder.AppendString(": ")
        oStringBuilder.AppendString(cmbBills_List.Text)
        oStringBuilder.AppendString(vbNewLine)
        oStringBuilder.AppendString(lblBills_HowPaid.Text)
        oStringBuilder.AppendString(": ")
        oStringBuilder.AppendString(cmbBills_HowPaid.Text)
        oStringBuilder.AppendString(vbNewLine)
        ' The print time is added as short time, a space, then short date.
        oStringBuilder.AppendString("Printed: ")
        oStringBuilder.AppendString(Now.ToShortTimeString)
        oStringBuilder.AppendString(Space(1))
        oStringBuilder.AppendString(Now.ToShortDateString)
        ' The same multi-line text becomes the page header and the print document name.
        sHeaderText = oStringBuilder.FullText

        ' Setup print parameters and customise dialog box
        Dim oFormMethods As New C_FormMethods
        ' When GetPrintParameters returns False, printing is abandoned and focus goes back to the
        ' list.
        If Not oFormMethods.GetPrintParameters(Me, sHeaderText, True) Then
            lvwBills.Focus()
            Exit Sub
        End If

        'Init print source
        Dim oPrintSource As New C_Print_Source(New C_ConvertListviewToListbox(lvwBills, LocalINIValues.PrintColumnSpacing,
                                                                              LocalINIValues.PrintFontSize, True).Listbox)
        ' The list view rows were first converted to a listbox using the column spacing and font
        ' size from LocalINIValues; the header and footer go on top of that.
        With oPrintSource
            .HeaderText = sHeaderText
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = gtPreparedWith
        End With

        'Do print
        Dim oPrintWindow As New F_Print_Window
        ' Go receives this form along with the print source.
        oPrintWindow.DocumentName = sHeaderText
        oPrintWindow.Go(oPrintSource, Me)

        lvwBills.Focus()
    End Sub


    ' ###########################################
    ' #                                         #
    ' #            List Bills                   #
    ' #                                         #
    ' ###########################################
    Private Sub ListBills()

        ' The bills file is read again on every call, so the list always reflects what is
        ' currently stored rather than a cached copy.
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBillsToList As New List(Of C_Bill)
        Dim oBill As C_Bill
        Dim oCategory As C_Outgo_Category
        Dim oCreditCard As C_Credit_Card
        Dim oSaving As C_Saving
        Dim oSinkingFund As C_Sinking_Fund
        Dim TotalLedgerbalance As Decimal
        Dim TotalLinkedBalance As Decimal
        Dim oListViewMethods As C_ListviewMethods
        Dim oListItem As ListViewItem
        Dim oStringMethods As C_StringMethods
        Dim oComboboxMethods As New C_ComboboxMethods

        '-----------------------------------------------------------------
        ' Get array of bills according to dropdown settings
        '-----------------------------------------------------------------
        Select Case cmbBills_OutgoCategory.SelectedIndex
            ' Category index 0 means all categories. For example, category index 0 with List index
            ' 3 showing "C" takes bills from oBills.ItemsByLetter("C").
            Case 0 ' All outgo categories
                ' List index 0 applies no letter filter. Any other index passes the displayed text
                ' on as the letter.
                Select Case cmbBills_List.SelectedIndex
                    Case 0
                        oBillsToList = oBills.Items
                    Case Else
                        oBillsToList = oBills.ItemsByLetter(cmbBills_List.Text)
                End Select
            ' A specific category is selected by the text stored in its item tag, not by the
            ' displayed name.
            Case Else
                Select Case cmbBills_List.SelectedIndex
                    Case 0
                        oBillsToList = oBills.ItemsByOutgoCategory(oComboboxMethods.ComboboxItemTagAsString(cmbBills_OutgoCategory))
                    Case Else
                        oBillsToList = oBills.ItemsByLetterInCategory(cmbBills_List.Text,
                                                                          oComboboxMethods.ComboboxItemTagAsString(cmbBills_OutgoCategory))
                End Select
        End Select

        ' The Show filter runs on the set already chosen: index 1 keeps active bills, index 2
        ' keeps inactive ones.
        Select Case cmbBills_Show.SelectedIndex
            Case 1 ' Active
                oBillsToList = oBillsToList.FindAll(Function(x) x.Active = True)
            Case 2 ' Inactive
                oBillsToList = oBillsToList.FindAll(Function(x) x.Active = False)

            ' Any other index, including 0, keeps both active and inactive bills.
            Case Else

        End Select

        'Now remove any not matching how paid
        If cmbBills_HowPaid.SelectedIndex <> 0 Then
            ' How-paid index 0 means no filter. Otherwise a bill is kept only when its HowIsPaid
            ' equals the selected item's integer tag, and that tag is read again for each bill.
            oBillsToList = oBillsToList.FindAll(Function(x) x.HowIsPaid =
                                                            oComboboxMethods.ComboboxItemTagAsInteger(cmbBills_HowPaid))
        End If

        '-----------------------------------------------------------------
        ' Add bills to listview 
        '-----------------------------------------------------------------
        lvwBills.BeginUpdate()
        ' The whole list is rebuilt; BeginUpdate holds off repainting until EndUpdate.
        lvwBills.Items.Clear()

        ' The lookup collections for categories, special focus funds, savings and credit cards are
        ' loaded once per rebuild and shared by every row.
        Dim CatDB As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        oCategory = Nothing

        Dim oSinkingFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        oSinkingFund = Nothing

        Dim oSavingss As New C_Savings(gtApp_Savings_Path)
        oSaving = Nothing

        Dim CCDB As New C_Credit_Cards(gtApp_Credit_Card_Path)

        ' These hold values for one bill at a time: each is overwritten per row, not added up.
        TotalLedgerbalance = 0
        TotalLinkedBalance = 0

        oListViewMethods = New C_ListviewMethods
        oStringMethods = New C_StringMethods

        ' Each branch below adds exactly one subitem, so every row keeps the same column order:
        ' blank, name, category, active, type, ledger balance, linked ledger, linked balance,
        ' credit card.
        For Each oBill In oBillsToList
            ' Add item
            oListItem = New ListViewItem
            With oListItem
                ' The first cell is deliberately left empty.
                .SubItems(0).Text = String.Empty
                .SubItems.Add(oBill.Name)

                ' Outgo category
                oCategory = CatDB.ItemByKey(oBill.OutgoCategoryKey)
                ' The category name is found through the bill's category key, not stored on the
                ' bill.
                .SubItems.Add(oCategory.Name)

                ' ie active - from begin date to infinity if no final date
                '    inactive - does not move against ledger balance ie forgotten about
                If oBill.Active = True Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' Type - regular or unscheduled
                Select Case oBill.TypeOfPattern
                    ' Only the Unpredictable pattern shows as Unscheduled; every other pattern
                    ' type shows as Regular.
                    Case PatternType.Unpredictable
                        .SubItems.Add("Unscheduled")
                    Case Else
                        .SubItems.Add("Regular")
                End Select

                ' Ledger balance and subtotal
                TotalLedgerbalance = oBill.LedgerBalance
                ' A zero balance shows as a blank cell instead of a formatted zero.
                If TotalLedgerbalance <> 0 Then
                    .SubItems.Add(oStringMethods.MoneyFormat(TotalLedgerbalance, True))
                Else
                    .SubItems.Add(" ")
                End If

                ' Saving, savings goal or special focus linked to 
                TotalLinkedBalance = 0
                ' A linked bill shows the name and status of a special focus fund or a savings
                ' entry, found by the link key. Any other link type gets a blank cell.
                If oBill.IsLinkedToALedger Then
                    Select Case oBill.LinkLedgerType

                        Case LedgerType.SpecialFocus
                            oSinkingFund = oSinkingFunds.ItemByKey(oBill.LinkLedgerKey)
                            .SubItems.Add(oSinkingFund.GetNameWithStatus)
                            TotalLinkedBalance = oSinkingFund.LedgerBalance
                            ' TotalLinkedBalance is reset for each bill before this point, so
                            ' bills without a link show no balance.
                            oSinkingFund = Nothing

                        Case LedgerType.Savings
                            oSaving = oSavingss.ItemByKey(oBill.LinkLedgerKey)
                            .SubItems.Add(oSaving.GetNameWithStatus)
                            TotalLinkedBalance = oSaving.LedgerBalance
                            oSaving = Nothing

                        ' An unrecognised link type still adds one cell, so the columns stay
                        ' aligned.
                        Case Else
                            'No idea
                            Call .SubItems.Add(" ")

                    End Select
                Else
                    'No link
                    Call .SubItems.Add(" ")
                End If

                ' Linked ledger balance 
                If TotalLinkedBalance <> 0 Then
                    ' As with the ledger balance, a zero linked balance shows as blank. This makes
                    ' a zero balance look the same as having no link.
                    .SubItems.Add(oStringMethods.MoneyFormat(TotalLinkedBalance, True))
                Else
                    Call .SubItems.Add(" ")
                End If

                ' Credit card paid with
                If oBill.PaidByCreditCard = True Then
                    ' The card is found by the bill's credit card key.
                    oCreditCard = CCDB.ItemByKey(oBill.CreditCardKey)
                    ' Any exception while reading the card name leaves a blank cell, so the row
                    ' still gets its last column.
                    Try
                        .SubItems.Add(oCreditCard.GetCardNameWithStatus)
                    Catch ex As Exception
                        .SubItems.Add(" ")
                    End Try
                Else
                    .SubItems.Add(" ")
                End If

            End With
            ' add it to the listview
            lvwBills.Items.Add(oListItem)

            ' After every row is added, the list is sorted by column 1 (the bill name), alternate
            ' lines are shaded and counts are added.
            oListItem = Nothing

        Next

        ' Sort cols
        Call oListViewMethods.Sort(lvwBills, 1, True)

        ' Alt lines
        Call oListViewMethods.SetListviewAltLines(lvwBills)

        ' Add counters
        Call oListViewMethods.AddCount(lvwBills)

        ' Show new list
        lvwBills.EndUpdate()
        ' Focus returns to the list after each rebuild, so keyboard use continues there.
        lvwBills.Focus()

    End Sub

#End Region

End Class
