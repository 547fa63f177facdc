''' <summary>
''' Lets the user pick a past credit card entry: it gathers the distinct description, memo,
''' category, transaction type and category key of every categorised transaction on every card and
''' lists them sorted, optionally filtered by first letter of description or category name. The
''' caller sets Description before showing the form so Load can preselect the first matching row.
''' After an OK result, the caller reads CategoryKey, Description, Memo and TranType, which all come
''' from the selected row. Ctrl+Q or the search picture finds text in the list, F3 finds the next
''' hit, Enter or double-click confirms and Escape cancels.
''' </summary>
Public Class F_Description_History
#Region "Declarations"
    Private mbCategorySelected As Boolean = False
    ''' <summary>
    ''' Stays True while Load sets both combo indexes, so their change handler does not rebuild the
    ''' list; the list is then built once.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Row index of the last search hit, or -1 when there is none or the search text has changed;
    ''' F3 only works while it is non-negative.
    ''' </summary>
    Private miFindIndex As Integer = -1
    Private miSelectedIndex As Integer = -1
    ''' <summary>
    ''' Holds only the text given through the Description setter; it is used to preselect a row and
    ''' is never returned.
    ''' </summary>
    Private mtDescription As String = String.Empty
#End Region
#Region "Form control"
    Private Sub F_Category_History_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case True
            Case e.Control = True
                Select Case e.KeyCode
                    Case Keys.Q
                        StartSearch()
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Keeps the Enter key from also being handled by the focused control
                        ' before the dialog closes.
                        e.SuppressKeyPress = True
                        btnOK.PerformClick()
                    Case Keys.Escape
                        CloseForm()
                    Case Keys.F3
                        ' F3 continues from an earlier hit, so it needs a successful Ctrl+Q search
                        ' first.
                        If miFindIndex < 0 Then
                            Beep()
                            Exit Sub
                        End If
                        Dim lmListviewMethods As New C_ListviewMethods
                        ' A negative result from FindNext makes SearchResult report that nothing
                        ' was found.
                        miFindIndex = lmListviewMethods.FindNext(lvwHistory, txtSearchString.Text, miFindIndex, False)
                        lmListviewMethods = Nothing
                        SearchResult()
                End Select
        End Select
    End Sub
    Private Sub F_Category_History_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Index 0 in either combo means no letter filter is applied.
        cmbDescriptionLetter.SelectedIndex = 0
        cmbCategoryLetter.SelectedIndex = 0
        mbLoadingForm = False
        ListDescriptions()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both letter combos share this handler, so a change in either one rebuilds the whole list.
    ''' </summary>
    Private Sub cmbDescriptionLetter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDescriptionLetter.SelectedIndexChanged, cmbCategoryLetter.SelectedIndexChanged
        If mbLoadingForm Then Exit Sub
        ListDescriptions()
    End Sub
    Private Sub lvwHistory_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwHistory.DoubleClick
        btnOK.PerformClick()
    End Sub
    Private Sub picSearch_Click(sender As System.Object, e As System.EventArgs) Handles picSearch.Click
        StartSearch()
    End Sub
    Private Sub txtSearchString_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearchString.TextChanged
        miFindIndex = -1
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' The Tag holds the category key that ListDescriptions stored as the fifth field.
    ''' </summary>
    Public ReadOnly Property CategoryKey() As String
        Get
            If lvwHistory.SelectedItems.Count > 0 Then
                Return lvwHistory.SelectedItems.Item(0).Tag.ToString
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' The getter ignores mtDescription and returns the selected row's text, so reading it back
    ''' right after setting it can give a different value.
    ''' </summary>
    Public Property Description() As String
        Set(ByVal Value As String)
            mtDescription = Value
        End Set
        Get
            If lvwHistory.SelectedItems.Count > 0 Then
                Return lvwHistory.SelectedItems.Item(0).SubItems(0).Text.Trim
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property Memo() As String
        Get
            If lvwHistory.SelectedItems.Count > 0 Then
                Return lvwHistory.SelectedItems.Item(0).SubItems(1).Text.Trim
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property SelectedACategory() As Boolean
        Get
            Return mbCategorySelected
        End Get
    End Property
    ''' <summary>
    ''' Returns the displayed, SplitEnumName-formatted name of the type, not its numeric value.
    ''' </summary>
    Public ReadOnly Property TranType() As String
        Get
            If lvwHistory.SelectedItems.Count > 0 Then
                Return lvwHistory.SelectedItems.Item(0).SubItems(3).Text.Trim
            Else
                Return ""
            End If
        End Get
    End Property
#End Region
#Region "Privates"
    Private Sub CloseForm()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub ListDescriptions()
        Dim tLetter As String = String.Empty
        Dim tCategoryLetter As String = String.Empty
        ' Each filter is stored lowercased, and an empty filter turns that test off in the loop.
        If cmbDescriptionLetter.SelectedIndex <> 0 Then tLetter = cmbDescriptionLetter.Text.ToLower
        If cmbCategoryLetter.SelectedIndex <> 0 Then tCategoryLetter = cmbCategoryLetter.Text.ToLower

        Dim lmDescriptionList As New List(Of String)
        Dim tDescription As String = String.Empty

        Dim lmCategories As New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)
        Dim lmCategory As C_Outgo_Category
        Dim lmCreditCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        For Each lmCreditCard As C_Credit_Card In lmCreditCards.Items
            Dim lmCreditCardTransactions As New C_Credit_Cards_Transactions(lmCreditCard.TransactionsFilePath)
            For Each lmCreditCardTransaction As C_Credit_Cards_Transaction In lmCreditCardTransactions.Items
                If tLetter.Length > 0 AndAlso lmCreditCardTransaction.Description.Trim.ToLower.StartsWith(tLetter) = False Then Continue For

                ' Transactions without a category key are skipped before ItemByKey, so only
                ' categorised entries are listed.
                If lmCreditCardTransaction.HasCategoryKey = False Then Continue For

                lmCategory = lmCategories.ItemByKey(lmCreditCardTransaction.OutgoCategoryKey)

                If tCategoryLetter.Length > 0 AndAlso lmCategory.Name.Trim.ToLower.StartsWith(tCategoryLetter) = False Then Continue For

                ' The five fields are joined with tabs into one string, so identical combinations
                ' collapse into one entry, and sorting orders rows by description, then memo, then
                ' category. For example, ten "Fuel" charges with the same memo, category, type and
                ' key give one row.
                tDescription = lmCreditCardTransaction.Description & vbTab & lmCreditCardTransaction.Memo & vbTab & lmCategory.Name & vbTab & Convert.ToInt32(lmCreditCardTransaction.TransType).ToString & vbTab & lmCategory.Key

                ' Contains compares whole joined strings, so entries that differ in any one field
                ' stay as separate rows.
                If lmDescriptionList.Contains(tDescription) = True Then Continue For

                lmDescriptionList.Add(tDescription)
            Next
        Next
        lmCreditCards = Nothing
        lmCategories = Nothing
        lmCategory = Nothing
        lmDescriptionList.Sort()

        lvwHistory.BeginUpdate()
        lvwHistory.Items.Clear()
        Dim tName As String = Me.mtDescription.ToLower
        ' Reset so the selection is searched again each time the list is rebuilt.
        Me.miSelectedIndex = -1
        For Each lmItem As String In lmDescriptionList
            Dim tText() As String = lmItem.Split(vbTab)
            Dim lmListviewItem As New ListViewItem
            With lmListviewItem
                lmListviewItem.SubItems(0).Text = tText(0)
                lmListviewItem.SubItems.Add(tText(1))
                lmListviewItem.SubItems.Add(tText(2))
                ' Turns the stored integer back into the M_Enums.LedgerTransType name and formats
                ' it for display.
                lmListviewItem.SubItems.Add(New C_StringMethods().SplitEnumName(CType(Convert.ToInt32(tText(3)), M_Enums.LedgerTransType).ToString))
                lmListviewItem.Tag = tText(4)
                lvwHistory.Items.Add(lmListviewItem)
                ' Only the first match is kept, so on a sorted list it is the alphabetically first
                ' description that starts with the preset text.
                If Me.miSelectedIndex < 0 Then
                    If tText(0).ToLower.StartsWith(tName) = True Then Me.miSelectedIndex = lvwHistory.Items.Count - 1
                End If
            End With
            lmListviewItem = Nothing
        Next
        ' Selecting the row, scrolling to it and focusing it are grouped, and any failure leaves
        ' the list without a selection.
        If Me.miSelectedIndex > -1 Then
            Try
                With lvwHistory
                    .Items.Item(Me.miSelectedIndex).Selected = True
                    .SelectedItems.Item(0).EnsureVisible()
                    .FocusedItem = lvwHistory.SelectedItems(0)
                End With
            Catch ex As Exception
            End Try
        End If


        lvwHistory.EndUpdate()
        lvwHistory.Focus()
    End Sub
    Private Sub SearchResult()
        ' Negative means Find or FindNext found no row.
        If miFindIndex < 0 Then
            MessageBox.Show("Search string not found", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Try
                Dim lmListviewMethods As New C_ListviewMethods
                lmListviewMethods.ClearFocus(lvwHistory)
            Catch ex As Exception
            End Try
        Else
            SelectListviewItem(miFindIndex)
        End If
    End Sub
    Private Sub SelectListviewItem(Optional ByVal Index As Integer = -1)
        ' With the default -1, the last row is selected instead.
        If Index < 0 Then
            If lvwHistory.Items.Count > 0 Then
                lvwHistory.Items.Item(lvwHistory.Items.Count - 1).Selected = True
                lvwHistory.SelectedItems.Item(0).EnsureVisible()
            End If
        Else
            ' Bounds check: with 5 rows, Index 4 passes (5 >= 5) and Index 5 does nothing.
            If lvwHistory.Items.Count >= Index + 1 Then
                lvwHistory.Items.Item(Index).Selected = True
                lvwHistory.SelectedItems.Item(0).EnsureVisible()
            End If
        End If
        Try
            Dim lmListviewMethods As New C_ListviewMethods
            lmListviewMethods.ClearFocus(lvwHistory)
        Catch ex As Exception
        End Try
        lvwHistory.Focus()
    End Sub
    Private Sub StartSearch()
        ' An empty search box only beeps and moves focus there so the user can type.
        If txtSearchString.TextLength <= 0 Then
            Beep()
            txtSearchString.Focus()
            Exit Sub
        Else
            Dim lmListviewMethods As New C_ListviewMethods
            ' Find searches from the start, and its result becomes the position that F3 continues
            ' from.
            miFindIndex = lmListviewMethods.Find(lvwHistory, txtSearchString.Text, False)
            lmListviewMethods = Nothing
            SearchResult()
        End If
    End Sub
#End Region
End Class
