''' <summary>
''' Lists bill and credit card balances in a details list view, grouped by column number with a
''' subtotal after each group. The caller must set Bill_And_CC_Balances and ProjectionDates before
''' the form loads, because the Load handler reads both. Load sorts the balances by ColNbr through
''' parallel arrays, then walks them in that order and writes one row per balance. Whenever the
''' column changes, it writes a dash line, the previous group's total and a blank line. The final
''' group's dashes and total are written after the loop, and Escape closes the form.
''' </summary>
Public Class F_From_Bills_And_CC

    Private moBill_And_CC_Balances As New System.Collections.Generic.List(Of C_Bill_And_CC_Balances)
    Private moProjectionDates As C_Projection_Dates


    Private Sub F_From_Bills_And_CC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_From_Bills_And_CC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Display the Bills And Credit Card Balances
        Me.lvwDetails.Items.Clear()
        ' With no balances, the list is left cleared and no total rows are added.
        If moBill_And_CC_Balances.Count > 0 Then
            ' Parallel arrays pair each ColNbr with that balance's position in the list, stored as
            ' text, so tsIndexes(n) names the balance whose column is tnColNbrs(n).
            Dim tnColNbrs() As Integer = {}
            Dim tsIndexes() As String = {}
            Dim oMethods As New C_Arrays
            Dim nIndex As Integer = -1

            'Sort the balances by column nbr ascending
            '-----------------------------------------
            For Each oBalance As C_Bill_And_CC_Balances In moBill_And_CC_Balances
                nIndex += 1
                oMethods.AddIntegerToArray(tnColNbrs, oBalance.ColNbr)
                oMethods.AddStringToArray(tsIndexes, nIndex.ToString)
            Next
            Dim oSort As New C_Integer_Sort_ASC
            ' The display loop depends on this sort reordering both arrays together, because the
            ' position string is what maps a sorted column back to its balance.
            oSort.Sort(tnColNbrs, tsIndexes, True)

            'Show each balance
            '-----------------
            Dim nPrevColNbr As Integer = -1
            Dim nColNbr As Integer = -1
            Dim dTotal As Decimal = 0
            Dim tDate As String = String.Empty
            Dim lvStatus As ListViewItem = Nothing
            Dim oListviewMethods As New C_ListviewMethods
            Dim oBill_And_CC_Balances As C_Bill_And_CC_Balances = Nothing
            Dim oStringMethods As New C_StringMethods

            Dim nItem As Integer
            For nItem = 0 To tnColNbrs.GetUpperBound(0)
                'Build display item
                '------------------
                oBill_And_CC_Balances = moBill_And_CC_Balances(Convert.ToInt32(tsIndexes(nItem)))

                'Accumulate totals by month
                nColNbr = tnColNbrs(nItem)
                ' nPrevColNbr starts at -1 to mark that no group has begun. Example: columns 0, 0,
                ' 1 with amounts 10, 5, 20 give a row dated for column 0 with 10, then a
                ' blank-dated row with 5, then dashes, 15 and a blank line. Next comes a row dated
                ' for column 1 with 20, and after the loop come dashes and 20.
                Select Case nPrevColNbr
                    Case -1 '1st time through. Initialize
                        dTotal = oBill_And_CC_Balances.Amount
                        nPrevColNbr = nColNbr
                        ' The date is looked up at ColNbr + 1 and shown only on a group's first
                        ' row; later rows in the same group get a single space.
                        tDate = moProjectionDates.Item(tnColNbrs(nItem) + 1, False)
                    Case nColNbr
                        dTotal += oBill_And_CC_Balances.Amount
                        tDate = " "
                    Case Else 'Next Month. Show total
                        'insert dashes
                        '-------------
                        lvStatus = New ListViewItem
                        With lvStatus
                            .SubItems(0).Text = " "
                            .SubItems.Add(" ")
                            .SubItems.Add("---------------------")
                        End With
                        Me.lvwDetails.Items.Add(lvStatus)

                        'Show the total
                        '---------------
                        lvStatus = New ListViewItem
                        With lvStatus
                            .SubItems(0).Text = " "
                            .SubItems.Add(" ")
                            .SubItems.Add(oStringMethods.MoneyFormat(dTotal, True, 2, False))
                        End With
                        Me.lvwDetails.Items.Add(lvStatus)

                        'insert a blank line
                        '-------------------
                        lvStatus = New ListViewItem
                        With lvStatus
                            .SubItems(0).Text = " "
                            .SubItems.Add(" ")
                            .SubItems.Add(" ")
                        End With
                        Me.lvwDetails.Items.Add(lvStatus)

                        'Save the new Month
                        '------------------
                        nPrevColNbr = nColNbr
                        ' The new group's total starts from this balance's amount rather than
                        ' zero, since this row already belongs to the new group.
                        dTotal = oBill_And_CC_Balances.Amount
                        tDate = moProjectionDates.Item(tnColNbrs(nItem) + 1, False)
                End Select

                lvStatus = New ListViewItem
                With lvStatus
                    .SubItems(0).Text = tDate
                    .SubItems.Add(oBill_And_CC_Balances.Name)
                    .SubItems.Add(oStringMethods.MoneyFormat(oBill_And_CC_Balances.Amount, True, 2, False))
                End With

                Me.lvwDetails.Items.Add(lvStatus)
            Next

            'insert dashes
            '-------------
            lvStatus = New ListViewItem
            ' The last group never reaches Case Else, so its dashes and total are written here
            ' once the loop ends.
            With lvStatus
                .SubItems(0).Text = " "
                .SubItems.Add(" ")
                .SubItems.Add("---------------------")
            End With
            Me.lvwDetails.Items.Add(lvStatus)

            'Show the last total
            '-------------------
            lvStatus = New ListViewItem
            With lvStatus
                .SubItems(0).Text = " "
                .SubItems.Add(" ")
                .SubItems.Add(oStringMethods.MoneyFormat(dTotal, True, 2, False))

            End With
            Me.lvwDetails.Items.Add(lvStatus)

            oListviewMethods.ClearFocus(Me.lvwDetails)
        End If
    End Sub


    Public WriteOnly Property Bill_And_CC_Balances() As System.Collections.Generic.List(Of C_Bill_And_CC_Balances)
        Set(ByVal value As System.Collections.Generic.List(Of C_Bill_And_CC_Balances))
            ' Keeps the caller's list reference; Load reads it, so it must be set before the form
            ' is shown.
            moBill_And_CC_Balances = value
        End Set
    End Property

    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            ' Load calls Item on this object for each group's date, so it must be set before the
            ' form is shown whenever any balance is passed.
            moProjectionDates = value
        End Set
    End Property

End Class
