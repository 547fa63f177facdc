' Reconciles a credit card statement against the card's unreconciled ledger activity. ListActivity
' loads that activity into lvwActivity, where column 5 holds an X for each transaction the user
' marks, and CalculateDifference recomputes the balance difference whenever marks or amounts
' change. An optional CSV download from the card company is loaded into lvwTransactions by
' btnOpen_Click, which auto-marks ledger rows whose amounts match. SavedOK writes the statement,
' stamps marked transactions with its key, and adds interest and fee transactions; both
' btnOK_Click and the Yes answer in FormClosing go through it. CreditCardKey must be set before
' the form loads, and mbInfoChanged tracks unsaved edits for the closing prompt.
Imports System.IO

Public Class F_Credit_Card_Reconcile

#Region " Private types "
    ''' <summary>
    ''' Set by the caller through BillStartDate; SavedOK removes scheduled payments after this date
    ''' when an amortized card's new balance reaches zero or below.
    ''' </summary>
    Private maBillStartDate As Date
    ''' <summary>
    ''' When False, btnOK_Click compares the next scheduled payment with the statement's new balance
    ''' after saving.
    ''' </summary>
    Private mbAmortized As Boolean = False
    ''' <summary>
    ''' Guards ListActivity so the closing date, due date and previous balance are filled from the
    ''' card only once, and later re-lists keep whatever the user typed.
    ''' </summary>
    Private mbDatesCalculated As Boolean = False
    ''' <summary>
    ''' Copied from the card in ListActivity so btnClear_Click can re-enable btnOpen only for cards
    ''' that have a transaction file map.
    ''' </summary>
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Raised by edits and marks, and cleared after a successful save; FormClosing passes it to
    ''' KeepChangedData to decide whether to ask about unsaved changes.
    ''' </summary>
    Private mbInfoChanged As Boolean
    Private mcNextScheduledPayment As Decimal
    Private meMapAmountCol As MapAmountCol
    ''' <summary>
    ''' Zero-based positions of the download columns within lvwTransactions rows, computed in
    ''' btnOpen_Click; -1 means the column is not mapped.
    ''' </summary>
    Private miDateColumn As Integer = -1
    Private miDescriptionColumn As Integer = -1
    Private miDebitColumn As Integer = -1
    Private miCreditColumn As Integer = -1
    Private moActiveControl As Control = dtpClosingDate ' the focused control
    ''' <summary>
    ''' The card most recently loaded by ListActivity, used in Load to check HasMap and in
    ''' btnOK_Click to look up scheduled payments.
    ''' </summary>
    Private moCreditCard As C_Credit_Card
    Private mrXColor As Color = Color.LightSalmon ' color to mark an X in the list view
    Private mtCreditCardKey As String = String.Empty
#End Region

#Region " Class types "
    Private moNT As New C_NumericTextbox

#End Region

#Region " Form events "
    ''' <summary>
    ''' The KeepChangedData answer is 0 for Yes, 1 for No and 2 for Cancel. Yes saves and cancels
    ''' the close if SavedOK fails. Window placement is written to the INI afterwards, whatever the
    ''' answer was.
    ''' </summary>
    Private Sub F_Credit_Card_Reconcile_FormClosing(sender As Object, e As FormClosingEventArgs) _
    Handles Me.FormClosing
        Dim oFormMethods As C_FormMethods = New C_FormMethods
        Dim iAnswer As Integer = oFormMethods.KeepChangedData(Me, mbInfoChanged, "")
        Select Case iAnswer
            Case 0 ' Yes
                If SavedOK() = False Then
                    e.Cancel = True
                Else
                    moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
                    Me.DialogResult = DialogResult.OK
                End If
            Case 1 ' No
                Me.DialogResult = DialogResult.Cancel
            Case 2 ' Cancel
                lvwActivity.Focus()
                e.Cancel = True
        End Select

        With LocalINIValues
            .CrCReconWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized window is restored first so that Top, Left, Height and Width report
                ' real normal-state bounds rather than the minimized position.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                ' Only the normal and maximized states are stored; a minimized form is recorded as
                ' Normal so that it does not reopen minimized.
                .CrCReconWindowState = FormWindowState.Normal
                .CrCReconTop = Me.Top
                .CrCReconLeft = Me.Left
                .CrCReconHeight = Me.Height
                .CrCReconWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub

    ''' <summary>
    ''' Ctrl+V in any of the four amount boxes is passed to the numeric textbox helper so pasted
    ''' text is checked like typed text. Escape closes the form, which still runs the FormClosing
    ''' prompt.
    ''' </summary>
    Private Sub F_Credit_Card_Reconcile_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles Me.KeyDown
        If e.Control = True Then
            If e.Shift = True Then
                Select Case e.KeyCode
                Case Else
                End Select
            Else
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtFeesCharged", "txtInterestCharged", "txtNewBalance", "txtPreviousBalance"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox))
                            Case Else
                        End Select
                    Case Else
                End Select
            End If
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved window placement, fills the activity list, and disables the download
    ''' controls when the card has no file map.
    ''' </summary>
    Private Sub F_Credit_Card_Reconcile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Position the form.
        With LocalINIValues

            ' All four values at -1 means no placement has ever been saved, so the form is
            ' centered.
            If .CrCReconTop = -1 AndAlso .CrCReconLeft = -1 _
                    AndAlso .CrCReconHeight = -1 AndAlso .CrCReconWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .CrCReconHeight
                Me.Width = .CrCReconWidth
                ' A negative saved position falls back to centering at normal size rather than
                ' placing the form at those coordinates.
                If .CrCReconTop < 0 OrElse .CrCReconLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .CrCReconTop
                    Me.Left = .CrCReconLeft
                    Me.WindowState = .CrCReconWindowState
                End If
            End If
        End With

        ResizeRubberColumn()
        ListActivity()

        If moCreditCard.HasMap = False Then
            btnOpen.Enabled = False
            btnClear.Enabled = False
            lblHasMap.Text = "Does not have a transaction file map"
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, where ListActivity sets the dates and previous balance and so fires
    ''' Control_ValueChanged; clearing the flag here keeps those initial values from counting as
    ''' user edits.
    ''' </summary>
    Private Sub F_Credit_Card_Reconcile_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        mbInfoChanged = False
    End Sub
#End Region

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnInfo.Click
        ' The info form is opened modeless and owned by this form. Focus goes back to the last
        ' tracked control first, then to the info form, so it appears in front.
        Dim oInfo As F_Credit_Card_Company_Info = New F_Credit_Card_Company_Info
        oInfo.CreditCardKey = mtCreditCardKey
        oInfo.Show(Me)
        moActiveControl.Focus()
        oInfo.Focus()
    End Sub

    ''' <summary>
    ''' With no marked transaction, the form closes as a Cancel with mbInfoChanged cleared, so
    ''' FormClosing does not prompt. With marks, SavedOK must succeed or the form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOK.Click
        Dim bAnX As Boolean = False
        For Each oItem As ListViewItem In lvwActivity.Items
            If oItem.SubItems(5).Text = "X" Then
                bAnX = True
                Exit For
            End If
        Next oItem

        Dim oStringMethods As C_StringMethods = New C_StringMethods
        If bAnX = True Then

            ' make sure dates are correct:
            If SavedOK() Then
                moF_MDIMain.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
                If mbAmortized = False Then

                    ' Find the amount of the next scheduled payment.
                    Dim oPayments As New List(Of C_Unscheduled_Payment)
                    ' An empty list makes oPayments(0) throw, and the catch then treats the next
                    ' scheduled payment as zero.
                    oPayments = moCreditCard.PaymentsAfterDate(dtpClosingDate.Value)
                    Try
                        mcNextScheduledPayment = oPayments(0).Amount
                    Catch ex As Exception
                        ' We've processed all the scheduled payments.
                        mcNextScheduledPayment = 0.0D
                    End Try

                    ' If the value of the next scheduled payment in not equal to the new balance, 
                    ' notify the user.
                    Dim cNewBalance As Decimal = oStringMethods.DecimalFromText(txtNewBalance.Text)
                    ' This only warns. The statement is already saved at this point, and the form
                    ' still closes with OK.
                    If cNewBalance <> mcNextScheduledPayment Then
                        Dim oMessage As New C_StringBuilder
                        oMessage.AppendString("The next payment ")
                        oMessage.AppendString("(")
                        oMessage.AppendString(oStringMethods.MoneyFormat(mcNextScheduledPayment, False, 2, False))
                        oMessage.AppendString(")")
                        oMessage.AppendString(" is not the same as the statement new balance ")
                        oMessage.AppendString("(")
                        oMessage.AppendString(oStringMethods.MoneyFormat(cNewBalance, False, 2, False))
                        oMessage.AppendString(")")
                        MessageBox.Show(oMessage.FullText, "Reconcile Credit Card Statement", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Exit Sub
            End If
        Else
            mbInfoChanged = False
            Me.DialogResult = DialogResult.Cancel
        End If
        ' Close raises FormClosing. After a successful save mbInfoChanged is False, so
        ' KeepChangedData is given no unsaved changes.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a CSV download into lvwTransactions using the card's column map, then marks each
    ''' ledger row whose amount equals a downloaded amount. Afterwards btnOpen stays disabled until
    ''' btnClear_Click resets the lists.
    ''' </summary>
    Private Sub btnOpen_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnOpen.Click
        ' Import a credit card company activity csv file
        Dim sFileName As String = String.Empty
        Dim oFolders_And_Files As New C_Folders_And_Files
        If oFolders_And_Files.BrowseForFile(".csv", "Delimited File (CSV)|*.csv", _
                "Transaction File", sFileName) Then
            txtDownloadFile.Text = Path.GetFileName(sFileName)

            Dim oFormMethods As New C_FormMethods
            oFormMethods.TurnOnHourglass()

            ' find out what's in which column in the input file
            Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
            Dim oCreditCard As C_Credit_Card = oCreditCards.ItemByKey(mtCreditCardKey)

            ' import the transactions and populate them into a listview
            Dim oPopulate_Transaction_Listview As New C_Populate_Transaction_Listview
            oPopulate_Transaction_Listview.FilePath = sFileName
            oPopulate_Transaction_Listview.FirstRowOfData = oCreditCard.FirstRowOfData
            oPopulate_Transaction_Listview.DateColumn = oCreditCard.DateColumn
            oPopulate_Transaction_Listview.CheckNumberColumn = oCreditCard.CheckNumberColumn
            oPopulate_Transaction_Listview.DescriptionColumn = oCreditCard.DescriptionColumn
            oPopulate_Transaction_Listview.CategoryColumn = oCreditCard.CategoryColumn
            oPopulate_Transaction_Listview.DebitColumn = oCreditCard.DebitColumn
            oPopulate_Transaction_Listview.CreditColumn = oCreditCard.CreditColumn
            oPopulate_Transaction_Listview.StatusColumn = oCreditCard.StatusColumn
            oPopulate_Transaction_Listview.PopulateListview(lvwTransactions)
            ' On a load error the cursor is restored and the handler stops before any matching,
            ' leaving btnOpen enabled for another try.
            If oPopulate_Transaction_Listview.AnError Then
                oFormMethods.TurnOnArrow()
                Dim oError As New C_DisplayError(oPopulate_Transaction_Listview.ErrorMsg, "Error", False)
                lvwTransactions.Focus()
                Exit Sub
            End If

            ' Daterange is from one day after the closing date
            ' to the date of the next payment

            ' Set up the download file mapping.
            Dim bMapDebit As Boolean = False
            Dim bMapCredit As Boolean = False
            ' Each configured source column takes the next listview position, in the order date,
            ' check number, description, category, debit, credit. For example, with only date,
            ' description and debit mapped, date is 0, description is 1 and debit is 2, credit
            ' stays -1, and the amount mode is Amount.
            Dim iMapColumn As Integer = -1
            If oCreditCard.DateColumn > 0D Then
                iMapColumn += 1
                miDateColumn = iMapColumn
            End If
            If oCreditCard.CheckNumberColumn > 0D Then
                iMapColumn += 1
            End If
            If oCreditCard.DescriptionColumn > 0D Then
                iMapColumn += 1
                miDescriptionColumn = iMapColumn
            End If
            If oCreditCard.CategoryColumn > 0D Then
                iMapColumn += 1
            End If
            If oCreditCard.DebitColumn > 0D Then
                iMapColumn += 1
                miDebitColumn = iMapColumn
                bMapDebit = True
            End If
            If oCreditCard.CreditColumn > 0D Then
                iMapColumn += 1
                miCreditColumn = iMapColumn
                bMapCredit = True
            End If
            oCreditCard = Nothing
            ' Separate debit and credit positions are used only when both are mapped; otherwise
            ' the one mapped column is read as a single signed amount.
            If bMapDebit = True AndAlso bMapCredit = True Then
                meMapAmountCol = MapAmountCol.DebitAndCredit
            Else
                meMapAmountCol = MapAmountCol.Amount
            End If

            ' If the transaction is in the ledger list, mark it with an X and color it gray.
            Dim oListviewMethods As New C_ListviewMethods
            Dim oArrays As C_Arrays = New C_Arrays
            Dim adDecimals() As Decimal = New Decimal() {}
            Dim oStringMethods As New C_StringMethods
            ' adDecimals(i) holds the amount of lvwActivity row i, so a matching index in the
            ' array is also the ledger row index.
            For Each oItem As ListViewItem In lvwActivity.Items
                oArrays.AddDecimalToArray(adDecimals, oStringMethods.DecimalFromText(oItem.SubItems(6).Text))
            Next oItem
            Dim bFound As Boolean = False
            Dim cAmount As Decimal = 0.0D ' initializing just to make the compiler happy
            Dim iUbound As Integer = 0 ' initializing just to make the compiler happy
            Dim iIndex As Integer = 0 ' initializing just to make the compiler happy
            ' Rows are matched on amount alone. Because the inner loop runs downward and keeps
            ' overwriting iIndex, the lowest-indexed ledger row with an equal amount is the one
            ' chosen.
            For iRow As Integer = lvwTransactions.Items.Count - 1 To 0 Step -1
                Dim oDownload_CC_Transaction As C_Download_CC_Transaction
                oDownload_CC_Transaction = New C_Download_CC_Transaction(lvwTransactions.Items(iRow), _
                        miDateColumn, miDescriptionColumn, miDebitColumn, miCreditColumn, _
                        meMapAmountCol)
                cAmount = oStringMethods.DecimalFromText(oDownload_CC_Transaction.Amount)
                bFound = False
                For iUbound = adDecimals.GetUpperBound(0) To 0 Step -1
                    If adDecimals(iUbound) = cAmount Then
                        bFound = True
                        iIndex = iUbound
                    End If
                Next
                If bFound = True Then
                    oListviewMethods.SetBackcolor(lvwTransactions.Items(iRow), mrXColor)
                    ' Rows the user had already marked are left as they are, since
                    ' ClearSelectedItem toggles and would unmark them. Selecting the row first
                    ' makes it SelectedItems(0) for ClearSelectedItem, which clears the selection
                    ' again afterwards.
                    If lvwActivity.Items(iIndex).SubItems(5).Text <> "X" Then
                        lvwActivity.Items(iIndex).Selected = True
                        ClearSelectedItem()
                    End If
                    ' The matched slot is spent so that a second download row with the same amount
                    ' pairs with a different ledger row. For example, two 25.00 charges in each
                    ' list pair off one-to-one.
                    adDecimals(iIndex) = -1.0D
                End If
            Next iRow
            oFormMethods.TurnOnArrow()

            btnOpen.Enabled = False
            lvwTransactions.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Emptying lvwActivity before ListActivity means no marks are remembered for restoring, so
    ''' every mark is dropped and ListActivity leaves mbInfoChanged False. ListView.Clear also
    ''' removes the download list's columns as well as its rows.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnClear.Click
        txtDownloadFile.Text = ""
        lvwTransactions.Clear()
        lvwActivity.Items.Clear()
        ListActivity()
        btnOpen.Enabled = mbHasMap
        lvwActivity.Focus()
    End Sub

    ''' <summary>
    ''' Any edit to the amounts or dates counts as unsaved information, including values set in
    ''' code.
    ''' </summary>
    Private Sub Control_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtFeesCharged.TextChanged, txtInterestCharged.TextChanged, txtPreviousBalance.TextChanged, txtNewBalance.TextChanged, dtpPaymentDue.ValueChanged, dtpClosingDate.ValueChanged
        mbInfoChanged = True
    End Sub

#Region " Account activity listview "
    ''' <summary>
    ''' Double-clicking toggles the mark on the selected activity row and recalculates the
    ''' difference.
    ''' </summary>
    Private Sub lvwActivity_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lvwActivity.DoubleClick
        If lvwActivity.SelectedItems.Count > 0 Then
            ClearSelectedItem()
        End If
    End Sub

    Private Sub lvwActivity_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lvwActivity.SizeChanged
        ' Column 2, the description, is the one stretched to fill the width of the list.
        ResizeRubberColumn()
    End Sub
#End Region

#Region "Numeric textbox sub routines"
    ''' <summary>
    ''' On leaving an amount box, its text is normalized to a two-decimal money string and the
    ''' difference is recalculated, so the label follows each finished edit rather than each
    ''' keystroke.
    ''' </summary>
    Private Sub Numeric_Textbox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtPreviousBalance.LostFocus, txtNewBalance.LostFocus, txtInterestCharged.LostFocus, txtFeesCharged.LostFocus
        Dim oStringMethods As New C_StringMethods
        Dim CTextbox As TextBox = CType(sender, TextBox)
        CTextbox.Text = oStringMethods.MoneyFormat(oStringMethods.DecimalFromText(CTextbox.Text), False, 2, False)
        CalculateDifference()
    End Sub

    Private Sub Numeric_Textbox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles txtPreviousBalance.KeyDown, txtNewBalance.KeyDown, txtInterestCharged.KeyDown, txtFeesCharged.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, True, True)
    End Sub

#End Region

    ''' <summary>
    ''' Text boxes select all their text on entry so typing replaces the value. moActiveControl
    ''' remembers the last of these controls for btnInfo_Click to refocus.
    ''' </summary>
    Private Sub Textbox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtFeesCharged.GotFocus, txtInterestCharged.GotFocus, txtNewBalance.GotFocus, _
        txtPreviousBalance.GotFocus, dtpClosingDate.GotFocus, dtpPaymentDue.GotFocus, lvwActivity.GotFocus
        If TypeOf (sender) Is TextBox Then
            CType(sender, TextBox).SelectAll()
        End If
        moActiveControl = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Decides whether btnOK_Click checks the next scheduled payment against the new balance.
    ''' </summary>
    Public WriteOnly Property Amortized() As Boolean
        Set(ByVal value As Boolean)
            mbAmortized = value
        End Set
    End Property

    Public WriteOnly Property BillStartDate() As Date
        Set(ByVal value As Date)
            maBillStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads, because Load calls ListActivity, which looks the card up
    ''' by this key.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Difference = previous balance - new balance + fees + interest + the sum of the column 6
    ''' amounts of marked rows. For example, 500.00 - 650.00 + 0.00 + 10.00 + 140.00 = 0.00 shows
    ''' black, and any other result shows red. SavedOK reads this label back to require confirmation
    ''' when it is not zero.
    ''' </summary>
    Private Sub CalculateDifference()
        Dim cDifference As Decimal = 0.0D
        Dim oStringMethods As C_StringMethods = New C_StringMethods
        Dim cAmountMarked As Decimal = 0.0D
        ' Start with the previous balance, take in the listed transactions, and see
        ' if it matches the new balance.
        For Each oItem As ListViewItem In lvwActivity.Items
            If oItem.SubItems(5).Text = "X" Then
                cAmountMarked += oStringMethods.DecimalFromText(oItem.SubItems(6).Text)
            End If
        Next oItem

        cDifference = oStringMethods.DecimalFromText(txtPreviousBalance.Text) _
            - oStringMethods.DecimalFromText(txtNewBalance.Text) _
            + oStringMethods.DecimalFromText(txtFeesCharged.Text) _
            + oStringMethods.DecimalFromText(txtInterestCharged.Text) _
            + cAmountMarked

        lblDifference.Text = oStringMethods.MoneyFormat(cDifference, True, 2, False)
        If cDifference = 0.0D Then
            lblDifference.ForeColor = Color.Black
        Else
            lblDifference.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one selected row and acts on SelectedItems(0). Both callers make sure a row
    ''' is selected before calling.
    ''' </summary>
    Private Sub ClearSelectedItem()
        ' Marks the highlighted transaction, or unmarks if it was marked.
        Dim oListviewMethods As New C_ListviewMethods
        Dim oItem As ListViewItem = lvwActivity.SelectedItems(0)
        Select Case oItem.SubItems(5).Text
            Case "X"
                oItem.SubItems(5).Text = " "
                ' Unmarking restores the stripe ListActivity gives: even indexes get
                ' grAltLedgerLines and odd ones white.
                Dim iModulo As Integer = oItem.Index Mod 2
                If iModulo = 0 Then
                    oListviewMethods.SetBackcolor(lvwActivity.SelectedItems(0), grAltLedgerLines)
                Else
                    oListviewMethods.SetBackcolor(lvwActivity.SelectedItems(0), Color.White)
                End If
            Case Else
                oItem.SubItems(5).Text = "X"
                oListviewMethods.SetBackcolor(lvwActivity.SelectedItems(0), mrXColor)
        End Select
        oItem = Nothing

        mbInfoChanged = True
        CalculateDifference()

        lvwActivity.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds lvwActivity from the card's NewActivity. Row columns are 0 blank, 1 date, 2
    ''' description, 3 memo, 4 category name, 5 mark, 6 signed amount, with the transaction key in
    ''' Tag. Marks present before the rebuild are re-applied by key.
    ''' </summary>
    Private Sub ListActivity()
        Dim otPreviousMarkedTransactionKeys As New Hashtable
        If lvwActivity.Items.Count > 0 Then
            ' get the previously checked items so we can restore them after we re-list
            For Each oItem As ListViewItem In lvwActivity.Items
                If oItem.SubItems(5).Text = "X" Then
                    ' Marks are kept by transaction key, not by row position, so they survive
                    ' changes to the order or number of activity rows.
                    otPreviousMarkedTransactionKeys.Add(oItem.Tag.ToString, "X")
                End If
            Next oItem
        End If

        Dim oCreditCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path) _
            .ItemByKey(mtCreditCardKey)
        moCreditCard = oCreditCard
        mbHasMap = oCreditCard.HasMap ' to know if can enable lvw after shown
        btnOpen.Enabled = mbHasMap
        txtCardName.Text = oCreditCard.CardName

        Dim oDateMethods As New C_DateMethods
        Dim oStringMethods As New C_StringMethods
        If mbDatesCalculated = False Then
            ' These assignments fire Control_ValueChanged. Later in this method mbInfoChanged is
            ' set again from whether any marks were restored.
            dtpClosingDate.Value = oCreditCard.GetMostRecentClosingDate.BaseDate

            dtpPaymentDue.Value = oCreditCard.GetNextPaymentDueDate.BaseDate()

            txtPreviousBalance.Text = oStringMethods _
                .MoneyFormat(oCreditCard.GetLastStatementNewBalance, False, 2, False)
            mbDatesCalculated = True
        End If

        lvwActivity.BeginUpdate()
        lvwActivity.Items.Clear()

        Dim oOutgoCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oOutgoCategory As C_Outgo_Category = Nothing

        Dim oListviewMethods As New C_ListviewMethods
        Dim iItemCount As Integer = -1

        For Each oActivity As C_Credit_Cards_Transaction In oCreditCard.NewActivity
            Dim oItem As New ListViewItem
            With oItem
                .SubItems(0).Text = " "
                .SubItems.Add(oActivity.TransactionDate.ToShortDateString)
                .SubItems.Add(oActivity.Description)
                .SubItems.Add(oActivity.Memo)
                oOutgoCategory = oOutgoCategories.ItemByKey(oActivity.OutgoCategoryKey)
                ' An unknown category key shows a blank category rather than failing.
                If oOutgoCategory Is Nothing Then
                    .SubItems.Add(" ")
                Else
                    .SubItems.Add(oOutgoCategory.Name)
                End If
                .SubItems.Add(" ")
                .SubItems.Add(oStringMethods.MoneyFormat(oActivity.Amount, True, 2, False))
                .Tag = oActivity.Key
            End With

            ' iItemCount starts at -1, so the first row gets index 0 and the alternate color, the
            ' same even-index rule ClearSelectedItem uses to restore stripes.
            iItemCount += 1
            If iItemCount Mod 2 = 0 Then
                oListviewMethods.SetBackcolor(oItem, grAltLedgerLines)
            End If

            lvwActivity.Items.Add(oItem)
            oItem = Nothing
        Next oActivity

        ' add the transactions that were previously marked
        If otPreviousMarkedTransactionKeys.Count > 0 Then
            For Each oItem As ListViewItem In lvwActivity.Items
                If otPreviousMarkedTransactionKeys.ContainsKey(oItem.Tag.ToString) Then
                    oItem.SubItems(5).Text = "X"
                    oListviewMethods.SetBackcolor(oItem, mrXColor)
                End If
            Next oItem
            ' Restored marks are still unsaved, so they keep the form marked as changed. With
            ' none, the fresh list counts as unchanged.
            mbInfoChanged = True
        Else
            mbInfoChanged = False
        End If
        lvwActivity.EndUpdate()

        oCreditCard = Nothing
    End Sub

    Private Sub ResizeRubberColumn()
        Dim oListviewMethods As New C_ListviewMethods
        oListviewMethods.ResizeColumn(lvwActivity, 2)
    End Sub

    ''' <summary>
    ''' Asks the user to confirm the dates, checks that the due date is after the closing date and
    ''' that a nonzero difference is intended, then writes the statement and its transactions. It
    ''' returns False on every early exit, with focus on the control to correct, and True only after
    ''' both saves.
    ''' </summary>
    Private Function SavedOK() As Boolean
        SavedOK = False

        Dim oMessage As C_StringBuilder = New C_StringBuilder
        oMessage.AppendString("Are these dates correct?")
        oMessage.AppendChars(vbCrLf, 1)
        oMessage.AppendChars(vbCrLf, 1)
        oMessage.AppendString("Closing date: ")
        oMessage.AppendString(dtpClosingDate.Value.ToShortDateString)
        oMessage.AppendChars(vbCrLf, 1)
        oMessage.AppendString("Payment due: ")
        oMessage.AppendString(dtpPaymentDue.Value.ToShortDateString)

        Dim oResponse As DialogResult = MessageBox.Show(oMessage.FullText, _
            "Reconcile Credit Card", _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2)
        ' No is the default button, so pressing Enter does not confirm the dates.
        If oResponse = DialogResult.No Then
            dtpClosingDate.Focus()
        Else
            Dim oDateMethods As New C_DateMethods
            ' Equal dates are rejected as well; the payment due date must be at least one day
            ' after the closing date.
            If oDateMethods(dtpPaymentDue.Value) <= oDateMethods(dtpClosingDate.Value) Then
                Dim oError As New C_DisplayError("The payment due date must be after the closing date", _
                        "Error", False)
                dtpPaymentDue.Focus()
                Exit Function
            End If

            Dim oStringMethods As New C_StringMethods
            Dim oFormMethods As New C_FormMethods
            If oStringMethods.DecimalFromText(lblDifference.Text) <> 0.0D Then
                If oFormMethods.UserIsSerious(Me, "The difference is not zero.", _
                "Reconcile", True, False) = False Then
                    lvwActivity.Focus()
                    Exit Function
                End If
            End If

            ' write to csv file
            Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
            Dim oCreditCard As C_Credit_Card = oCreditCards.ItemByKey(mtCreditCardKey)

            Dim cNewBalance As Decimal = oStringMethods.DecimalFromText(txtNewBalance.Text)
            ' A zero or credit balance on an amortized card ends the amortization: scheduled
            ' payments after the bill start date are removed and the flag is cleared before the
            ' card is saved.
            If cNewBalance <= 0.0D AndAlso oCreditCard.Amortized Then
                'Must stop the amortization process here and remove scheduled
                ' transactions after the closing date. They may have completed
                ' amortizing the statement early.
                oCreditCard.RemoveAllPaymentsAfter(maBillStartDate)
                oCreditCard.Amortized = False
            End If

            ' Create the statement.
            Dim oStatement As C_Credit_Cards_Statement = New C_Credit_Cards_Statement
            oStatement.NewBalance = cNewBalance
            oStatement.ClosingDate = dtpClosingDate.Value
            oStatement.PaymentDueDate = dtpPaymentDue.Value

            ' Write the statement to the file.
            oCreditCard.AddStatement(oStatement)

            ' Add the marked transactions to our file for this statement.
            ' Set the statement key of the ledger items so we know which items have been 
            ' reconciled.
            Dim oCreditCardTransactions As C_Credit_Cards_Transactions = New C_Credit_Cards_Transactions(oCreditCard.TransactionsFilePath)
            Dim oCreditCardTransaction As C_Credit_Cards_Transaction = Nothing

            Dim iPosition As Integer = 0
            For Each oItem As ListViewItem In lvwActivity.Items
                If oItem.SubItems(5).Text = "X" Then
                    ' The collection's default indexer turns a transaction key into a position.
                    ' The item is read, stamped, and written back at that position.
                    iPosition = oCreditCardTransactions(oItem.Tag.ToString)
                    oCreditCardTransaction = oCreditCardTransactions.Item(iPosition)
                    oCreditCardTransaction.StatementKey = oStatement.Key
                    oCreditCardTransactions.Item(iPosition) = oCreditCardTransaction
                End If
            Next oItem

            ' Add the interest and fees charges.
            Dim cInterest As Decimal = 0.0D
            Try
                cInterest = oStringMethods.DecimalFromText(txtInterestCharged.Text)
            Catch ex As Exception

            End Try

            Dim oOutgoCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
            ' Interest and fees become separate transactions dated on the closing date under this
            ' statement. They are added only when positive, so zero or negative entries add
            ' nothing.
            If cInterest > 0.0D Then
                oCreditCardTransaction = New C_Credit_Cards_Transaction
                oCreditCardTransaction.Description = "Interest"
                oCreditCardTransaction.StatementKey = oStatement.Key
                oCreditCardTransaction.TransactionDate = dtpClosingDate.Value
                oCreditCardTransaction.TransType = LedgerTransType.FinanceCharge
                oCreditCardTransaction.OutgoCategoryKey = oOutgoCategories.InterestKey
                oCreditCardTransaction.Amount = cInterest
                oCreditCardTransactions.Add(oCreditCardTransaction, True)
            End If

            Dim cFees As Decimal = 0.0D
            Try
                cFees = oStringMethods.DecimalFromText(txtFeesCharged.Text)
            Catch ex As Exception
            End Try
            If cFees > 0.0D Then
                oCreditCardTransaction = New C_Credit_Cards_Transaction
                oCreditCardTransaction.Description = "Fees"
                oCreditCardTransaction.StatementKey = oStatement.Key
                oCreditCardTransaction.TransactionDate = dtpClosingDate.Value
                oCreditCardTransaction.TransType = LedgerTransType.Fee
                oCreditCardTransaction.OutgoCategoryKey = oOutgoCategories.FeesKey
                oCreditCardTransaction.Amount = cFees
                oCreditCardTransactions.Add(oCreditCardTransaction, True)
            End If
            oOutgoCategories = Nothing

            ' Transactions are saved before the card collection. oCreditCard came from
            ' oCreditCards, so the statement and any amortization change are held in the
            ' collection that is saved here.
            oCreditCardTransactions.Save()
            oCreditCardTransactions = Nothing

            oCreditCards.Save()
            oCreditCards = Nothing

            ' Clearing the flag lets the following close go ahead without asking again about
            ' unsaved changes.
            mbInfoChanged = False

            Return True
        End If
    End Function

    ''' <summary>
    ''' Lets other code refresh the activity after the ledger changes, keeping current marks and the
    ''' user's edited dates, then updating the difference.
    ''' </summary>
    Friend Sub UpdateTheForm()
        ListActivity()
        CalculateDifference()
    End Sub

End Class
