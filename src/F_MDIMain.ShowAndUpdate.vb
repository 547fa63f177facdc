' Keeps the main window's projection list view, slider panels and hub-account labels in step with
' the saved cash-plan data, and zips the data set on request. ShowCurrentPanel is the usual entry
' point: it rebuilds the projection through PopulateProjection, which ends by refreshing the
' ledger totals and the credit-card adjust reminder. After that it fills and brings forward the
' chosen panel. Shared form state such as moCurrentPanel, mbShowGroups and mbIgnoreClick decides
' what a rebuild shows. ZipDataSet may clear contact info from the bill and credit card files
' before backing up, and pairs that with ZipRestore on both its error and normal exits.
Option Explicit On

Imports System
Imports System.IO
Imports System.Globalization
Imports Microsoft.VisualBasic
Imports Ionic.Zip
Partial Public Class F_MDIMain
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Takes the spending money name from the local INI, falling back to strSPENDING_MONEY when that
   ''' setting is empty, and copies it into the shared gtSpendingMoneyName. PopulateProjection also
   ''' reads gtSpendingMoneyName for its group header, so this should run before a rebuild.
   ''' </summary>
   Friend Sub SetSpendingMoneyName()
      'Change the text "Spending Money" to what the user has designated as their spending money name.
      If M_Members.LocalINIValues.SpendingMoneyName.Length <= 0 Then
         M_Members.gtSpendingMoneyName = M_Members.strSPENDING_MONEY
      Else
         M_Members.gtSpendingMoneyName = M_Members.LocalINIValues.SpendingMoneyName
      End If

      ' Forces the first letter to upper case and the rest to lower case for the menu only, so a
      ' name of "FUN money" gives "Fun money Set Asides". The labels below keep the name exactly
      ' as stored.
      Dim stMenu As String = M_Members.gtSpendingMoneyName.Substring(0, 1).ToUpper + M_Members.gtSpendingMoneyName.Substring(1).ToLower + " Set Asides"
      Me.mnuProjection_Budget_Charts_SpendingMoney.Text = stMenu

      Me.lblHubAccount_SpendingMoney.Text = M_Members.gtSpendingMoneyName
      Me.lblAllowance_Title.Text = M_Members.gtSpendingMoneyName
      Me.mnuProjection_Sliders_Allowance.Text = M_Members.gtSpendingMoneyName
      Me.cmnuHelp_Spending_OpenSlider.Text = "Open " + M_Members.gtSpendingMoneyName + " slider"
      Me.btnHelp_Spending.Text = M_Members.gtSpendingMoneyName
   End Sub

   ''' <summary>
   ''' Each single-category case flips that category's Subtotal item and then sets its Expand item
   ''' to the opposite, so exactly one item of each pair stays checked. CheckAll and UncheckAll set
   ''' all five pairs at once.
   ''' </summary>
   Private Sub SetSubtotal(ByVal TheSubtotal As Subtotal, Optional ByVal RepopulateProjection As Boolean = True, Optional ByVal SaveSubtotals As Boolean = True)
      ' While mbIgnoreClick is set, the call changes nothing, so no menu state is saved and no
      ' rebuild happens.
      If mbIgnoreClick = True Then
         Exit Sub
      End If

      Select Case TheSubtotal
         Case Subtotal.Income
            Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked
            Me.mnuProjection_Spreadsheet_Expand_Income.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked
         Case Subtotal.Bills
            Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked
            Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked
         Case Subtotal.CreditCards
            Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
            Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
         Case Subtotal.SpecialFocus
            Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
            Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
         Case Subtotal.Savings
            Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked
            Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked
         Case Subtotal.CheckAll
            Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = True
            Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = True
            Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = True
            Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = True
            Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = True
            Me.mnuProjection_Spreadsheet_Expand_Income.Checked = False
            Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = False
            Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = False
            Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = False
            Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = False
         Case Subtotal.UncheckAll
            Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = False
            Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False
            Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = False
            Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = False
            Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = False
            Me.mnuProjection_Spreadsheet_Expand_Income.Checked = True
            Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = True
            Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = True
            Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = True
            Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = True
      End Select

      If SaveSubtotals = True Then
         SaveSubtotalSettings()
      End If

      If RepopulateProjection = True Then
         ' ShowCurrentPanel rebuilds through PopulateProjection, which has its own
         ' BeginUpdate/EndUpdate pair. This outer pair makes the list view put off redrawing until
         ' the outer EndUpdate.
         Me.lvwProjection_Projection.BeginUpdate()
         ShowCurrentPanel()
         Me.lvwProjection_Projection.EndUpdate()
      End If

   End Sub

   ''' <summary>
   ''' Resets the label to black first, then turns it to the warning colour. With Uncovered set, any
   ''' nonzero balance warns (5 or -5). Otherwise only a negative balance warns (-5, but not 5 or
   ''' 0).
   ''' </summary>
   Private Sub SetTotalColor(ByVal Balance As Decimal, ByVal LBox As Label, Optional ByVal Uncovered As Boolean = False)
      LBox.ForeColor = mrBlack
      Select Case Uncovered
         Case True
            If Balance <> 0 Then
               LBox.ForeColor = mrAmountWarningForecolor
            End If
         Case Else
            If Balance < 0 Then
               LBox.ForeColor = mrAmountWarningForecolor
            End If
      End Select
   End Sub

   ''' <summary>
   ''' Opens the contacts dialog at the contact selected in the combo box. The modal dialog is shown
   ''' between building a C_GreyOutForm and a C_ClearForm on this form, the same pattern the other
   ''' dialog helpers below follow.
   ''' </summary>
   Private Sub SetupContact()
      Dim Contacts_Form As New F_Contacts
      Contacts_Form.ListIndex = Me.cmbContacts_Contacts.SelectedIndex
      Dim frm As New C_GreyOutForm(Me)
      Contacts_Form.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)
   End Sub

   Private Sub ShowBillsInfo(ByVal BillKey As String)
      Dim BIForm As New F_Bill_Info()
      BIForm.BillKey = BillKey
      Dim frm As New C_GreyOutForm(Me)
      BIForm.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)
   End Sub

   Private Sub ShowCreditCardInfo(ByVal CreditCardKey As String)
      Dim CCIForm As New F_Credit_Card_Company_Info()
      CCIForm.CreditCardKey = CreditCardKey
      Dim frm As New C_GreyOutForm(Me)
      CCIForm.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)
   End Sub

   ''' <summary>
   ''' A zero OverridePanel means the stored moCurrentPanel is shown; any other value is shown
   ''' instead, without being written back to moCurrentPanel. OutgoCategoryKey is passed on only for
   ''' the Bills panel.
   ''' </summary>
   Friend Sub ShowCurrentPanel(Optional ByVal OverridePanel As ShownMainPanel = ShownMainPanel.Allowance, Optional ByVal OutgoCategoryKey As String = "", Optional ByVal BillKey As String = "")
      'BillKey is only used when showing Budget.
      Application.DoEvents()

      ' The projection is rebuilt on every call, whatever panel is chosen, and the sliders are
      ' hidden before one is possibly slid out again below.
      PopulateProjection()
      HideSliders()

      'Set the focus to the tool that is being displayed.
      Dim focusControl As New Control

      Dim CurrentPanel As ShownMainPanel
      If OverridePanel = 0 Then
         CurrentPanel = Me.moCurrentPanel
      Else
         CurrentPanel = OverridePanel
      End If

      ' Full-page panels are filled and brought to the front. Slider panels are filled and then
      ' widened by SlideOutSlider. Allowance and SpendingMoney share one panel.
      Select Case CurrentPanel
         Case ShownMainPanel.Projection
            Me.pnlLookAhead.BringToFront()

         Case ShownMainPanel.BalanceSheet
            PopulatePage_BalanceSheet()
            Me.pnlBalanceSheet.BringToFront()

         Case ShownMainPanel.Contacts
            PopulatePage_Contacts()
            Me.pnlContacts.BringToFront()

         Case ShownMainPanel.DTIRatio
            PopulatePage_DTIRatio()
            Me.pnlDTIRatio.BringToFront()

         Case ShownMainPanel.Tools
            PopulatePage_Calculators()
            focusControl = Me.lvwCalculators_Links

            Me.pnlCalculators.BringToFront()

         Case ShownMainPanel.Support
            Me.pnlSupport.BringToFront()

         Case ShownMainPanel.Bills
            PopulatePage_Bills(OutgoCategoryKey)
            SlideOutSlider(Me.pnlBills)

         Case ShownMainPanel.CreditCards
            PopulatePage_CreditCards()
            SlideOutSlider(Me.pnlCreditCards)

         Case ShownMainPanel.HubAccount
            PopulatePage_HubAccount()
            SlideOutSlider(Me.pnlCheckingAccount)

         Case ShownMainPanel.Income
            PopulatePage_Income()
            SlideOutSlider(Me.pnlIncome)

         Case ShownMainPanel.Allowance, ShownMainPanel.SpendingMoney
            PopulatePage_Allowance()
            SlideOutSlider(Me.pnlAllowance)

         Case ShownMainPanel.Saving
            PopulatePage_Saving()
            SlideOutSlider(Me.pnlSaving)

         Case ShownMainPanel.SpecialFocus
            PopulatePage_SpecialFocus()
            SlideOutSlider(Me.pnlSinkingFund)

      End Select

      ' Only the Tools case assigns a real control. Any exception from Focus is swallowed, so
      ' focusing can never stop the panel switch.
      Try
         focusControl.Focus()
      Catch ex As Exception
      End Try

   End Sub

   ''' <summary>
   ''' Records the data set name in shared state and puts it in the window title. The trimmed
   ''' checking account text is added in parentheses only when it is not blank, e.g. "… - Home (Main
   ''' checking)".
   ''' </summary>
   Friend Sub ShowDataSet(ByVal DSName As String, ByVal DSCheckingAccount As String)
      M_Members.gtCurrentDataSetName = DSName
      Dim stCheckingAccountText As String = DSCheckingAccount.Trim

      'Set Project Description label text and Window titlebar.
      Me.Text = "You Need A Cash Plan - " + DSName
      If stCheckingAccountText.Length > 0 Then
         Me.Text = Me.Text + " (" + stCheckingAccountText + ")"
      End If

   End Sub

   ''' <summary>
   ''' An empty menu is not shown at all. With addSeparator, a separator goes in after the first
   ''' item only when there are at least two items and position 1 is not already a separator, so
   ''' showing the same menu again does not stack separators.
   ''' </summary>
   Private Sub ShowHelpMenu(ByVal sender As Object, ByVal menu As ContextMenuStrip, Optional addSeparator As Boolean = True)
      If menu.Items.Count <= 0 Then
         Return
      End If

      If addSeparator = True Then
         If menu.Items.Count > 1 Then
            If Not TypeOf menu.Items(1) Is ToolStripSeparator Then
               Dim sep As New ToolStripSeparator
               menu.Items.Insert(1, sep)
            End If
         End If
      End If

      ' The projection list view takes focus before the menu pops up at the current mouse
      ' position.
      Me.lvwProjection_Projection.Focus()
      menu.Show(System.Windows.Forms.Cursor.Position)
   End Sub

   ''' <summary>
   ''' Opens the ledgers dialog, optionally at a row, and refreshes the hub-account ledger totals
   ''' afterwards, since balances may have changed in the dialog.
   ''' </summary>
   Private Sub ShowLedgers(Optional ByVal RowKey As String = "")
      Dim LForm As New F_Ledgers()
      LForm.RowKey = RowKey
      Dim frm As New C_GreyOutForm(Me)
      LForm.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)

      UpdateLedgerSummary()

   End Sub

   ''' <summary>
   ''' Sets the calendar to the date text in the given column of the first selected row, or to today
   ''' when nothing is selected. Convert.ToDateTime parses with the current culture and throws if
   ''' the cell text is not a date.
   ''' </summary>
   Private Sub ShowMonthlyDate(ByRef Calendar As MonthCalendar, ByRef TheListview As ListView, ByVal DateIndex As Integer)
      If TheListview.SelectedItems.Count > 0 Then
         Dim Dates As New C_DateMethods
         Calendar.SetDate(Convert.ToDateTime(TheListview.SelectedItems.Item(0).SubItems(DateIndex).Text))
      Else
         Calendar.SetDate(Now)
      End If

   End Sub

   ''' <summary>
   ''' The current panel is rebuilt only when the options dialog returns OK; cancelling leaves the
   ''' display as it was.
   ''' </summary>
   Private Sub ShowOptions()
      'Shows a dialog screen to set or clear any global user options to which you do not wish to change.
      Dim OptionsForm As New F_Options()
      Dim frm As New C_GreyOutForm(Me)
      If OptionsForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
         ShowCurrentPanel()
      End If
      Dim clear As New C_ClearForm(Me)
   End Sub

   Private Sub ShowPreviousCCStatements(ByVal CreditCardKey As String)
      Dim CCSForm As New F_Credit_Card_Statements()
      CCSForm.CreditCardKey = CreditCardKey
      Dim frm As New C_GreyOutForm(Me)
      CCSForm.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)
   End Sub

   ''' <summary>
   ''' Grows the panel from width 1 in steps of 10 up to miSidePanelWidth. The final width is the
   ''' last step reached, so a width of 305 ends at 301. A width below 1 leaves the panel's width
   ''' unchanged.
   ''' </summary>
   Private Sub SlideOutSlider(ByRef Slider As Panel)
      Dim Ctr As Integer = 0

      Slider.BringToFront()

      For Ctr = 1 To Me.miSidePanelWidth Step 10
         Slider.Width = Ctr
      Next
   End Sub

   ''' <summary>
   ''' Flips the grouping flag and relabels the menu so it offers the opposite action. The list view
   ''' itself changes only on the next PopulateProjection.
   ''' </summary>
   Private Sub SwitchShowHideGroups()
      mbShowGroups = Not mbShowGroups

      Select Case mbShowGroups
         Case True
            Me.mnuProjection_Spreadsheet_ShowGroups.Text = "Hide groups"
         Case False
            Me.mnuProjection_Spreadsheet_ShowGroups.Text = "Show groups"
      End Select

   End Sub

   ''' <summary>
   ''' When another page is current, moCurrentPanel is switched to Projection and the display
   ''' refreshed before OpenSlider runs. The slider therefore opens over the projection page.
   ''' </summary>
   Private Sub SwitchToSlider(ByVal TheSlider As M_Enums.ShownMainPanel)
      If Me.moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
         Me.moCurrentPanel = M_Enums.ShownMainPanel.Projection
         ShowCurrentPanel()
      End If

      OpenSlider(TheSlider)
      lvwProjection_Projection.Focus()
   End Sub

   ''' <summary>
   ''' Rebuilds right after the flip, because PopulateProjection copies mbShowGroups into the list
   ''' view's ShowGroups.
   ''' </summary>
   Private Sub ToggleShowGroups()
      SwitchShowHideGroups()
      ShowCurrentPanel()
   End Sub

   ''' <summary>
   ''' Works out, for each active card that is not amortized, how much of its balance and new
   ''' activity is not matched by its scheduled payments. Any nonzero result sets Changed, which
   ''' only controls the adjust reminder label.
   ''' </summary>
   Private Sub UpdateCreditCardBalance()
      Dim Cards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
      Dim Card As C_Credit_Card
      Dim LastStatement As C_Credit_Cards_Statement
      Dim Payments As Decimal
      Dim Balance As Decimal
      Dim Activity As C_Credit_Cards_New_Activity
      Dim ActivityAmount As Decimal

      Dim totActivity As Decimal = 0.0
      Dim totPayments As Decimal = 0.0
      Dim totBalance As Decimal = 0.0
      Dim totCharges As Decimal = 0.0
      Dim totPayCards As Decimal = 0.0
      Dim totRefundsNextStmt As Decimal = 0.0
      Dim Uncovered As Decimal
      Dim Changed As Boolean = False
      Dim Amount As Decimal

      For Each Card In Cards.Items
         If Card.Active = True AndAlso Card.Amortized = False Then
            Balance = 0.0
            Payments = 0.0

            Activity = Card.NewActivityAmount
            ActivityAmount = Card.ScheduledPaymentsAmount

            Dim charges As Decimal = Activity.NewCharges
            Dim refundsLastStmt As Decimal = Activity.RefundsLastStmt
            Dim refundsNextStmt As Decimal = Activity.RefundsNextStmt

            ' A paid last statement counts only its unpaid leftover as new charges. For example, a
            ' new balance of 500, 450 paid since closing and 20 of refunds leave 30 to add. Its
            ' refunds are zeroed so they are not subtracted a second time. An unpaid statement
            ' keeps its full balance and the payments made since closing.
            If Card.HasStatement = True Then
               LastStatement = Card.LastStatement
               If LastStatement.HasBeenPaid = True Then
                  Amount = LastStatement.NewBalance - Card.PaymentsMade(LastStatement.ClosingDate) - refundsLastStmt
                  If Amount > 0 Then
                     charges = charges + Amount
                  End If
                  refundsLastStmt = 0
               Else
                  Balance = LastStatement.NewBalance
                  Payments = Card.PaymentsMade(LastStatement.ClosingDate)
               End If
            End If

            ' Unpaid example: balance 500, payments 200, charges 100, no refunds, scheduled 400
            ' gives (500-0-200)+(100-0)-400 = 0, so no flag. With 350 scheduled it gives 50 and
            ' sets Changed.
            Uncovered = (Balance - refundsLastStmt - Payments) + (charges - refundsNextStmt) - ActivityAmount
            If Uncovered <> 0 Then
               totActivity = totActivity + Uncovered
               Changed = True
            End If

            totCharges = totCharges + Activity.NewCharges
            totPayCards = totPayCards + ActivityAmount
            totPayments = totPayments + Payments  'These are payments which have been paid but not yet billed.
            totBalance = totBalance + Balance
            totRefundsNextStmt = totRefundsNextStmt + Activity.RefundsNextStmt
         End If
      Next

      ' The reminder shows only when the user has it turned on and at least one card came out
      ' nonzero; otherwise it is hidden.
      Select Case M_Members.LocalINIValues.ShowAdjustReminder
         Case True
            If Changed = True Then
               Me.lblProjection_Adjust.Visible = True
            Else
               Me.lblProjection_Adjust.Visible = False
            End If
         Case Else
            Me.lblProjection_Adjust.Visible = False
      End Select

   End Sub

   ''' <summary>
   ''' Sums each ledger's current balance into one of six totals by ledger type; a ledger of any
   ''' other type adds to none of them. Each label gets the formatted total, and a negative total
   ''' shows in the warning colour.
   ''' </summary>
   Friend Sub UpdateLedgerSummary()
      Dim totCushion As Decimal = 0.0
      Dim totSpendingMoney As Decimal = 0.0
      Dim totBills As Decimal = 0.0
      Dim totCreditCards As Decimal = 0.0
      Dim totSpecialFocus As Decimal = 0.0
      Dim totSavings As Decimal = 0.0
      Dim totAll As Decimal = 0.0
      Dim Ledgers As New C_Ledgers(M_Members.gtApp_Ledgers_Path)
      For Each Ledger As C_Ledger In Ledgers.Items
         Select Case Ledger.TypeOfLedger
            Case M_Enums.LedgerType.Cushion
               totCushion = totCushion + Ledger.CurrentBalance
            Case M_Enums.LedgerType.SpendingMoney
               totSpendingMoney = totSpendingMoney + Ledger.CurrentBalance
            Case M_Enums.LedgerType.Bill
               totBills = totBills + Ledger.CurrentBalance
            Case M_Enums.LedgerType.CreditCard
               totCreditCards = totCreditCards + Ledger.CurrentBalance
            Case M_Enums.LedgerType.SpecialFocus
               totSpecialFocus = totSpecialFocus + Ledger.CurrentBalance
            Case M_Enums.LedgerType.Savings
               totSavings = totSavings + Ledger.CurrentBalance
         End Select
      Next

      Dim frmat As New C_StringMethods

      Me.lblHubAccount_CushionTotal.Text = frmat.MoneyFormat(totCushion, False, 2, False)
      Me.lblHubAccount_SpendingMoneyTotal.Text = frmat.MoneyFormat(totSpendingMoney, False, 2, False)
      Me.lblHubAccount_BillsTotal.Text = frmat.MoneyFormat(totBills, False, 2, False)
      Me.lblHubAccount_CreditCardsTotal.Text = frmat.MoneyFormat(totCreditCards, False, 2, False)
      Me.lblHubAccount_SpecialFocusTotal.Text = frmat.MoneyFormat(totSpecialFocus, False, 2, False)
      Me.lblHubAccount_SavingsTotal.Text = frmat.MoneyFormat(totSavings, False, 2, False)

      ' The grand total is the sum of the six category totals, so it always agrees with the labels
      ' above it.
      totAll = totCushion + totSpendingMoney + totBills + totCreditCards + totSpecialFocus + totSavings
      Me.lblHubAccount_LedgerBalancesTotal.Text = frmat.MoneyFormat(totAll, False, 2, False)


      SetTotalColor(totCushion, Me.lblHubAccount_CushionTotal)
      SetTotalColor(totSpendingMoney, Me.lblHubAccount_SpendingMoneyTotal)
      SetTotalColor(totBills, Me.lblHubAccount_BillsTotal)
      SetTotalColor(totCreditCards, Me.lblHubAccount_CreditCardsTotal)
      SetTotalColor(totSpecialFocus, Me.lblHubAccount_SpecialFocusTotal)
      SetTotalColor(totSavings, Me.lblHubAccount_SavingsTotal)
      SetTotalColor(totAll, Me.lblHubAccount_LedgerBalancesTotal)
   End Sub

   Private Sub WriteACheck()
      Dim WACForm As New F_Write_A_Check
      Dim frm As New C_GreyOutForm(Me)
      WACForm.ShowDialog(Me)
      Dim clear As New C_ClearForm(Me)
   End Sub

   ''' <summary>
   ''' Builds a zip of the current cash plan in a unique temp folder and lets the user save it. The
   ''' bill and credit card data files are put back from their ".copy" files whether the backup
   ''' fails, the save succeeds or the save is cancelled.
   ''' </summary>
   Private Sub ZipDataSet()
      Dim includeContacts As Boolean = False

      ' The contacts question is asked only for data set key "1"; for any other set, contacts are
      ' left out. Cancelling either prompt returns before any file is touched.
      If M_Members.GlobalINIValues.CurrentDataSetKey = "1" Then
         Dim sb As New C_StringBuilder

         sb.AppendString("The Primary Cash Plan is being zipped.")
         sb.AppendChars(vbCrLf, 1)
         sb.AppendChars(vbCrLf, 1)
         sb.AppendString("Include your Contacts?")

         Dim response As DialogResult = MessageBox.Show(sb.FullText, "Zip Cash Plan", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

         If response = DialogResult.Cancel Then
            Exit Sub
         ElseIf response = DialogResult.Yes Then
            includeContacts = True
         End If
      End If

      Dim removeContactInfo As Boolean = True

      Dim response2 As DialogResult = MessageBox.Show("Delete all bill and credit card Contact Info from the zipped cash plan?", "Zip Cash Plan", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

      If response2 = DialogResult.Cancel Then
         Exit Sub
      End If

      If response2 = DialogResult.No Then
         removeContactInfo = False
      End If

      Dim billsFileCopy As String = M_Members.gtApp_Bills_Path + ".copy"
      Dim creditcardsFileCopy As String = M_Members.gtApp_Credit_Card_Path + ".copy"

      ' The ".copy" paths are handed to C_Clear_Contact_Info, and ZipRestore later uses them to
      ' replace the live bill and credit card files.
      If removeContactInfo = True Then
         Dim cci As New C_Clear_Contact_Info
         cci.ClearTheInfo(billsFileCopy, creditcardsFileCopy)
      End If

      Dim x As New C_FormMethods
      x.TurnOnHourglass()

      ' Get the temp path for this user.
      Dim stPath As String = System.IO.Path.GetTempPath() + "IC_Backup_"

      ' Create a directory for the backup files.
      Dim stKey As New C_Key
      Dim stDirUnique As String = String.Empty

      ' Tries "IC_Backup_" plus the key under the user's temp path, and increments the key until
      ' it finds a folder name that does not exist yet. Only then is the folder created, so an
      ' earlier backup folder is never reused.
      Do
         stDirUnique = stPath + stKey.Key

         If System.IO.Directory.Exists(stDirUnique) = False Then
            System.IO.Directory.CreateDirectory(stDirUnique)
            Exit Do
         End If

         stKey.IncrementKey()
      Loop

      stKey = Nothing

      ' Back up each of the INI files, and store them in the directory.
      Dim bu As New C_Backup_Data_Set(M_Members.gtApp_Data_Folder, stDirUnique, removeContactInfo, includeContacts)

      ' On a backup error the temp folder and all its contents are removed, the live files are
      ' restored when contact info was cleared, and an error is shown. The method then returns
      ' without offering a save.
      If bu.AnError = True Then
         System.IO.Directory.Delete(stDirUnique, True)

         ' It is possible that we are in a situation where we are zipping, and either contacts or credit card companies
         '  are not to be included in the zip. In which case... if we had an error while backing up and we did not use
         '  the ...copy file... then we need to restore from the ...copy to the ...dat file.
         If removeContactInfo = True Then
            ZipRestore(billsFileCopy, creditcardsFileCopy)
         End If

         Dim de As New C_DisplayError("Unable to create a temporary backup of the cash plan: " + bu.ErrorMsg, "Error", False)
         Return
      End If

      Dim zfile As New ZipFile()

      ' Add each backup file to the zip file.
      Dim dInfo As New DirectoryInfo(stDirUnique)
      ' Only the .gz files in the temp folder go into the zip, each at the archive root.
      For Each fInfo As FileInfo In dInfo.GetFiles("*.gz")
         zfile.AddFile(fInfo.FullName, "")
      Next

      'Save the zip file.
      Dim stZipFileName As String = M_Members.gtCurrentDataSetName + " Cash Plan"

      If lblStaticStatus.Text.Length > 0 Then
         stZipFileName = stZipFileName + " - " + lblStaticStatus.Text
      End If

      stZipFileName = stZipFileName + " Backup"
      stZipFileName = stZipFileName.Replace(" ", "_")
      stZipFileName = stZipFileName + ".zip"

      x.TurnOnArrow()

      Dim sfd As SaveFileDialog = New SaveFileDialog()
      sfd.AddExtension = True
      sfd.CheckFileExists = False
      sfd.CheckPathExists = True
      sfd.Filter = "Compressed file (*.zip)|*.zip"
      sfd.FilterIndex = 0
      sfd.FileName = stZipFileName
      sfd.OverwritePrompt = True
      sfd.RestoreDirectory = True
      sfd.ShowHelp = False
      sfd.SupportMultiDottedExtensions = True
      sfd.Title = "Save Zipped Cash Plan"
      sfd.ValidateNames = True
      ' The Finally block runs whether the user saves or cancels. It removes the temp folder and
      ' restores the live files, so cleanup does not depend on the dialog result.
      Try
         If sfd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            zfile.Save(sfd.FileName)
         End If
      Finally
         sfd = Nothing

         zfile = Nothing

         Try
            System.IO.File.Delete(stZipFileName)
         Catch ex As System.Exception
         End Try

         ' Remove the temp directory and all of its contents.
         System.IO.Directory.Delete(stDirUnique, True)

         If removeContactInfo = True Then
            ZipRestore(billsFileCopy, creditcardsFileCopy)
         End If
      End Try

   End Sub

   ''' <summary>
   ''' Each file is restored only when its ".copy" exists: the live file is deleted, replaced by the
   ''' copy, and the copy is then deleted. A missing copy leaves the matching live file untouched.
   ''' </summary>
   Private Sub ZipRestore(ByVal billsFileCopy As String, ByVal creditcardsFileCopy As String)
      '*****************************************************************************************************************************************
      ' If we are in a situation where we are zipping, and either contacts or credit card companies have had their contact information removed
      '   before zipping, then we need to call this routine to restore the information.
      '*****************************************************************************************************************************************

      If System.IO.File.Exists(billsFileCopy) Then
         System.IO.File.Delete(M_Members.gtApp_Bills_Path)
         System.IO.File.Copy(billsFileCopy, M_Members.gtApp_Bills_Path)
         System.IO.File.Delete(billsFileCopy)
      End If

      If System.IO.File.Exists(creditcardsFileCopy) Then
         System.IO.File.Delete(M_Members.gtApp_Credit_Card_Path)
         System.IO.File.Copy(creditcardsFileCopy, M_Members.gtApp_Credit_Card_Path)
         System.IO.File.Delete(creditcardsFileCopy)
      End If

   End Sub

   ''' <summary>
   ''' Clears and rebuilds the whole projection list view: columns from the projection dates, one
   ''' group per ProjectionGroup value, then row sections added in a fixed order. It ends by
   ''' refreshing the ledger summary and the credit-card reminder.
   ''' </summary>
   Friend Sub PopulateProjection()

      Dim TopItem As ListViewItem = Nothing
      Dim TopItemIndex As Integer = 0

      ' With groups off, the row at the top-left is remembered so the scroll position can be
      ' restored after the rebuild. The saved index is two past that row's index.
      If Me.mbShowGroups = False Then
         TopItem = Me.lvwProjection_Projection.HitTest(0, 0).Item
         If TopItem IsNot Nothing Then
            TopItemIndex = (TopItem.Index) + 2
         End If
      End If

      Dim frmat As New C_StringMethods

      ' mtZeroValue is what the row builders show for zero amounts: a formatted zero when
      ' ShowZeros is on, otherwise a single space.
      If M_Members.LocalINIValues.ShowZeros = True Then
         mtZeroValue = frmat.MoneyFormat(0.0, True, 2, False)
      Else
         mtZeroValue = " "
      End If

      Dim intDescriptionColumnWidth As Integer
      ' The description column width is read before the columns are cleared, so a width the user
      ' dragged survives the rebuild. The INI width is used only when there are no columns yet.
      If Me.lvwProjection_Projection.Columns.Count >= 1 Then
         intDescriptionColumnWidth = Me.lvwProjection_Projection.Columns(0).Width
      Else
         intDescriptionColumnWidth = M_Members.LocalINIValues.DescriptionColWidth
      End If

      Dim x As New C_FormMethods
      x.TurnOnHourglass()

      Me.lvwProjection_Projection.BeginUpdate()

      Me.lvwProjection_Projection.Items.Clear()
      Me.lvwProjection_Projection.Columns.Clear()
      Me.lvwProjection_Projection.ShowGroups = Me.mbShowGroups
      Me.lvwProjection_Projection.GridLines = M_Members.LocalINIValues.ShowGridlines
      AddProjectionColumn(" ", intDescriptionColumnWidth, HorizontalAlignment.Left)

      'Get the most recent payments file date.
      Dim PaymentFiles As New C_Payment_Files()
      Me.moPaymentFilePaths = PaymentFiles.FilePaths

      ' The projection starts at the current date, unless payment files exist. In that case it
      ' starts one day after the last date in FileDates.
      M_Members.goProjectionBaseDate.BaseDate = M_Members.goCurrentDate.BaseDate
      If PaymentFiles.FileDates.Count > 0 Then
         M_Members.goProjectionBaseDate.BaseDate = PaymentFiles.FileDates.Item(PaymentFiles.FileDates.Count() - 1)
         M_Members.goProjectionBaseDate.AddDays(1)
      End If
      PaymentFiles = Nothing

      Dim proj As New C_Calculate_Projection_Dates(M_Members.LocalINIValues.ProjectionMonths)
      Me.moProjectionDates = proj.ProjectionDates
      proj = Nothing

      ' Start with the first projection column, which (at this point) should be the start of the next month.
      For Ctr As Integer = 1 To Me.moProjectionDates.UBound - 2
         AddProjectionColumn(Me.moProjectionDates.Item(Ctr, False), 80, HorizontalAlignment.Right)
      Next

      'These columns do not contain the top row that has the name of the month.
      miNumericColumns = Me.lvwProjection_Projection.Columns.Count - 2
      ReDim mtEntries(miNumericColumns)
      ReDim mcOnHand(miNumericColumns)
      ReDim mcLedgers(miNumericColumns)
      ReDim mcIncomeColumnTotals(miNumericColumns)
      ReDim mcSpendingMoneyTotals(miNumericColumns)
      ReDim mcPaymentColumnTotals(miNumericColumns)
      ReDim mcCreditCardColumnTotals(miNumericColumns)
      ReDim mcSpecialFocusTotals(miNumericColumns)
      ReDim mcSavingsTotals(miNumericColumns)
      ReDim mcCreditCardPaymentTotals(miNumericColumns)
      ReDim mcSubtotals(miNumericColumns)

      ' Running totals and balance lists start from zero on every rebuild, so row totals never
      ' carry over from the previous display.
      mcAvailableTotal = 0.0
      mcBillTotal = 0.0
      mcCreditCardTotal = 0.0
      mcRemainingTotal = 0.0
      mcSavingsTotal = 0.0
      mcSpecialFocusTotal = 0.0
      mcSpendingMoneyTotal = 0.0
      moBill_And_CC_Balances = New List(Of C_Bill_And_CC_Balances)
      moCharged_Payments = New List(Of C_Bill_And_CC_Balances)

      lvwProjection_Projection.Groups.Clear()

      'Put the Projection Groups in the Projection listview.
      Dim projGroupNo() As Integer = System.Enum.GetValues(GetType(M_Enums.ProjectionGroup))
      Dim projGroupNames() As String = System.Enum.GetNames(GetType(M_Enums.ProjectionGroup))
      Dim lvwGp As ListViewGroup
      ' Each group's Name is the enum value as text and its header the split enum name. The
      ' spending money group uses the user's own name.
      For loop2 As Integer = 0 To projGroupNo.GetUpperBound(0)
         lvwGp = New ListViewGroup()
         Dim stGroupName As String = frmat.SplitEnumName(projGroupNames(loop2), False)
         If stGroupName = M_Members.strSPENDING_MONEY Then
            stGroupName = M_Members.gtSpendingMoneyName
         End If
         lvwGp.Header = (">>>  " + stGroupName + "  ")
         lvwGp.Name = projGroupNo(loop2).ToString()
         lvwProjection_Projection.Groups.Add(lvwGp)
      Next
      lvwGp = Nothing

      Dim Years(0) As Integer
      Years(0) = moProjectionDates.Year(0)
      If Years(0) <> moProjectionDates.Year(moProjectionDates.UBound()) Then
         ReDim Preserve Years(1)
         Years(1) = moProjectionDates.Year(moProjectionDates.UBound())
      End If

      Dim buildPath As New C_BuildPaths()

      ' The payments object is loaded for the first projection date and kept only until
      ' AddProjectionOutgo has run. Any row builder that uses moPayments must come before it is
      ' released.
      moPayments = New C_Payments(buildPath.BuildPaymentsPath(Me.moProjectionDates.Item(1, False).ToShortDateString()))

      AddProjectionIncome()
      AddProjectionSpendingMoney()

      ' The ledgers are loaded only for the bill and credit card rows and released straight after
      ' them.
      Me.moLedgers = New C_Ledgers(M_Members.gtApp_Ledgers_Path)
      AddProjectionBills()
      AddProjectionCreditCards()
      Me.moLedgers = Nothing

      AddProjectionSpecialFocus()
      AddProjectionSavings()

      ' The order here matters: outgo, remaining, on-hand, card payment and row totals come after
      ' the category rows, then the ledger summary and card reminder are refreshed.
      AddProjectionOutgo()
      Me.moPayments = Nothing
      AddProjectionRemaining()
      AddProjectionOnHand()
      AddCreditCardPaymentsRow()
      AddRowTotals()
      UpdateLedgerSummary()

      UpdateCreditCardBalance()

      Me.lvwProjection_Projection.EndUpdate()

      ' Restoring the top row is skipped silently when the saved index no longer exists after the
      ' rebuild.
      Try
         If TopItem IsNot Nothing Then
            Me.lvwProjection_Projection.TopItem = lvwProjection_Projection.Items(TopItemIndex)
         End If
      Catch exc As Exception
      End Try

      Dim listMethods As New C_ListviewMethods
      listMethods.ClearFocus(lvwProjection_Projection)
      Me.moTempListview = Nothing

      Me.lvwProjection_Projection.Focus()
      x.TurnOnArrow()

   End Sub

End Class
