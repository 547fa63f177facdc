''' <summary>
''' Lists every saving from the savings file in a list view, one row per saving, and adds a final
''' row that totals the ledger balances. On load, ListSavings builds the rows. It looks up linked
''' bills, credit cards and incomes from their own files to fill the last two columns. A caller can
''' set SavingKey before the form loads so that row comes up selected. Load clears that key after
''' the first listing. Escape closes the form, and the print picture turns the list into a print
''' source for the print window.
''' </summary>
Public Class F_Savings_List_All

#Region "Private Declarations"

    Private mbInfoChanged As Boolean = False
    Private moPaymentsStartDate As C_Date
    ''' <summary>
    ''' Key of the saving to preselect. It is read only by ListSavings, so it must be set before
    ''' Load runs.
    ''' </summary>
    Private mtSavingKey As String = String.Empty

#End Region

#Region "Form Level Events"

#Region "Form KeyDown"

    Private Sub F_Saving_List_All_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' Marks the Escape key as handled so it is not passed on as a key press while the form
            ' closes.
            e.SuppressKeyPress = True
            Me.Close()

        End If

    End Sub

#End Region
#Region "Form Load"

    Private Sub F_Saving_List_All_Load(sender As Object, e As EventArgs) Handles Me.Load

        Call ListSavings()
        ' Clearing the key after the first listing means the preselection applies only once.
        mtSavingKey = String.Empty

    End Sub

#End Region
#Region "Form Shown"

    Private Sub F_Saving_List_All_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        mbInfoChanged = False

    End Sub

#End Region


#End Region
#Region "Private Common Routines"

#Region "ListSavings"

    Private Sub ListSavings()

        Dim loLvi As ListViewItem
        Dim loIncomes As C_Incomes
        Dim loIncome As C_Income
        Dim loBills As C_Bills
        Dim loBill As C_Bill
        Dim loCards As C_Credit_Cards
        Dim loCard As C_Credit_Card
        Dim loSavings As C_Savings
        Dim loSaving As C_Saving
        Dim loSubItems As ListViewItem.ListViewSubItemCollection
        Dim loLv As New C_ListviewMethods
        Dim loStr As New C_StringMethods
        Dim lsLinkKey As String
        Dim lnTotal As Decimal
        Dim lnColWidth As Integer
        Dim lnCount As Integer

        lnTotal = CDec(0)
        ' Redrawing stays suspended until the matching EndUpdate at the end of this routine, so
        ' rows appear all at once.
        lvwSavings.BeginUpdate()
        lvwSavings.Items.Clear()

        loIncomes = New C_Incomes(gtApp_Incomes_Path)
        loIncome = Nothing

        loBills = New C_Bills(gtApp_Bills_Path)
        loBill = Nothing

        loCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        loCard = Nothing

        ' Passed to each LedgerIsLinked check and then used as the key for the linked item lookup.
        lsLinkKey = String.Empty

        loSavings = New C_Savings(gtApp_Savings_Path)
        For Each loSaving In loSavings.Items

            loLvi = New ListViewItem

            With loLvi

                ' Subitem 0 is the item's own text, so the saving's name fills the first column.
                .SubItems.Item(0).Text = loSaving.GetNameWithStatus

                If loSaving.Shown = True Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                .SubItems.Add(loSaving.LifeSpan.StartDate.ToShortDateString)
                .SubItems.Add([Enum].GetName(GetType(SavingsType), loSaving.TypeOfSavings))

                ' Unscheduled savings leave the lifespan column blank, and other types describe
                ' how their lifespan ends.
                If loSaving.TypeOfSavings = SavingsType.Unscheduled Then

                    .SubItems.Add(" ")

                Else

                    Select Case loSaving.LifeSpan.LifespanEnd

                        Case LifespanEnding.NoEndDate

                            .SubItems.Add("No end date")

                        Case LifespanEnding.OccursNTimes

                            .SubItems.Add("Occurs " & loSaving.LifeSpan.OccursTimes.ToString & " times")

                        Case LifespanEnding.StopDate

                            .SubItems.Add("Stops on " & loSaving.LifeSpan.StopDate.ToShortDateString)

                    End Select

                End If

                ' Every branch adds three columns: funded on, amount and set-aside limit. A
                ' percent saving leaves funded on blank and shows an amount of 10 as "10%". A
                ' limit of zero or less shows blank.
                Select Case loSaving.TypeOfSavings

                    Case SavingsType.Percent

                        loIncome = loIncomes.ItemByKey(loSaving.IncomeKey)
                        .SubItems.Add(" ")
                        .SubItems.Add(loSaving.Amount.ToString & "%")
                        If loSaving.SetAsideLimit <= CDec(0) Then
                            .SubItems.Add(" ")
                        Else
                            .SubItems.Add(loStr.MoneyFormat(loSaving.SetAsideLimit, False))
                        End If

                    Case SavingsType.Fixed

                        .SubItems.Add(loStr.SplitEnumName([Enum].GetName(GetType(FundedOn), loSaving.FundedOn), False))
                        .SubItems.Add(loStr.MoneyFormat(loSaving.Amount, False))
                        If loSaving.SetAsideLimit <= CDec(0) Then
                            .SubItems.Add(" ")
                        Else
                            .SubItems.Add(loStr.MoneyFormat(loSaving.SetAsideLimit, False))
                        End If

                    Case Else

                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")

                End Select

                ' A zero balance shows as a blank cell, and adding it to the total changes
                ' nothing.
                If loSaving.LedgerBalance <> CDec(0) Then
                    .SubItems.Add(loStr.MoneyFormat(loSaving.LedgerBalance, False))
                Else
                    .SubItems.Add(" ")
                End If

                lnTotal += loSaving.LedgerBalance

                ' The bill link is checked first, and credit cards only when no bill is linked. A
                ' ledger linked to both therefore shows the bill.
                If loBills.LedgerIsLinked(loSaving.Key, lsLinkKey) = True Then

                    loBill = loBills.ItemByKey(lsLinkKey)
                    .SubItems.Add(loBill.GetNameWithStatus)
                    loBill = Nothing

                Else

                    If loCards.LedgerIsLinked(loSaving.Key, lsLinkKey) = True Then

                        loCard = loCards.ItemByKey(lsLinkKey)
                        .SubItems.Add(loCard.GetCardNameWithStatus)
                        loCard = Nothing

                    Else
                        .SubItems.Add(" ")
                    End If

                End If

                ' The income is looked up only when the saving has an income key, otherwise the
                ' column is blank.
                If loSaving.IncomeKey.Length > 0 Then
                    loIncome = loIncomes.ItemByKey(loSaving.IncomeKey)
                    .SubItems.Add(loIncome.GetNameWithStatus)
                    loIncome = Nothing
                Else
                    .SubItems.Add(" ")
                End If

                ' The saving key in Tag is what SelectItemByTag matches against mtSavingKey.
                .Tag = loSaving.Key

            End With

            lvwSavings.Items.Add(loLvi)
            loLvi = Nothing

        Next

        loCard = Nothing

        ' The total row is added only when at least one saving was listed.
        If lvwSavings.Items.Count > 0 Then

            ' Selection happens before the total row is added, and the total row carries no Tag.
            If mtSavingKey.Length <= 0 Then
                loLv.ClearFocus(lvwSavings)
            Else
                loLv.SelectItemByTag(lvwSavings, mtSavingKey, True)
            End If

            loLvi = New ListViewItem
            loSubItems = loLvi.SubItems
            ' This is the index of the last column, used as the loop's upper bound.
            lnColWidth = lvwSavings.Columns.Count - 1

            ' Turning sorting off keeps the total row at the bottom instead of being sorted in
            ' among the savings.
            lvwSavings.Sorting = SortOrder.None

            ' The new item already has subitem 0, so loop index n fills subitem n + 1. "Total"
            ' (index 6) lands in subitem 7, the set-aside limit column. The sum (index 7) lands in
            ' subitem 8, the ledger balance column.
            For lnCount = 0 To lnColWidth

                Select Case lnCount

                    Case 6

                        loSubItems.Add("Total")

                    Case 7

                        loSubItems.Add(loStr.MoneyFormat(lnTotal, False, 2, False))

                    Case Else

                        loSubItems.Add(" ")

                End Select

            Next

            loLv.SetListviewAltLines(lvwSavings, True)
            lvwSavings.Items.Add(loLvi)

        End If

        ' Ends the update started at the top and redraws the list once.
        lvwSavings.EndUpdate()

    End Sub

#End Region

#End Region
#Region "Private Get Routines"

#Region "InfoChanged"

    Public ReadOnly Property InfoChanged As Boolean
        Get
            Return mbInfoChanged
        End Get
    End Property

#End Region
#Region "PaymentsStartDate"

    Public WriteOnly Property PaymentsStartDate As C_Date
        Set(value As C_Date)
            moPaymentsStartDate = value
        End Set
    End Property

#End Region
#Region "SavingKey"

    ''' <summary>
    ''' Selects the matching saving's row when set before the form loads.
    ''' </summary>
    Public WriteOnly Property SavingKey As String
        Set(value As String)
            mtSavingKey = value
        End Set
    End Property

#End Region

#End Region

#Region "Printing"

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click

        Dim loStr As New C_StringBuilder
        Dim lsHeading As String
        Dim loFormMethods As C_FormMethods
        Dim loLv As C_ConvertListviewToListbox
        Dim loPrintSource As C_Print_Source
        Dim loPw As F_Print_Window

        ' Builds a two-line heading: the title, then the current time and date of printing.
        loStr.AppendString("Savings")
        loStr.AppendString(vbCrLf)
        loStr.AppendString("Printed: ")
        loStr.AppendString(Now.ToShortTimeString)
        loStr.AppendString(" ")
        loStr.AppendString(Now.ToShortDateString)
        lsHeading = loStr.FullText

        loFormMethods = New C_FormMethods
        ' A False result cancels printing and sends focus back to the list.
        If loFormMethods.GetPrintParameters(Me, lsHeading) = False Then
            lvwSavings.Focus()
            Exit Sub
        End If

        ' Column spacing and font size for the printed copy come from the local settings.
        loLv = New C_ConvertListviewToListbox(lvwSavings, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        loPrintSource = New C_Print_Source(loLv.Listbox)
        loLv = Nothing
        loPrintSource.HeaderText = lsHeading
        loPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        loPrintSource.FooterText = gtPreparedWith

        loPw = New F_Print_Window
        loPw.DocumentName = lsHeading
        ' Opens the print window with the prepared source, with this form passed in as well.
        loPw.Go(loPrintSource, Me)
        lvwSavings.Focus()

    End Sub

#End Region

End Class
