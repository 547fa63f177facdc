Public Class F_Credit_Card_Activity

#Region " CLASS-LEVEL DECLARATIONS"
   ' strings
   Private mtCreditCardKey As String = String.Empty
   ''' <summary>
   ''' Keys of rows removed with TrashIt. They are only removed from the card in SaveActivity, after
   ''' every listed row has been posted. The list can hold "New" keys of rows that were never saved.
   ''' </summary>
   Private mtDeletedKeys(-1) As String

   ' integers
   Private miDateColumn As Integer = -1
   ''' <summary>
   ''' Column indexes in lvwTransactions, set by btnOpen_Click. They stay -1 until a transaction
   ''' file has been opened.
   ''' </summary>
   Private miDescriptionColumn As Integer = -1
   Private miDebitColumn As Integer = -1
   Private miCreditColumn As Integer = -1
   Private miTimeframeIndex As Integer = 0
   Private miLastActivityIndex As Integer = 0
   ''' <summary>
   ''' -1 means there is no search to repeat. F3 only calls FindNext when this is 0 or more, and any
   ''' edit of the search text resets it.
   ''' </summary>
   Private miFindIndex As Integer = -1

   ' booleans
   Private mbHasMap As Boolean = False
   Private mbInfoChanged As Boolean
   ''' <summary>
   ''' Set while UpdateListview puts cmbActivity back to its last index, so the SelectedIndexChanged
   ''' that this raises does not list or prompt a second time.
   ''' </summary>
   Private mbIgnoreClick As Boolean = False
   ''' <summary>
   ''' True until Shown. While it is set, EnableButtons does nothing, so selecting the first
   ''' combobox item during Load leaves the button states to ConfigureActivityButtons.
   ''' </summary>
   Private mbLoadingForm As Boolean = True
   Private mbTransactionMoved As Boolean = False
   Private mbUpdateProjection As Boolean = False

   ' objects
   Private moCF As F_MDIMain
   ''' <summary>
   ''' Back color given to both rows of each amount pair found by FindMatches.
   ''' </summary>
   Private mrXColor As Color = Color.LightSalmon

   ' enums
   Private meMapAmountCol As MapAmountCol

#End Region

#Region " WINFORMS CONTROL INITIALIZATION"
   Private Sub F_Credit_Card_Activity_FormClosing(sender As Object , 
                                                  e As FormClosingEventArgs) _
                                              Handles Me.FormClosing

      ' update changed information
      Dim lrResponse As Integer

      ' create the class
      Dim loFM As New C_FormMethods

      ' see if it is ok to go on
      lrResponse = loFM.KeepChangedData(Me , mbInfoChanged , "")
      ' A response of 0 saves before closing and 2 cancels the close. Any other value closes
      ' without saving.
      Select Case lrResponse
         Case 0
            ' update changed information
            SaveActivity()

         Case 2
            ' don't save; refocus
            lvwActivity.Focus()

            ' don't leave
            e.Cancel = True

            ' finished here
            Exit Sub
      End Select

      ' Bounds are saved only for a window that is not maximized. A minimized window is set back
      ' to Normal first, so the saved Top and Left are those of the normal window and not of the
      ' minimized one.
      With LocalINIValues
         ' get this form's window state
         .CCActWindowState = Me.WindowState

         ' if the window is not maximized
         If Me.WindowState <> FormWindowState.Maximized Then
            ' if the window is minimized
            If Me.WindowState = FormWindowState.Minimized Then
               ' set this form to normal
               Me.WindowState = FormWindowState.Normal
            End If

            ' assign the normal state to the window state
            .CCActWindowState = FormWindowState.Normal

            ' get the location and size of the window
            .CCActTop = Me.Top
            .CCActLeft = Me.Left
            .CCActHeight = Me.Height
            .CCActWidth = Me.Width
         End If

         ' write out the INI file
         .WriteINI()
      End With
   End Sub

   Private Sub F_Credit_Card_Activity_KeyDown(sender As Object , e As KeyEventArgs) _
                                                  Handles Me.KeyDown
      ' act on this key
      Select Case e.KeyCode
         ' KeyPreview is on, so Escape reaches the form from any control. Close still runs
         ' FormClosing, which can ask about unsaved changes.
         Case Keys.Escape
            ' cancel the key press
            e.SuppressKeyPress = True

            ' set the dialog result to cancelled
            DialogResult = DialogResult.Cancel

            ' close the form
            Me.Close()

         ' Continues from the last match, using the current search text.
         Case Keys.F3
            ' if there is a string to find
            If miFindIndex >= 0 Then
               ' create the class
               Dim loLV As New C_ListviewMethods

               ' search the listview again
               miFindIndex = loLV.FindNext(lvwActivity , txtSearchString.Text , miFindIndex , False)
               SearchResult()
            Else
               ' no joy
               Beep()
            End If
      End Select
   End Sub

   Private Sub F_Credit_Card_Activity_Load(sender As Object , e As EventArgs) _
                                      Handles Me.Load
      ' get window location and status
      With LocalINIValues
         ' if the form is new
         If .CCActTop = -1 AndAlso .CCActLeft = -1 AndAlso .CCActHeight = -1 AndAlso .CCActWidth = -1 Then
            ' center this form on the screen
            Me.CenterToScreen()
         Else
            ' there is a location and size
            Me.Height = .CCActHeight
            Me.Width = .CCActWidth

            ' if the window is invisible
            If .CCActTop < 0 OrElse .CCActLeft < 0 Then
               ' get the window size - center it vertically and horizontally
               Me.WindowState = FormWindowState.Normal
               Me.CenterToScreen()
            Else
               ' get the saved location
               Me.Top = .CCActTop
               Me.Left = .CCActLeft
               ' The window state is set after the bounds, so a maximized window still has its
               ' normal size and place to go back to.
               Me.WindowState = .CCActWindowState
            End If
         End If
      End With

      ' make the comment column bigger
      ResizeRubberColumn()

      ' set the member property to show on the cmbCard
      cmbActivity.DisplayMember = "DisplayText"

      ' set the member property to show on the cmbCard
      cmbOtherCards.DisplayMember = "DisplayText"

      ' get the credit card object and load the other cards
      Dim loCC As C_Credit_Card = TheCreditCard(True)
      ' Passing True also fills cmbOtherCards with the other cards, leaving out this one.
      txtCardName.Text = loCC.CardName

      ' get if this card as a downloadable transaction file
      mbHasMap = loCC.HasMap

      ' set if the Open button is active
      btnOpen.Enabled = mbHasMap

      lblRefundPosting.Text = loCC.RefundMsg


      ' create the class
      Dim loCO As New C_ComboboxMethods

      ' add the items to the combobox
      loCO.AddComboboxItem(cmbActivity , "Since last statement" , "")

      ' for all statements, from last to first
         Dim loCCS As C_Credit_Cards_Statement = Nothing
      ' The item order is fixed: index 0 is "Since last statement", then the statements newest
      ' first, and the last item is "All Activity". UpdateListview picks what to list from these
      ' positions. Because there are always at least two items, index 0 and the last index never
      ' coincide.
      For lix As Integer = loCC.StatementCount - 1 To 0 Step -1
         loCCS = loCC.StatementItem(lix)
         loCO.AddComboboxItem(cmbActivity , "Statement closed " &
                                            loCCS.ClosingDate.ToShortDateString() , loCCS.Key)
      Next lix
      loCO.AddComboboxItem(cmbActivity , "All Activity" , "")

      ' select the first item
      cmbActivity.SelectedIndex = 0

      ' free resources
      loCO = Nothing
      loCC = Nothing
      loCCS = Nothing
   End Sub

   Private Sub F_Credit_Card_Activity_Shown(sender As Object , e As EventArgs) _
                                        Handles Me.Shown
      ' no info changed yet
      mbInfoChanged = False

      ' data is loaded
      mbLoadingForm = False

      ' set focus to the first item
      lvwActivity.Focus()
   End Sub

#End Region

#Region " CONTEXT MENU CONTROLS"
   Private Sub cmnuTransactions_Add_Click(sender As Object , e As EventArgs) _
                                       Handles cmnuTransactions_Add.Click
      ' add transaction
      AddDownloadTransaction()
   End Sub

   Private Sub cmnuTransactions_Remove_Click(sender As Object , e As EventArgs) _
                                          Handles cmnuTransactions_Remove.Click
      ' remove this item
      If lvwTransactions.SelectedItems.Count > 0 Then
         ' remove the selected item
         lvwTransactions.SelectedItems(0).Remove()
      End If

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

#End Region

#Region " OTHER WINFORMS CONTROLS"
   Private Sub btnMove_Click(sender As Object , e As EventArgs) _
                         Handles btnMove.Click
      ' make sure there is somewhere to move it
      If cmbOtherCards.Items.Count <= 0 Then
         ' give the user some notice
         Beep()

         ' focus on the listview
         lvwActivity.Focus()

         ' just leave
         Exit Sub
      End If

      ' create the classes
      Dim loFM As New C_FormMethods
      Dim loCO As C_ComboboxMethods

      ' give the user one more chance
      If Not loFM.UserIsSerious(Me , "The selected transaction will be moved to the " &
                                     cmbOtherCards.Text & " credit card" , "Serious?" , True , True) Then
         ' focus on the listview
         lvwActivity.Focus()

         ' leave
         Exit Sub
      End If

      ' create a the class
      Dim loCC As New C_Credit_Cards(gtApp_Credit_Card_Path)

      ' update the card to be sure
      loCC.ItemByKey(mtCreditCardKey).UpdateFromListviewItem(lvwActivity.SelectedItems(0))

      loCO = New C_ComboboxMethods
      ' move the transaction to another credit card
      loCC.MoveTransaction(mtCreditCardKey ,
                           lvwActivity.SelectedItems(0).Tag.ToString() ,
                           loCO.ComboboxItemTagAsString(cmbOtherCards))

      ' save the updated information
      loCC.Save()

      ' remove this listviewitem
      lvwActivity.Items.RemoveAt(lvwActivity.SelectedIndices(0))

      ' set info changed
      mbInfoChanged = True

      ' update the listview
      UpdateListview()

      ' update the total
      UpdateTotalActivity()

      ' update the moved transactions in the ledger listview
      moCF.UpdateLedgerSummary()

      ' update the projection
      mbUpdateProjection = True
      ' Read by the caller through TransactionMoved and UpdateProjection after the dialog closes.
      mbTransactionMoved = True

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   Private Sub btnOK_Click(sender As Object , e As EventArgs) _
                       Handles btnOK.Click
      ' update changed information
      SaveActivity()

      ' no info changed
      mbInfoChanged = False

      ' close the form as a success
      DialogResult = DialogResult.OK
      ' mbInfoChanged was cleared just before this, so FormClosing does not ask to save a second
      ' time.
      Close()
   End Sub

   Private Sub btnOpen_Click(sender As Object , e As EventArgs) _
                         Handles btnOpen.Click
      ' find this file
      Dim lt As String = String.Empty

      ' create the class
      Dim loFF As New C_Folders_And_Files

      ' if a file is selected
      If loFF.BrowseForFile(".csv" ,
                            "Delimited File (CSV)|*.csv" ,
                            "Transaction File" , lt) Then
         ' display the file name
         txtDownloadFile.Text = IO.Path.GetFileName(lt)

         ' create the class
         Dim loFM As New C_FormMethods

         ' show busy
         loFM.TurnOnHourglass()

         ' open the text file
         Dim loCC As C_Credit_Card = TheCreditCard(False)
         ' The column numbers come from the card's CSV map. A value of 0 or less means that column
         ' is not mapped.
         Dim loPD As New C_Populate_Transaction_Listview

         With loPD
            ' put file path on a property
            .FilePath = lt

            ' get the listview configuration
            .FirstRowOfData = loCC.FirstRowOfData
            .DateColumn = loCC.DateColumn
            .CheckNumberColumn = loCC.CheckNumberColumn
            .DescriptionColumn = loCC.DescriptionColumn
            .CategoryColumn = loCC.CategoryColumn
            .DebitColumn = loCC.DebitColumn
            .CreditColumn = loCC.CreditColumn
            .StatusColumn = loCC.StatusColumn

            ' get the data
            .PopulateListview(lvwTransactions)
         End With

         ' if there was a problem
         If loPD.AnError Then
            ' turn off the busy window
            loFM.TurnOnArrow()

            ' there is an error message; stop now
            Dim loError As New C_DisplayError(loPD.ErrorMsg , "Error" , False)

            ' empty this class
            loCC = Nothing

            ' focus on the listview
            lvwActivity.Focus()

            ' leave
            Exit Sub
         End If

         ' create a car to make sure the listview is configured correctly
         Dim lbDebitFlag As Boolean = False
         Dim lbCreditFlag As Boolean = False
         ' Each mapped column takes the next listview column, in the order date, check number,
         ' description, category, debit, credit. For example, with date, description, debit and
         ' credit mapped and the other two not mapped, the indexes are date 0, description 1,
         ' debit 2 and credit 3. If a check number is also mapped, description moves to 2, debit
         ' to 3 and credit to 4.
         Dim lix As Integer = -1

         ' set the mapped date column
         If loCC.DateColumn > 0 Then
            lix += 1
            miDateColumn = lix
         End If

         ' if there is a check number
         If loCC.CheckNumberColumn > 0 Then lix += 1

         ' if there is a description
         If loCC.DescriptionColumn > 0 Then
            lix += 1
            miDescriptionColumn = lix
         End If

         ' if there is an outgo category
         If loCC.CategoryColumn > 0 Then lix += 1

         ' if there is a debit column
         If loCC.DebitColumn > 0 Then
            lix += 1
            miDebitColumn = lix
            lbDebitFlag = True
         End If

         ' if there is a credit column
         If loCC.CreditColumn > 0 Then
            lix += 1
            miCreditColumn = lix
            lbCreditFlag = True
         End If

         ' don't need it anymore
         loCC = Nothing

         ' determine the amount column setup
         If lbDebitFlag AndAlso lbCreditFlag Then
            ' split into two columns
            meMapAmountCol = MapAmountCol.DebitAndCredit
         Else
            ' one column
            meMapAmountCol = MapAmountCol.Amount
         End If

         ' find matches between download and transactions
         FindMatches()

         ' put the mouse back
         loFM.TurnOnArrow()

         ' do not let the user open it again
         btnOpen.Enabled = False

         ' focus on the listview
         lvwActivity.Focus()
      End If
   End Sub

   ''' <summary>
   ''' Clearing the transaction listview also removes its columns. Relisting the activity drops the
   ''' match colors from the activity rows.
   ''' </summary>
   Private Sub btnClear_Click(sender As Object , e As EventArgs) _
                          Handles btnClear.Click
      ' reset the filename
      txtDownloadFile.Text = ""

      ' clear the listview
      lvwTransactions.Clear()

      ' update the listview
      UpdateListview()

      ' enable the open button
      btnOpen.Enabled = mbHasMap

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   Private Sub btnInfo_Click(sender As Object , e As EventArgs) _
                         Handles btnInfo.Click
      ' show info about the credit card company
      Dim loCCI As New F_Credit_Card_Company_Info
      ' ShowDialog blocks until the info dialog closes.
      loCCI.CreditCardKey = mtCreditCardKey
      loCCI.ShowDialog()

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   Private Sub cmbActivity_SelectedIndexChanged(sender As Object , e As EventArgs) _
                                            Handles cmbActivity.SelectedIndexChanged
      ' update the activity listview
      UpdateListview()
   End Sub

   Private Sub lvwActivity_MouseClick(sender As Object, e As MouseEventArgs) _
                                     Handles lvwActivity.MouseClick
      ' if the right button was clicked
      If e.Button = MouseButtons.Right Then
         ' open the edit dialog
         EditTransaction()
      End If
   End Sub

   Private Sub lvwActivity_SelectedIndexChanged(sender As Object , e As EventArgs) _
                                            Handles lvwActivity.SelectedIndexChanged
      ' enable/disable buttons
      ConfigureActivityButtons()
   End Sub

   Private Sub lvwActivity_SizeChanged(sender As Object , e As EventArgs) _
                                   Handles lvwActivity.SizeChanged
      ' size the rubber column
      ResizeRubberColumn()
   End Sub

   Private Sub lvwTransactions_DoubleClick(sender As Object , e As EventArgs) _
                                       Handles lvwTransactions.DoubleClick
      ' add the selected transaction to the listview
      AddDownloadTransaction()
   End Sub

   Private Sub lvwTransactions_MouseUp(sender As Object , e As MouseEventArgs) _
                                   Handles lvwTransactions.MouseUp
      ' if the right button was selected
      If e.Button = MouseButtons.Right AndAlso
         lvwTransactions.SelectedItems.Count > 0 Then
         ' show the context menu
         cmnuTransactions.Show(Cursor.Position)
      End If
   End Sub

   Private Sub picEdit_Click(sender As Object , e As EventArgs) _
                         Handles picEdit.Click
      ' open the edit dialog
      EditTransaction()
   End Sub

   Private Sub picNew_Click(sender As Object , e As EventArgs) _
                        Handles picNew.Click
      ' add a new item
      AddNew()
   End Sub

   Private Sub picSearch_Click(sender As Object , e As EventArgs) _
                           Handles picSearch.Click
      ' start the search
      StartSearch()
   End Sub

   Private Sub picTrash_Click(sender As Object , e As EventArgs) _
                          Handles picTrash.Click
      ' delete the item
      TrashIt()
   End Sub

   Private Sub txtSearchString_GotFocus(sender As Object , e As EventArgs) _
                                    Handles txtSearchString.GotFocus
      ' completely high light the search textbox
      txtSearchString.SelectAll()
   End Sub

   Private Sub txtSearchString_TextChanged(sender As Object , e As EventArgs) _
                                      Handles txtSearchString.TextChanged
      ' reset the find string
      miFindIndex = -1
   End Sub

#End Region

#Region " CLASS PROPERTIES"
   WriteOnly Property CallingForm() As F_MDIMain
      Set(value As F_MDIMain)
         moCF = value
      End Set
   End Property

   WriteOnly Property CreditCardKey() As String
      Set(value As String)
         mtCreditCardKey = value
      End Set
   End Property

   ReadOnly Property UpdateProjection() As Boolean
      Get
         Return mbUpdateProjection
      End Get
   End Property

   ReadOnly Property TransactionMoved() As Boolean
      Get
         Return mbTransactionMoved
      End Get
   End Property

#End Region

#Region " CLASS METHODS"
   ''' <summary>
   ''' Inserts a row built from the transaction dialog's controls, keeping the list in date order.
   ''' With hilite False, alternate-line shading is redone and the last row is selected. With hilite
   ''' True, the list's shading and selection are left as they are.
   ''' </summary>
   Friend Sub AddCreditCardTransaction(ByRef cct As F_Credit_Card_Transaction ,
                                       Optional ByVal hilite As Boolean = False)
      ' listview display begins again
      lvwActivity.BeginUpdate()

      ' assume the item is not in chronological order
      Dim lbAtIndex As Boolean = False
      Dim lix As Integer = 0
      Dim loCO As C_ComboboxMethods

      ' if there are any items
      If lvwActivity.Items.Count > 0 Then
         ' get the entered item
         Dim loDM As New C_DateMethods
         ' Dates are compared as the strings that C_DateMethods returns, so the comparison below
         ' is only correct if those strings sort in date order.
         Dim ltEntered As String = loDM(cct.dtpDate.Value)

         ' see if the item is out of order
         Dim ltItemBegin As String = String.Empty
         lix = lvwActivity.Items.Count - 1

         ' for all items starting with the last item
         Do Until lix < 0
            ' get this item's begin date
            ' no filter needed for this call
            ltItemBegin = loDM(Convert.ToDateTime(lvwActivity.Items(lix).SubItems(1).Text))

            ' if the entered date is newer or the same as the new item
            If ltEntered >= ltItemBegin Then
               ' set out-of-order flag
               lbAtIndex = True
               ' The scan runs from the end, so the new row goes after the last row with the same
               ' or an earlier date. For example, with rows dated 1/5, 1/10 and 1/20 and an entry
               ' dated 1/10, the match is index 1 and the new row is inserted at 2. If no row
               ' qualifies, the new row goes first.
               Exit Do
            End If

            ' go to the next item
            lix -= 1
         Loop
      End If

      ' create the class
      loCO = New C_ComboboxMethods

      ' transaction code
      Dim leTranType As LedgerTransType = CType(loCO.ComboboxItemTagAsInteger(cct.cmbType) , LedgerTransType)
      ' SaveActivity treats a Tag that starts with "New" as a transaction to add rather than
      ' update.
      Dim ltKey As String = "New" & New C_Key().Key

      ' create and populate an item for the listview
      Dim lvi As New ListViewItem With {
         .UseItemStyleForSubItems = False
      }

      ' populate the listview item
      With lvi
         ' first subitem holds category key and tran type
         .SubItems(0).Text = loCO.ComboboxItemTagAsString(cct.cmbCategories) & vbTab & CInt(leTranType).ToString()

         ' populate with listview with values from cct's controls
         .SubItems.Add(cct.dtpDate.Value.ToShortDateString)
         .SubItems.Add(cct.txtDescription.Text)
         .SubItems.Add(cct.txtMemo.Text)

         ' if this is a payment
         If leTranType = LedgerTransType.Payment Then
            ' no outgo category on a payment
            .SubItems.Add(" ")
         Else
            ' add the category to the listview
            .SubItems.Add(cct.cmbCategories.Text)
         End If
         ' New rows are never cleared. ConfigureActivityButtons only locks rows whose subitem 5 is
         ' "X".
         .SubItems.Add(" ")
         .SubItems.Add(cct.cmbType.Text)

         ' create the class
         Dim loST As New C_StringMethods

         ' get the amount
         Dim lrAmount As Decimal = loST.DecimalFromText(cct.txtAmount.Text)

         ' add the amount to the listview
         .SubItems.Add(loST.MoneyFormat(lrAmount , False , 2 , False))

         ' assign the key to the lvi
         .Tag = ltKey
      End With

      ' if there are already items in the listview
      If lbAtIndex Then
         ' if the item is on the end
         If lix = lvwActivity.Items.Count - 1 Then
            ' add the item
            lvwActivity.Items.Add(lvi)
         Else
            ' insert the item at the found index
            lvwActivity.Items.Insert(lix + 1 , lvi)
         End If
      Else
         ' the item goes at the first spot
         lvwActivity.Items.Insert(0 , lvi)
      End If

      ' if the lvi is not latest
      If Not hilite Then
         ' reset all incoming items alt lines
         Dim loLV As New C_ListviewMethods
         ' Because the row was inserted into the list, the alternate-line shading has to be
         ' redone.
         loLV.SetListviewAltLines(lvwActivity , False , 2)

         ' de-select all items in the activity listview
         SelectListviewItem()
      End If

      ' listview changes are finished
      lvwActivity.EndUpdate()

      ' info changed
      mbInfoChanged = True

      ' update the projection
      mbUpdateProjection = True
   End Sub

   ''' <summary>
   ''' The date, description, amount and type of the selected download row prefill a new transaction
   ''' dialog.
   ''' </summary>
   Private Sub AddDownloadTransaction()
      ' add the selected transaction to the listview
      If lvwTransactions.SelectedItems.Count > 0 Then
         ' get the lvi
         Dim lvi As ListViewItem = lvwTransactions.SelectedItems(0)

         ' keep the item index
         Dim lix As Integer = lvwTransactions.SelectedItems(0).Index

         ' unfocusitem
         lvwTransactions.Items(lix).Focused = False

         ' move the selected transaction to the screen
         Dim loCCT As New C_Download_CC_Transaction(lvi ,
                                                    miDateColumn ,
                                                    miDescriptionColumn ,
                                                    miDebitColumn ,
                                                    miCreditColumn ,
                                                    meMapAmountCol)

         ' add a transaction
         Dim lbTransferAdded As Boolean = False
         ' lbTransferAdded only becomes True when the dialog returns OK for a type other than Add.
         ' Only then are matches searched again, and the earlier colors are kept.
         AddNew(loCCT.TranDate , loCCT.Description , loCCT.Amount , loCCT.TranType , lbTransferAdded)

         ' if a transfer was added
         If lbTransferAdded Then
            ' try to find matches
            FindMatches()
         End If

         ' focus on the listview
         lvwTransactions.Focus()
      End If
   End Sub

   ''' <summary>
   ''' Called with no arguments for a blank entry, and with download values otherwise. tranAdded is
   ''' set only for a non-Add type that the user confirms.
   ''' </summary>
   Private Sub AddNew(Optional theDate As String = "" ,
                      Optional theDescription As String = "" ,
                      Optional theAmount As String = "" ,
                      Optional theTranType As LedgerTransType = LedgerTransType.Add ,
                      Optional ByRef tranAdded As Boolean = False)
      ' allow entry of another transaction
      Dim loCCT As New F_Credit_Card_Transaction

      With loCCT
         ' set creditcardkey
         .CreditCardKey = mtCreditCardKey

         ' we are adding a new event
         .Mode = EventMode.NewEvent

         ' prefill the data controls
         .TransactionDate = theDate
         .TransactionDescription = theDescription
         ' For a type other than Add the amount box is disabled below, so this amount is the one
         ' that gets saved.
         .TransactionAmount = theAmount

         ' show whatever the transaction is type of
         .TransactionType = theTranType

         ' if it is different from the default add
         If theTranType <> LedgerTransType.Add Then
            ' set focus on the save transaction button
            .btnMoveMoney.Focus()

            ' make sure the amount stays the same
            .txtAmount.Enabled = False

            ' don't let these users see the again button as they are supposed to do this only once
            .btnAgain.Visible = False
         End If

         ' now who's calling - this is a nobrainer, but some code may fail without this line
         .CallingFormCardActivity = Me

         ' if a transfer is completed
         If .ShowDialog() = DialogResult.OK Then
            ' if this transaction was not an add
            If theTranType <> LedgerTransType.Add Then
               ' flag that a transaction was added
               tranAdded = True

               ' hilite the added item
               AddCreditCardTransaction(loCCT , True)
            Else
               ' add a credit card transaction to the listview
               AddCreditCardTransaction(loCCT , False)
            End If

            ' update the total
            UpdateTotalActivity()

            ' info changed
            mbInfoChanged = True

            ' update the projection
            mbUpdateProjection = True
         End If
      End With

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   ''' <summary>
   ''' A row whose first subitem is empty counts as no selection. A cleared row ("X" in column 5)
   ''' cannot be edited, moved or deleted.
   ''' </summary>
   Private Sub ConfigureActivityButtons()
      ' enable/disable buttons
      If lvwActivity.SelectedItems.Count > 0 Then
         ' if there is an item selected
         If lvwActivity.SelectedItems(0).Text.Length > 0 Then
            ' if the transaction has cleared, it cannot be edited
            Select Case lvwActivity.SelectedItems(0).SubItems(5).Text
               ' Only "X" locks the row. Any other text, including the single space, leaves the
               ' row open to change.
               Case "X"
                  ' this transaction has cleared; nothing can be done with it
                  picEdit.Enabled = False
                  btnMove.Enabled = False
                  picTrash.Enabled = False

               Case Else
                  ' any activity can be performed
                  picEdit.Enabled = True

                  ' if there is an item on the other credit card combobox
                  If cmbOtherCards.Items.Count > 0 Then
                     ' if this is an item
                     If lvwActivity.SelectedItems(0).Tag.ToString().Length > 0 AndAlso
                        Not lvwActivity.SelectedItems(0).Tag.ToString().StartsWith("New") Then
                        ' move is available
                        btnMove.Enabled = True
                     Else
                        ' no move on a new transaction
                        btnMove.Enabled = False
                     End If
                  Else
                     ' there must be another account before a move is available
                     btnMove.Enabled = False
                  End If

                  ' delete is available
                  picTrash.Enabled = True
            End Select
         Else
            ' nothing to do if this is not an item
            picEdit.Enabled = False
            btnMove.Enabled = False
            picTrash.Enabled = False
         End If
      Else
         ' if there is no selected item, disable all buttons
         picEdit.Enabled = False
         btnMove.Enabled = False
         picTrash.Enabled = False
      End If
   End Sub

   Private Sub DisableButtons()
      ' disable the activity buttons
      picNew.Enabled = False
      picEdit.Enabled = False
      btnMove.Enabled = False
      picTrash.Enabled = False
      btnOK.Enabled = False
   End Sub

   Private Sub EditTransaction()
      ' create the class
      Dim loEt As New C_EditCreditCardTransaction(lvwActivity , mtCreditCardKey , Me)
      With loEt
         ' if edit was ok
         If .EditOK Then
            ' set the info changed flag
            mbInfoChanged = True

            ' update the account projection
            mbUpdateProjection = True

            ' update the totals
            UpdateTotalActivity()
         End If

         ' focus on the listview
         lvwActivity.Focus()
      End With
   End Sub

   ''' <summary>
   ''' Enables every action without looking at the selection. UpdateListview calls
   ''' ConfigureActivityButtons afterwards to set Edit, Move and Delete by the selected row.
   ''' </summary>
   Private Sub EnableButtons()
      ' enable the activity buttons
      If Not mbLoadingForm Then
         picNew.Enabled = True
         picEdit.Enabled = True
         btnMove.Enabled = True
         picTrash.Enabled = True
         btnOK.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' Pairs download rows with activity rows that have an exactly equal amount, sign included. Each
   ''' pair gets mrXColor. The indexes of laVals match lvwActivity row indexes only because the
   ''' array is built in row order and the list does not change while this runs.
   ''' </summary>
   Private Sub FindMatches()
      ' colorize any amounts in the listviews that match
      Dim loLM As New C_ListviewMethods
      Dim loAM As New C_Arrays
      Dim laVals(-1) As Decimal
      Dim loSM As New C_StringMethods

      ' get all of the amounts in the transaction listview
      For Each lvi As ListViewItem In lvwActivity.Items
         ' An activity amount that is used for a pair is replaced with -1. After that it can only
         ' match a download amount of -1. For example, with activity amounts 25.00, 25.00 and
         ' 40.00 and three download rows of 25.00, two download rows are colored and the third is
         ' not.
         loAM.AddDecimalToArray(laVals , loSM.DecimalFromText(lvi.SubItems(7).Text))
      Next lvi

      ' go through the downloaded transactions listview
      Dim lbMatchFound As Boolean
      Dim lrSearchMe As Decimal
      Dim lix As Integer
      Dim lixMatch As Integer

      ' for all transactions, start from the end, making sure it is a credit card transaction
      For lixTrans As Integer = lvwTransactions.Items.Count - 1 To 0 Step -1
         ' create a listview item object
         Dim loDLTran As New C_Download_CC_Transaction(lvwTransactions.Items(lixTrans) ,
                                                       miDateColumn ,
                                                       miDescriptionColumn ,
                                                       miDebitColumn ,
                                                       miCreditColumn ,
                                                       meMapAmountCol)
         ' good search item; get the numeric value
         lrSearchMe = loSM.DecimalFromText(loDLTran.Amount)

         ' no match yet
         lbMatchFound = False

         ' look for a match - starting with the first
         For lix = 0 To laVals.GetUpperBound(0)
            ' compare entries
            If laVals(lix) = lrSearchMe Then
               ' get the index of the match
               lixMatch = lix

               ' set a flag
               lbMatchFound = True
               Exit For
            End If
         Next lix

         ' if a match was found
         If lbMatchFound Then
            ' hilite the matched items
            loLM.SetBackcolor(lvwTransactions.Items(lixTrans) , mrXColor)
            loLM.SetBackcolor(lvwActivity.Items(lixMatch) , mrXColor)

            ' don't let this item be found again
            laVals(lixMatch) = -1
         End If
      Next lixTrans
   End Sub

   ''' <summary>
   ''' Rebuilds lvwActivity from Transactions, with the same subitem layout as
   ''' AddCreditCardTransaction. Payments that have not cleared are left out; cleared payments are
   ''' listed.
   ''' </summary>
   Private Sub ListActivity(ByRef Transactions As List(Of C_Credit_Cards_Transaction))
      ' create the classes
      Dim loFM As New C_FormMethods
      Dim loOG As C_Outgo_Categorys
      Dim loOC As C_Outgo_Category = Nothing

      ' build the listviewitems
      loFM.TurnOnHourglass()
      lvwActivity.BeginUpdate()

      ' remove any items from the list
      lvwActivity.Items.Clear()

      ' create the class
      loOG = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

      ' create a class objects
      Dim lbOK As Boolean = False
      Dim loLM As New C_ListviewMethods

      ' for all of the credit card transactions
      Dim lvi As ListViewItem
      Dim loST As New C_StringMethods
      For Each loCCT As C_Credit_Cards_Transaction In Transactions
         ' default to all
         lbOK = True

         ' if not payments
         ' don't assume that since payment cleared checkbox is false that only one payment will be in all of 
         ' the Activity listviews; the user can clear a payment by mistake and then unclear it by mistake in the next
         ' edit.  in that situation there will be two payments
         If loCCT.TransType = LedgerTransType.Payment AndAlso Not loCCT.IsCleared Then
            ' don't display it on payment move
            lbOK = False
         End If

         ' if ok
         If lbOK Then
            ' create a new item to add to activity listview
            lvi = New ListViewItem

            ' populate the listviewitem
            With lvi
               ' first subitem holds category key and tran type
               .SubItems(0).Text = loCCT.OutgoCategoryKey & vbTab & CInt(loCCT.TransType).ToString()

               ' populate with listview with values from loCCT
               .SubItems.Add(loCCT.TransactionDate.ToShortDateString)
               .SubItems.Add(loCCT.Description)
               .SubItems.Add(loCCT.Memo)
               If loCCT.HasCategoryKey Then
                  If lbOK Then
                     ' if this category key exists
                     loOC = loOG.ItemByKey(loCCT.OutgoCategoryKey)

                     ' add the category to the listview
                     .SubItems.Add(loOC.Name)
                  End If
               Else
                  ' no outgo category
                  .SubItems.Add(" ")
               End If

               ' add the cleared flag
               .SubItems.Add(loCCT.ClearedFlag)

               ' make the enumn readable
               .SubItems.Add(loST.SplitEnumName(loCCT.TransType.ToString() , False))
               ' The total, the matching and the save all read the amount from this column (index
               ' 7).
               .SubItems.Add(loST.MoneyFormat(loCCT.Amount , True , 2 , False))

               ' assign the key to the lvi
               .Tag = loCCT.Key
            End With

            ' add the item to the listview
            lvwActivity.Items.Add(lvi)
         End If
      Next loCCT

      ' reset all transfer lvi alt lines
      loLM.SetListviewAltLines(lvwActivity , False , 2)

      ' listview changes are finished
      lvwActivity.EndUpdate()

      ' recalculate the total
      UpdateTotalActivity()

      ' show the arrow
      loFM.TurnOnArrow()
   End Sub

   Private Sub ListAllActivity()
      ' list all credit card transactions
      Dim loCC As C_Credit_Card = TheCreditCard(False)

      ' reference all of the transactions
      ListActivity(loCC.AllActivity)
   End Sub

   Private Sub ListNewActivity()
      ' list new activity
      Dim loCC As C_Credit_Card = TheCreditCard(False)

      ' list these items
      ListActivity(loCC.NewActivity)
   End Sub

   ''' <summary>
   ''' The card's default member returns the transactions for the given statement key.
   ''' </summary>
   Private Sub ListStatementActivity(ByVal StatementKey As String)
      ' list activity since the selected statement
      Dim loCC As C_Credit_Card = TheCreditCard(False)

      ' list these items
      ListActivity(loCC(StatementKey))
   End Sub

   ''' <summary>
   ''' Column 2, the description, is the one that takes up the spare width.
   ''' </summary>
   Private Sub ResizeRubberColumn()
      ' resize the rubber column
      Dim loLV As New C_ListviewMethods

      ' resize the only rubber column
      loLV.ResizeColumn(lvwActivity , 2)
   End Sub

   ''' <summary>
   ''' Posts every listed row to the card. A row is a new transaction when its Tag is empty or
   ''' starts with "New", and an existing one otherwise. Deletions run after all rows have been
   ''' posted, and the card is sorted last.
   ''' </summary>
   Private Sub SaveActivity()
      ' save the activity list
      Dim loCC As C_Credit_Card = TheCreditCard(False)
      Dim loCCT As C_Credit_Cards_Transaction = Nothing
      Dim laKeyParts(-1) As String

      ' update the info from the listview
      Dim leTranType As LedgerTransType
      Dim loDM As New C_DateMethods

      ' if this is a new item
      Dim lbNewFlag As Boolean = False

      ' make sure all of the listview info is posted
      ' for all items in the listview
      For Each lvi As ListViewItem In lvwActivity.Items
         ' route on key type
         laKeyParts = lvi.SubItems(0).Text.Split(ControlChars.Tab)

         ' get the transaction type
         leTranType = CType(Convert.ToInt32(laKeyParts(1)) , LedgerTransType)

         ' if the key length is zero
         If lvi.Tag.ToString().Length <= 0 Then
            ' it is a new item
            loCCT = New C_Credit_Cards_Transaction

            ' set the new item flag
            lbNewFlag = True
         Else
            ' if the key is starts with New
            If lvi.Tag.ToString().StartsWith("New") Then
               ' it is a new item
               loCCT = New C_Credit_Cards_Transaction

               ' set the new item flag
               lbNewFlag = True
            Else
               ' existing item
               loCCT = loCC.TransactionItem(lvi.Tag.ToString())

               ' clear the flag
               lbNewFlag = False
            End If
         End If

         ' update the item from the listview
         With loCCT
            ' update the item from the listview
            ' set the sort date manually
            .TransactionSortDate = loDM(Convert.ToDateTime(lvi.SubItems(1).Text))
            ' The date is read back from its short-date text, so the parse has to use the same
            ' culture as ToShortDateString did.
            .Description = lvi.SubItems(2).Text
            .Memo = lvi.SubItems(3).Text

            ' skip outgo category on payment
            If leTranType = LedgerTransType.Payment Then
               .OutgoCategoryKey = String.Empty
            Else
               .OutgoCategoryKey = laKeyParts(0)
            End If

            ' The amount column text has to parse with Convert.ToDecimal in the current culture,
            ' or the save throws.
            .Amount = Convert.ToDecimal(lvi.SubItems(7).Text)
            .TransType = leTranType
         End With

         ' if a new item
         If lbNewFlag Then
            ' add the updated transaction
            loCC.AddTransaction(loCCT , True)
         Else
            ' update this transaction
            loCC.UpdateTransaction(loCCT)
         End If
      Next lvi

      ' remove all items that should be trashed
      For lix As Integer = 0 To mtDeletedKeys.GetUpperBound(0)
         ' delete the transaction by key
         loCC.RemoveTransaction(mtDeletedKeys(lix))
      Next lix

      ' sort all of the remaining transactions
      loCC.SortTransactions()
   End Sub

   ''' <summary>
   ''' A negative miFindIndex means no match was found. Any exception from clearing the focus is
   ''' ignored.
   ''' </summary>
   Private Sub SearchResult()
      ' show/get the search result
      If miFindIndex < 0 Then
         ' let the user know there are no more finds
         MessageBox.Show("Search string not found" , "Search" ,
                         MessageBoxButtons.OK , MessageBoxIcon.Information)

         ' unselect any listview item
         Try
            ' create the class
            Dim loLV As New C_ListviewMethods

            ' clear the focus
            loLV.ClearFocus(lvwActivity)
         Catch ex As Exception

         End Try
      Else
         ' select the item at the index
         SelectListviewItem(miFindIndex)
      End If
   End Sub

   ''' <summary>
   ''' An index of -1 selects the last row. MultiSelect is off, so SelectedItems(0) is the row just
   ''' selected. An index past the end selects nothing.
   ''' </summary>
   Private Sub SelectListviewItem(Optional ByVal Index As Integer = -1)
      ' select the listview item and add a key
      Dim lbFlag As Boolean

      ' if there are any items is the listview
      If Index < 0 Then
         ' if there is a selectable item
         If lvwActivity.Items.Count > 0 Then
            ' select the last item
            lvwActivity.Items(lvwActivity.Items.Count - 1).Selected = True
            lvwActivity.SelectedItems(0).EnsureVisible()
            lbFlag = True
         End If
      Else
         ' if this index exists
         If lvwActivity.Items.Count >= Index + 1 Then
            ' select this index
            lvwActivity.Items(Index).Selected = True
            lvwActivity.SelectedItems(0).EnsureVisible()
            lbFlag = True
         End If
      End If

      ' if an item is selected
      If lbFlag Then
         Try
            ' create the class
            Dim loLV As New C_ListviewMethods

            ' clear the focus
            loLV.ClearFocus(lvwActivity)
         Catch ex As Exception

         End Try
      End If

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   ''' <summary>
   ''' Find starts a fresh search. F3 then continues from miFindIndex.
   ''' </summary>
   Private Sub StartSearch()
      ' search credit card transactions listview
      If txtSearchString.TextLength <= 0 Then
         Beep()
         txtSearchString.Focus()
      Else
         ' create the class
         Dim loLV As New C_ListviewMethods

         ' search for the next instance
         miFindIndex = loLV.Find(lvwActivity , txtSearchString.Text , False)
         SearchResult()
      End If
   End Sub

   ''' <summary>
   ''' Builds a new C_Credit_Cards from gtApp_Credit_Card_Path on every call. mtCreditCardKey has to
   ''' be set before Load runs.
   ''' </summary>
   Private Function TheCreditCard(Optional LoadOtherCards As Boolean = False) As C_Credit_Card
      ' provides the credit card object for all listviews
      ' create the collection of accounts
      Dim loCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)

      If LoadOtherCards Then
         ' create the class and add accounts to the teransfer combobox
         Dim loCCP As New C_Populate_Credit_Cards(cmbOtherCards , False , mtCreditCardKey)

         ' select the first item in the list
         If cmbOtherCards.Items.Count > 0 Then cmbOtherCards.SelectedIndex = 0
      End If

      ' return this item
      Return loCCs.ItemByKey(mtCreditCardKey)
   End Function

   ''' <summary>
   ''' Adds up column 7 as it is displayed, so charges and refunds count with their own signs.
   ''' </summary>
   Friend Sub UpdateTotalActivity()
      ' for the current month, add and subtract all activity
      Dim lrTotal As Decimal = 0D

      ' create the class
      Dim loSM As New C_StringMethods

      ' for the each transaction item
      For Each lvi As ListViewItem In lvwActivity.Items
         ' add/subtract the item from the total
         lrTotal += loSM.DecimalFromText(lvi.SubItems(7).Text)
      Next lvi

      ' load the listview total
      txtTotal.Text = loSM.MoneyFormat(lrTotal , False , 2 , False)
   End Sub

   ''' <summary>
   ''' Only the listview row is removed here. The card keeps the transaction until SaveActivity
   ''' processes mtDeletedKeys.
   ''' </summary>
   Private Sub TrashIt()
      ' remove the selected transaction
      If lvwActivity.SelectedItems.Count <= 0 Then
         ' focus on the listview
         lvwActivity.Focus()

         ' leave
         Exit Sub
      End If

      ' set feedback messages
      Dim loST As New C_StringBuilder
      Dim loFM As New C_FormMethods

      ' configure the messages
      With loST
         .AppendString("The transaction for ")
         .AppendString(lvwActivity.SelectedItems(0).SubItems(2).Text)
         .AppendString(" will be permanently deleted")

         ' second message
         .AppendString(vbNewLine)
         .AppendString(vbNewLine)
         .AppendString("*** Deleting a transaction cannot be undone! ***")
      End With

      ' see if the user is serious
      If Not loFM.UserIsSerious(Me , loST.FullText , "Serious?" , True , True) Then
         ' focus on the listview
         lvwActivity.Focus()

         ' leave
         Exit Sub
      End If

      ' empty the classes
      loST = Nothing

      ' delete the transaction from the activity listview
      Dim loA As New C_Arrays

      ' note that the delete list may include new items
      loA.AddStringToArray(mtDeletedKeys , lvwActivity.SelectedItems(0).Tag.ToString())

      ' delete the selected item
      lvwActivity.Items(lvwActivity.SelectedIndices(0)).Remove()

      ' update the total
      UpdateTotalActivity()

      ' update the listview for alt lines
      Dim loLV As New C_ListviewMethods
      loLV.SetListviewAltLines(lvwActivity , False , 2)

      ' set info changed
      mbInfoChanged = True

      ' update the projection
      mbUpdateProjection = True

      ' focus on the listview
      lvwActivity.Focus()
   End Sub

   ''' <summary>
   ''' Asks about unsaved changes before relisting. A response of 0 saves first. A response of 2
   ''' keeps the current list and puts cmbActivity back to its previous index. Only index 0 leaves
   ''' the add, edit and move actions enabled; statements and "All Activity" are view-only.
   ''' </summary>
   Private Sub UpdateListview()
      ' build the listview depending on entries in activity and the downloaded items frame
      Dim lrResponse As Integer

      ' if this routine is not redundant
      If Not mbIgnoreClick Then
         ' create the class
         Dim loFM As New C_FormMethods

         ' check for unsaved data
         lrResponse = loFM.KeepChangedData(Me , mbInfoChanged , "")
         Select Case lrResponse
            Case 0
               ' save any unsaved entries
               SaveActivity()

            Case 2
               ' restore the current index if different
               If miLastActivityIndex <> cmbActivity.SelectedIndex Then
                  ' flag that the listindex is being changed
                  mbIgnoreClick = True

                  ' restore the last index
                  cmbActivity.SelectedIndex = miLastActivityIndex

                  ' flag that the listindex is stable
                  mbIgnoreClick = False
               End If

               ' get out of here
               Exit Sub
         End Select

         ' create the class
         Dim loCO As New C_ComboboxMethods

         ' highlight the selected row; populate it with data
         Select Case cmbActivity.SelectedIndex
            ' -1 has to be tested before the last index, so an empty combobox only disables the
            ' buttons.
            Case -1
               ' if no item is selected
               DisableButtons()

            Case 0
               ' if this is the first item, get the list of unsaved credit card transactions
               ListNewActivity()
               EnableButtons()

            ' A Case expression that is not constant is evaluated at run time. This is the last
            ' item, which is always "All Activity".
            Case cmbActivity.Items.Count - 1
               ' if this is the last item
               ListAllActivity()

               ' if this is a historical listing
               DisableButtons()

            Case Else
               ' get the statement key
               ListStatementActivity(loCO.ComboboxItemTagAsString(cmbActivity))

               ' if this is a historical listing
               DisableButtons()
         End Select

         ' save the combo box index
         miLastActivityIndex = cmbActivity.SelectedIndex

         ' enable/disbale buttons again
         ConfigureActivityButtons()

         ' no changes
         mbInfoChanged = False
      End If
   End Sub
#End Region
End Class
