''' <summary>
''' Records a single online payment against one bill and writes it to three stores: the ledgers, the
''' transaction register and the bill record. The caller sets BillKey before the form loads, and
''' Load uses that key to show the bill name and to link the memo box to the stored memos for
''' autocomplete. SavedOK runs from OK or from the close prompt. It checks the amount, tops up the
''' bill's ledger from the cushion when its balance falls short, and saves each store in turn. New
''' memos are queued while the form is open and written to the memo store on close.
''' </summary>
Public Class F_Bill_One_Online_Payment

  Private mbDataChanged As Boolean = False    'Becomes True when user changes something
  Private moMEMO As New AutoCompleteStringCollection
  ''' <summary>
  ''' Stored memos. Load takes its AutoCompleteCollection as moMEMO, and FormClosing appends the
  ''' queued memos to it and saves.
  ''' </summary>
  Private moMEMO_COLL As New C_Memos(M_Members.gtApp_Memos_Path)
  Private moNT As New C_NumericTextbox
  ''' <summary>
  ''' Must be set through BillKey before the form is shown, since Load and SavedOK look up the bill
  ''' and its ledger by this key.
  ''' </summary>
  Private mtBillKey As String = String.Empty
  ''' <summary>
  ''' Starts as an empty array, so GetUpperBound(0) returns -1 and FormClosing writes nothing unless
  ''' AddAutoItems queued a memo.
  ''' </summary>
  Private mtNewMemos() As String = New String() {}

  Private Sub F_One_Online_Payment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Dim lButtonPressed As New C_FormMethods

    ' No lets the form close without saving, Yes closes only if the save succeeds, and Cancel
    ' keeps the form open with focus on the date.
    Select Case lButtonPressed.KeepChangedData(Me, mbDataChanged, "")
      Case M_Enums.YesNCancel.No
      Case M_Enums.YesNCancel.Yes
        If Not SavedOK() Then
          e.Cancel = True
        End If
      Case M_Enums.YesNCancel.Cancel
        dtpDate.Focus()
        e.Cancel = True
    End Select

    ' Runs after the prompt whichever answer was chosen, persisting the memos queued by
    ' AddAutoItems with a single Save call.
    If mtNewMemos.GetUpperBound(0) > -1 Then
      For Each lMemo In mtNewMemos
        Dim lMemoRec As New C_Memo
        lMemoRec.Memo = lMemo
        moMEMO_COLL.Add(lMemoRec)
        lMemoRec = Nothing
      Next
      moMEMO_COLL.Save()
    End If

  End Sub

  Private Sub F_One_Online_Payment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    Dim lbCntrlKeyDown As Boolean = True

    With e
      ' .Control is True while Ctrl is held, so the first case catches Ctrl combinations and Case
      ' Else handles plain keys.
      Select Case .Control
        Case lbCntrlKeyDown
          If .KeyCode = Keys.V Then
            If ActiveControl.Name = "txtAmount" Then
              ' A paste into the amount box goes through the numeric helper rather than being
              ' accepted as typed text.
              moNT.ValidateCtrlV(txtAmount)
            End If
          End If
        Case Else
          Select Case .KeyCode
            Case Keys.Escape
              .SuppressKeyPress = True
              ' Escape closes with a Cancel result, but FormClosing still runs and may offer to
              ' save unsaved edits.
              Me.DialogResult = Windows.Forms.DialogResult.Cancel
              Me.Close()
          End Select
      End Select
    End With

  End Sub

  Private Sub F_One_Online_Payment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim lBill As C_Bill = New C_Bills(M_Members.gtApp_Bills_Path).ItemByKey(mtBillKey)
    txtBill.Text = lBill.Name

    ' moMEMO now refers to the collection's own autocomplete list, so a memo added to it in
    ' AddAutoItems is suggested at once.
    moMEMO = moMEMO_COLL.AutoCompleteCollection

    With txtMemo
      .AutoCompleteCustomSource = moMEMO
      .AutoCompleteMode = AutoCompleteMode.Append
      .AutoCompleteSource = AutoCompleteSource.CustomSource
    End With

  End Sub

  Private Sub F_One_Online_Payment_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    ' Reset once the form is visible so that only edits made by the user count as changes when
    ' closing.
    mbDataChanged = False

  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    If SavedOK() Then
      Me.DialogResult = DialogResult.OK
      Me.Close()
    End If

  End Sub

  Private Sub picLookUp_Click(sender As Object, e As System.EventArgs) Handles picLookUp.Click

    Dim lMemo As New F_List
    lMemo.TypeOfList = F_List.ListType.Memos
    If lMemo.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' Copies the first column of the first selected row, and the dialog is disposed whether or
      ' not OK was chosen.
      txtMemo.Text = lMemo.lvwList.SelectedItems(0).SubItems(0).Text
    End If
    lMemo.Dispose()
    txtMemo.Focus()

  End Sub

  Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles txtMemo.GotFocus, txtAmount.GotFocus

    CType(sender, TextBox).SelectAll()

  End Sub

  Private Sub TextboxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpDate.ValueChanged, txtMemo.TextChanged, txtAmount.TextChanged

    mbDataChanged = True

  End Sub

  Private Sub txtPayment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown

    moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)

  End Sub

  Private Sub txtAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus

    With New C_StringMethods
      ' Normalises the typed text through DecimalFromText and shows it again in money format with
      ' two decimal places.
      txtAmount.Text = .MoneyFormat(.DecimalFromText(txtAmount.Text), True, 2, False)
    End With

  End Sub

  Public WriteOnly Property BillKey() As String
    Set(ByVal value As String)
      mtBillKey = value
    End Set
  End Property

  Private Sub AddAutoItems()

    'Memo AutoComplete
    Dim lNewMemos As New C_Arrays
    ' Blank memos, and memos that DupMemo reports as already stored, are not queued.
    Dim ltMemo As String = txtMemo.Text.Trim
    If ltMemo.Length > 0 Then
      If Not moMEMO_COLL.DupMemo(ltMemo) Then
        moMEMO.Add(ltMemo)
        ' Queued for FormClosing to persist, while moMEMO offers the memo for autocomplete
        ' straight away.
        lNewMemos.AddStringToArray(mtNewMemos, ltMemo)
      End If
    End If

  End Sub

  Private Function SavedOK() As Boolean

    SavedOK = False 'Assume error

    Dim pdAmount As Decimal = New C_StringMethods().DecimalFromText(txtAmount.Text)

    ' A zero or negative amount stops the save, and SavedOK stays False.
    If pdAmount <= 0D Then
      Dim oError As New C_DisplayError("The Amount must be more zero", "Error", False)
      txtAmount.Focus()
      Exit Function
    End If

    'Transfer the necessary money from the cushion to this bill.

    Dim lLedgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
    Dim lCushionIndex As Integer = lLedgers.IndexOfParent(M_Members.strCUSHION_KEY)
    Dim lCushion As C_Ledger = lLedgers.Item(lCushionIndex)
    Dim lBillIndex As Integer = lLedgers.IndexOfParent(mtBillKey)
    Dim lBill As C_Ledger = lLedgers.Item(lBillIndex)

    'See if we need to transfer from the cushion
    Dim pdDifference As Decimal = pdAmount - lBill.CurrentBalance
    If pdDifference > 0D Then
      If lCushion.CurrentBalance - pdDifference < 0D Then
        Dim lFormMethods As New C_FormMethods
        If Not lFormMethods.UserIsSerious(Me, "Making this payment will result in a " & _
                                           "negative unallocated balance", "One Online Payment", True, True) Then
          txtAmount.Focus()
          Exit Function
        End If
      End If
    End If

    ' The shortfall moves as a pair of equal entries, a withdrawal from the cushion and an add to
    ' the bill ledger, both dated with the chosen payment date.
    If pdDifference > 0D Then

      Dim lldgrTransFROM As New C_Ledgers_Transaction
      With lldgrTransFROM
        .Amount = pdDifference
        .Description = "Move to " & txtBill.Text
        .Memo = "Fund one online payment"
        .TransactionDate = dtpDate.Value
        .TransType = M_Enums.LedgerTransType.Withdraw
      End With

      Dim lldgrTransTo As New C_Ledgers_Transaction
      With lldgrTransTo
        .Amount = pdDifference
        .Description = "From " & M_Members.strCUSHION
        .Memo = "Fund one online payment"
        .TransactionDate = dtpDate.Value
        .TransType = M_Enums.LedgerTransType.Add
      End With

      lCushion.AddTransaction(lldgrTransFROM)
      lBill.AddTransaction(lldgrTransTo)

    End If

    ' The full amount then leaves the bill ledger for the register, so in the example above the
    ' bill ledger receives +50 and then -150.
    Dim lldgrTransBill As New C_Ledgers_Transaction
    With lldgrTransBill
      .Amount = pdAmount
      .Description = "To transaction register"
      .Memo = txtBill.Text
      .TransactionDate = dtpDate.Value
      .TransType = M_Enums.LedgerTransType.Withdraw
    End With
    lBill.AddTransaction(lldgrTransBill)

    ' Both changed ledgers are written back at their indexes so that one Save persists them
    ' together.
    lLedgers.Item(lCushionIndex) = lCushion
    lLedgers.Item(lBillIndex) = lBill

    lLedgers.Save()

    'Add the transaction to the Transaction Register
    Dim lTransaction_Registers As C_Transaction_Register_Entries
    Dim lEntry As C_Transaction_Register_Entry
    ' The first register entry adds the money coming from the bill and is marked cleared on the
    ' payment date. The second withdraws it as the payment itself with the user's memo and has no
    ' cleared date set.
    lEntry = New C_Transaction_Register_Entry
    lEntry.Amount = pdAmount
    lEntry.Description = "From " & txtBill.Text
    lEntry.EntryDate = dtpDate.Value
    lEntry.DateCleared = dtpDate.Value
    lEntry.TransType = M_Enums.LedgerTransType.Add
    lTransaction_Registers = New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
    lTransaction_Registers.Add(lEntry)
    lEntry = New C_Transaction_Register_Entry
    lEntry.Amount = pdAmount
    lEntry.Description = txtBill.Text
    lEntry.Memo = txtMemo.Text
    lEntry.EntryDate = dtpDate.Value
    lEntry.TransType = M_Enums.LedgerTransType.Withdraw
    lTransaction_Registers.Add(lEntry)
    lTransaction_Registers.Save()
    lEntry = Nothing

    'Create the Unscheduled Payment record
    Dim lPayment As C_Unscheduled_Payment = New C_Unscheduled_Payment
    With lPayment
      .Amount = pdAmount
      .OneOnlinePayment = True
      .DueDate = dtpDate.Value
      .DatePaid = dtpDate.Value
      ' The description falls back to the bill name when the memo is blank or only whitespace.
      If txtMemo.Text.Trim.Length > 0 Then
        .Description = txtMemo.Text
      Else
        .Description = txtBill.Text
      End If
    End With

    'Add the Unscheduled Payment to the Bill record
    Dim lBills As New C_Bills(M_Members.gtApp_Bills_Path)
    ' The bill is located with IndexOf here. The ledgers were located with IndexOfParent
    ' using the same key.
    Dim lBillsIndex As Integer = lBills.IndexOf(mtBillKey)
    Dim lBillRec As C_Bill = lBills.Item(lBillsIndex)
    lBillRec.AddUnscheduledPayment(lPayment)

    'Signal the Bill record for saving
    lBills.Item(lBillsIndex) = lBillRec
    lBills.Save()

    ' Memos are queued only after every store has saved, and clearing the flag keeps FormClosing
    ' from prompting again.
    Call AddAutoItems()
    mbDataChanged = False
    SavedOK = True

  End Function

End Class
