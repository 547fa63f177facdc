' Handles the main form's events for the projection grid's row and group context menus (income,
' bills, credit cards, special focus, savings), for the hub account, incomes and allowance slider
' controls, and for the bills category button. Most handlers read the clicked row's key through
' RowKey() or the fields moIncome, moBill and moSaving, pass it to a dialog, and show that dialog
' modally between a C_GreyOutForm and a C_ClearForm. After a change they rebuild the grid with
' ShowCurrentPanel. The Opening and DropDownOpening handlers set menu-item state that the later
' Click handlers rely on: the link-to-saving captions pick the action, and a submenu Tag carries
' the next payment's sort date.
Imports System.ComponentModel
Imports Ionic.Zip
Imports System.Windows.Forms.DataVisualization

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the amount-changes dialog for the current income, passing its key and income type so
    ''' the dialog works on that one item.
    ''' </summary>
    Private Sub cmnuLA_Income_FutureAmountChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_FutureAmountChanges.Click

        Dim oAmountChanges As New F_Amount_Changes

        oAmountChanges.ItemType = M_Enums.ProjectionItemType.Income
        oAmountChanges.ItemKey = moIncome.Key
        oAmountChanges.TypeOfIncome = moIncome.TypeOfIncome

        ' The C_GreyOutForm and C_ClearForm objects are never read again, so only their
        ' constructors matter. Creating one just before ShowDialog and the other just after
        ' brackets the modal dialog, and every dialog handler in this class keeps that order.
        Dim oGreyOut As New C_GreyOutForm(Me)
        oAmountChanges.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        ' The Allowance panel is rebuilt even when the dialog saved nothing, unlike the bill and
        ' savings versions, which first check ChangesMade.
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Opens the weekly schedule editor for the current income, labelled with its name and status.
    ''' </summary>
    Private Sub cmnuLA_Income_WeeklyScheduleChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_WeeklyScheduleChanges.Click

        Dim weeklySchedule As New F_WeeklySchedule With {
            .IncomeKey = moIncome.Key,
            .IncomeName = moIncome.GetNameWithStatus()
        }

        Dim oGreyOut As New C_GreyOutForm(Me)
        weeklySchedule.ShowDialog(Me)
        ' The grid is rebuilt only when the dialog reports changes, and this happens before the
        ' grey-out is cleared.
        If weeklySchedule.ChangesMade Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Every group subtotal item in this class calls SetSubtotal with the same two True flags and
    ''' changes only the group.
    ''' </summary>
    Private Sub cmnuLA_Income_SubtotalGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_SubtotalGroup.Click

        SetSubtotal(Subtotal.Income, True, True)

    End Sub

    ''' <summary>
    ''' The preview is keyed by RowKey() rather than moIncome.Key, and ShowDialog is called without
    ''' an owner.
    ''' </summary>
    Private Sub cmnuLA_Income_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_Preview.Click

        Dim oPreview = New F_Preview()
        oPreview.Key = RowKey()
        oPreview.TypeOfPreview = F_Preview.PreviewType.Income

        Dim oGreyOut As New C_GreyOutForm(Me)
        oPreview.ShowDialog()
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Passes False as the second argument; the incomes list's right-click path calls EditIncome
    ''' with True.
    ''' </summary>
    Private Sub cmnuLA_Income_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Income_Edit.Click

        EditIncome(RowKey(), False)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Before the bill row menu is shown, enables or disables its items from the current bill's
    ''' pattern and ledger link.
    ''' </summary>
    Private Sub cmnuLA_Bills_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuLA_Bills.Opening

        HideSliders()

        ' Next-payment, amount-change and miscellaneous-payment actions need a scheduled pattern,
        ' so Unpredictable and None disable all three.
        If moBill.TypeOfPattern <> M_Enums.PatternType.Unpredictable AndAlso
           moBill.TypeOfPattern <> M_Enums.PatternType.None Then
            cmnuLA_Bills_ChangeNextPayment.Enabled = True
            cmnuLA_Bills_FutureAmountChanges.Enabled = True
            cmnuLA_Bills_MiscPayments.Enabled = True
        Else
            cmnuLA_Bills_ChangeNextPayment.Enabled = False
            cmnuLA_Bills_FutureAmountChanges.Enabled = False
            cmnuLA_Bills_MiscPayments.Enabled = False
        End If
        ' The link item starts disabled and is enabled only in the branches below that also set
        ' its caption.
        cmnuLA_Bills_LinkToSaving.Enabled = False

        If moBill.IsLinkedToALedger Then
            cmnuLA_Bills_LinkToSaving.Text = mtRemoveLinkToSaving
            cmnuLA_Bills_LinkToSaving.Enabled = True
        Else
            ' A bill paid by credit card, either kind, returns with the link item disabled and its
            ' caption left from the last opening.
            If moBill.HowIsPaid = M_Enums.HowPaid.AutomaticCreditCard OrElse moBill.HowIsPaid = M_Enums.HowPaid.CreditCard Then
                Return
            Else
                cmnuLA_Bills_LinkToSaving.Text = mtLinkToSaving
                cmnuLA_Bills_LinkToSaving.Enabled = True
            End If
        End If

    End Sub

    Private Sub cmnuLA_Bills_Ledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_Ledger.Click

        ShowLedgers(RowKey())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' The caption set in cmnuLA_Bills_Opening decides the action. A caption matching neither
    ''' constant skips both calls but still rebuilds the grid.
    ''' </summary>
    Private Sub cmnuLA_Bills_LinkToSaving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_LinkToSaving.Click

        Select Case cmnuLA_Bills_LinkToSaving.Text

            Case mtLinkToSaving

                AddBillLinkToSaving(moBill.Name, moBill.Key)
            Case mtRemoveLinkToSaving

                RemoveBillLinkToSaving(moBill.Key)

        End Select
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLA_Bills_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_Preview.Click

        Dim oPreview As New F_Preview

        oPreview.Key = RowKey()
        oPreview.TypeOfPreview = F_Preview.PreviewType.Bill

        Dim oGreyOut As New C_GreyOutForm(Me)
        oPreview.ShowDialog()
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuBills_Info_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_Info.Click

        ShowBillsInfo(moBill.Key)

    End Sub

    ''' <summary>
    ''' Opens payment history filtered to this bill's key.
    ''' </summary>
    Private Sub cmnuBills_PaymentHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_PaymentHistory.Click

        Dim tsBillKey As String = moBill.Key
        Dim oHistory As New F_History_Payments

        oHistory.BillKey = tsBillKey

        Dim oGreyOut As New C_GreyOutForm(Me)
        oHistory.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Before the next-payment submenu opens, finds the bill's first projected payment over 12
    ''' months and enables exactly one of New or Edit for it. The choice depends on the Boolean the
    ''' bill's default property returns for that payment date.
    ''' </summary>
    Private Sub cmnuBills_ChangeNextPayment_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_ChangeNextPayment.DropDownOpening

        Dim bIsAutomatic As Boolean = True
        Dim ProjectionDates As C_Projection_Dates
        Dim ProjectionPayments As C_Projection_Payments
        Dim AdjustedPayments As C_Projection_Payments
        Dim oPayment As C_Projection_Payment

        ' The projection is always built for 12 months, whatever the spreadsheet month setting.
        ProjectionDates = New C_Calculate_Projection_Dates(12).ProjectionDates
        ProjectionPayments = New C_Get_Projection_Payments(moBill, ProjectionDates, False).ProjectionPayments

        If moBill.TypeOfPattern <> M_Enums.PatternType.Unpredictable AndAlso
           moBill.TypeOfPattern <> M_Enums.PatternType.None Then

            AdjustedPayments = ProjectionPayments
            ' Adjustments are applied only when there is at least one payment and the bill has
            ' amount changes; otherwise the unadjusted list is used as it is.
            If AdjustedPayments.Count > 0 AndAlso moBill.AmountChangeCount > 0 Then

                AdjustedPayments = New C_Apply_Bill_Adjustments(moBill, AdjustedPayments, ProjectionDates).ProjectionPayments

            End If

            If AdjustedPayments.Items.Count > 0 Then

                oPayment = AdjustedPayments.Item(0)

                ' The bill's default indexed property takes the payment date and returns a Boolean
                ' that is compared with True. When it is True the Edit item is enabled; otherwise
                ' New is enabled.
                If moBill(oPayment.PaymentDate) = bIsAutomatic Then

                    cmnuLA_Bills_ChangeNextPayment_New.Enabled = False
                    cmnuLA_Bills_ChangeNextPayment_Edit.Enabled = True
                    ' The Tag stores the sort date, and the New handler later turns it back into a
                    ' date with C_DateMethods.BuildDate.
                    cmnuLA_Bills_ChangeNextPayment_Edit.Tag = oPayment.PaymentSortDate

                Else

                    cmnuLA_Bills_ChangeNextPayment_New.Enabled = True
                    cmnuLA_Bills_ChangeNextPayment_New.Tag = oPayment.PaymentSortDate
                    cmnuLA_Bills_ChangeNextPayment_Edit.Enabled = False

                End If

            End If

        End If

        ' The parent item is recalculated from the unadjusted payment list, so it stays enabled
        ' only for a scheduled pattern with at least one projected payment.
        cmnuLA_Bills_ChangeNextPayment.Enabled = False

        With moBill

            If .TypeOfPattern <> M_Enums.PatternType.Unpredictable AndAlso
               .TypeOfPattern <> M_Enums.PatternType.None Then

                If ProjectionPayments.Items.Count > 0 Then

                    cmnuLA_Bills_ChangeNextPayment.Enabled = True

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Prefills a one-time change to the bill's next payment and opens it as a new event. The
    ''' selected grid row gives the amount, and the New item's Tag gives the date.
    ''' </summary>
    Private Sub cmnuBills_ChangeNextPayment_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_ChangeNextPayment_New.Click

        Dim oItem As ListViewItem
        Dim iColumn As Integer
        Dim cDateMethods As C_DateMethods
        Dim sPaymentDate As String = String.Empty
        Dim sAmount As String = String.Empty
        Dim sMessage As String
        Dim NextPayment As F_Bill_Next_Payment

        oItem = lvwProjection_Projection.SelectedItems(0)
        cDateMethods = New C_DateMethods

        'Find the next scheduled payment for the bill
        '--------------------------------------------
        For iColumn = 1 To oItem.SubItems.Count - 1

            ' Scans the row's value columns from index 1 and stops at the first non-blank cell.
            ' For cells "", " ", "45.00" the loop stops at column 3 and takes "45.00" as the
            ' amount.
            If oItem.SubItems(iColumn).Text.Trim.Length > 0 Then

                ' The date comes from the Tag set in the DropDownOpening handler, not from the
                ' column header of the matching cell.
                sPaymentDate = cDateMethods.BuildDate(cmnuLA_Bills_ChangeNextPayment_New.Tag)
                sAmount = oItem.SubItems(iColumn).Text
                Exit For

            End If

        Next iColumn

        'If a next payment does not exist then notify of that fact and exit this sub
        '---------------------------------------------------------------------------
        If sPaymentDate.Length <= 0 Then

            ' An empty date means every value cell in the row was blank.
            sMessage = "A next payment was not found. "

            ' A setting below 12 months can hide the payment from the row while the submenu still
            ' found one in its 12-month projection, so the message suggests widening the
            ' spreadsheet.
            If M_Members.LocalINIValues.ProjectionMonths < 12 Then

                sMessage = sMessage & "Change the Spreadsheet Months to 12 and try again."

            Else

                sMessage = sMessage & "Maybe add a miscellaneous payment?"

            End If
            MessageBox.Show(sMessage, "Next Payment", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        NextPayment = New F_Bill_Next_Payment
        NextPayment.Key = moBill.Key
        NextPayment.txtBill.Text = moBill.Name
        NextPayment.txtDate.Text = sPaymentDate
        NextPayment.txtAmount.Text = sAmount
        ' In NewEvent mode PaymentDate is left empty. The date shown to the user is in txtDate.
        NextPayment.PaymentDate = ""
        NextPayment.Mode = M_Enums.EventMode.NewEvent

        Dim oGreyOut As New C_GreyOutForm(Me)
        ' The grid is rebuilt only when the dialog closes with OK.
        If NextPayment.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Serves both the Edit next-payment item and the Future Amount Changes item, so editing a next
    ''' payment opens the same amount-changes list for the bill.
    ''' </summary>
    Private Sub cmnuBills_FutureAmountChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_ChangeNextPayment_Edit.Click, cmnuLA_Bills_FutureAmountChanges.Click

        Dim oAmountChanges As New F_Amount_Changes

        oAmountChanges.ItemType = M_Enums.ProjectionItemType.Bill
        oAmountChanges.ItemKey = moBill.Key

        Dim oGreyOut As New C_GreyOutForm(Me)
        oAmountChanges.ShowDialog(Me)
        If oAmountChanges.ChangesMade Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Opens the one-time online payment dialog for the bill without an owner and rebuilds the grid
    ''' only on OK.
    ''' </summary>
    Private Sub cmnuBills_MakeOneOnlinePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_MakeOneOnlinePayment.Click

        Dim tsBillKey As String = moBill.Key
        Dim dlgOnePayment As F_Bill_One_Online_Payment

        dlgOnePayment = New F_Bill_One_Online_Payment
        dlgOnePayment.BillKey = tsBillKey

        Dim oGreyOut As New C_GreyOutForm(Me)

        If dlgOnePayment.ShowDialog() = DialogResult.OK Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If

        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Opens the bill's miscellaneous payments. The grid is rebuilt only when ChangesMade is set.
    ''' </summary>
    Private Sub cmnuBills_MiscPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_MiscPayments.Click

        Dim tsBillKey As String = moBill.Key
        Dim dlgMiscPayments As New F_Bill_Misc_Payments

        dlgMiscPayments.BillKey = tsBillKey

        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgMiscPayments.ShowDialog(Me)
        If dlgMiscPayments.ChangesMade Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLAGrp_Bills_Subtotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLAGrp_Bills_Subtotal.Click

        SetSubtotal(Subtotal.Bills, True, True)

    End Sub

    Private Sub cmnuLA_Bills_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Bills_Edit.Click

        EditBill(RowKey(), False, "")

    End Sub

    ''' <summary>
    ''' Before the credit card menu is shown, enables Bills Paid from the bills store and sets the
    ''' link caption from the card's ledger link.
    ''' </summary>
    Private Sub cmnuLA_CreditCards_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuLA_CreditCards.Opening

        Const Yes_Is_Linked = True
        Dim IsLinkedToALedger As Boolean
        Dim CardIsLinkedToALedger As Boolean
        Dim AllBillsInitialized As Boolean
        Dim oAllBills As C_Bills

        HideSliders()

        oAllBills = New C_Bills(M_Members.gtApp_Bills_Path)
        ' The default property of the freshly loaded C_Bills takes the card key and returns a
        ' Boolean that drives the Bills Paid item.
        AllBillsInitialized = oAllBills(RowKey())
        If AllBillsInitialized Then

            cmnuLA_CCs_BillsPaid.Enabled = True

        Else

            cmnuLA_CCs_BillsPaid.Enabled = False

        End If

        ' The card collection is read again from its path on every opening, so the caption follows
        ' the stored state rather than a cached object.
        With New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)

            IsLinkedToALedger = .ItemByKey(RowKey()).IsLinkedToALedger

        End With 'oCreditCard

        ' Comparing with the constant True gives the same value as IsLinkedToALedger itself.
        CardIsLinkedToALedger = (IsLinkedToALedger = Yes_Is_Linked)

        If CardIsLinkedToALedger Then

            cmnuLA_CCs_LinkToSaving.Text = mtRemoveLinkToSaving

        Else

            cmnuLA_CCs_LinkToSaving.Text = mtLinkToSaving

        End If

    End Sub

    ''' <summary>
    ''' After each dialog-style action, focus goes back to the projection grid.
    ''' </summary>
    Private Sub cmnuLA_CCs_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Info.Click

        ShowCreditCardInfo(RowKey())
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub cmnuLA_CCs_CardsInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_CardsInfo.Click

        Dim dlgCC_Cards_Info As F_Credit_Card_Cards_Info

        dlgCC_Cards_Info = New F_Credit_Card_Cards_Info
        dlgCC_Cards_Info.CreditCardKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgCC_Cards_Info.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_CCs_Ledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Ledger.Click

        ShowLedgers(RowKey())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLA_CCs_PaymentHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_PaymentHistory.Click

        Dim oHistory As New F_History_Payments

        oHistory.CreditCardKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        oHistory.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_CCs_ListStmtDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_ListStmtDates.Click

        ShowPreviousCCStatements(RowKey())
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub cmnuLA_CCs_BillsPaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_BillsPaid.Click

        Dim oCreditCardBillsPaid As New F_List

        oCreditCardBillsPaid.TypeOfList = F_List.ListType.BillsPaidWithCreditCard
        oCreditCardBillsPaid.CreditCardKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        oCreditCardBillsPaid.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_CCs_Edit_CreditCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Edit_CreditCard.Click

        Dim entry As New F_Credit_Card

        entry.Mode = M_Enums.EventMode.EditEvent
        entry.CreditCardKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        If entry.ShowDialog = DialogResult.OK Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Guarded by a selected row. The caption set at menu opening picks between adding and removing
    ''' the link, as in the bill version.
    ''' </summary>
    Private Sub cmnuLA_CCs_LinkToSaving_Click(sender As Object, e As EventArgs) Handles cmnuLA_CCs_LinkToSaving.Click

        Dim sKey As String

        If lvwProjection_Projection.SelectedItems.Count > 0 Then

            sKey = RowKey()

            Select Case cmnuLA_CCs_LinkToSaving.Text

                Case mtLinkToSaving

                    ' The first sub-item, the row's name column, is passed as the card's display
                    ' name.
                    AddCreditCardLinkToSaving(lvwProjection_Projection.SelectedItems.Item(0).SubItems(0).Text, sKey)

                Case mtRemoveLinkToSaving

                    RemoveCreditCardLinkToSaving(sKey)

            End Select

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
    End Sub

    ''' <summary>
    ''' Opens the transaction-file mapper for the selected card, with the source labelled from the
    ''' row name. A row named " Main " becomes "Main credit card transactions".
    ''' </summary>
    Private Sub cmnuLA_CCs_MapTranFile_Click(sender As Object, e As EventArgs) Handles cmnuLA_CCs_MapTranFile.Click

        If lvwProjection_Projection.SelectedItems.Count > 0 Then

            Dim dlgMap As New F_Map_Transaction_File()
            dlgMap.txtFileSource.Text = lvwProjection_Projection.SelectedItems(0).SubItems(0).Text.Trim & " credit card transactions"
            ' The card key is read straight from the row's Tag, which is what RowKey() is used for
            ' elsewhere.
            dlgMap.CreditCardKey = lvwProjection_Projection.SelectedItems(0).Tag.ToString
            dlgMap.MapType = M_Enums.MapType.CreditCard
            Dim oGreyOut As New C_GreyOutForm(Me)
            dlgMap.ShowDialog(Me)
            ' The grid is rebuilt after every mapping dialog, before the grey-out is cleared.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            Dim oClearForm As New C_ClearForm(Me)

        End If
    End Sub

    ''' <summary>
    ''' Opens the card activity editor. A card marked new first goes through the has-statement
    ''' dialog, and afterwards the grid, any open reconcile window and the card balance are
    ''' refreshed.
    ''' </summary>
    Private Sub cmnuLA_CCs_Edit_Activity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Edit_Activity.Click

        Dim cc As C_Credit_Card
        Dim bIsNew As Boolean
        Dim sCreditCardName As String
        Dim sKey As String
        Dim sCardKey As String
        Dim hasStatement As F_Credit_Card_Has_Statement
        Dim transaction As F_Credit_Card_Activity

        sKey = RowKey()
        With New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)

            cc = .ItemByKey(sKey)

        End With 'creditCards
        ' The flag, display name and key are copied out so the card object is not read again.
        bIsNew = cc.NewCard
        sCreditCardName = cc.GetCardNameWithStatus
        sCardKey = cc.Key

        ' The has-statement dialog is shown before any grey-out is created.
        If bIsNew Then

            hasStatement = New F_Credit_Card_Has_Statement
            hasStatement.lblCardName.Text = sCreditCardName
            hasStatement.CreditCardKey = sCardKey
            hasStatement.ShowDialog(Me)

            ' Cancelling, or answering that the card has a statement, ends the handler here, so
            ' the activity form is never opened in either case.
            If hasStatement.UserCancelled OrElse hasStatement.HasStatement Then

                Return

            End If
            hasStatement = Nothing

        End If

        'Make and show the transaction form
        '----------------------------------
        transaction = New F_Credit_Card_Activity
        transaction.CallingForm = Me
        transaction.CreditCardKey = sKey

        Dim oGreyOut As New C_GreyOutForm(Me)
        transaction.ShowDialog(Me)
        ' A rebuild is needed when the activity form reports projection updates or a moved
        ' transaction.
        If transaction.UpdateProjection OrElse transaction.TransactionMoved Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            ' A new reconcile form is created only to read its Name. The owned form with that name
            ' is the open reconcile window, and it is told to refresh; if none is open, nothing
            ' else happens.
            Dim oReconcileCC = New F_Credit_Card_Reconcile
            For Each f As Windows.Forms.Form In OwnedForms

                If f.Name = oReconcileCC.Name Then

                    DirectCast(f, F_Credit_Card_Reconcile).UpdateTheForm()
                    Exit For

                End If

            Next f

        ElseIf bIsNew Then

            ' A new card rebuilds the grid even when no transactions changed.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

        ' Runs on every path that reaches the activity form, whether or not anything changed.
        UpdateCreditCardBalance()

    End Sub

    ''' <summary>
    ''' Reconciles the card, passing its stored Amortized flag so the reconcile path knows the
    ''' card's amortization state.
    ''' </summary>
    Private Sub cmnuLA_CCs_Reconcile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Reconcile.Click

        Dim sKey As String
        Dim cc As C_Credit_Card

        sKey = RowKey()
        cc = New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path).ItemByKey(sKey)
        ReconcileCreditCard(sKey, cc.Amortized)

    End Sub

    ''' <summary>
    ''' Amortizes the card and then always rebuilds the grid.
    ''' </summary>
    Private Sub cmnuLA_CCs_Amortize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_CCs_Amortize.Click

        AmortizeCreditCard(RowKey())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLAGrp_CreditCards_CreditCardPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLAGrp_CreditCards_CreditCardPayments.Click

        ListCreditCardPayments(False)

    End Sub

    Private Sub cmnuLAGrp_CreditCards_Subtotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLAGrp_CreditCards_Subtotal.Click

        SetSubtotal(Subtotal.CreditCards, True, True)

    End Sub

    ''' <summary>
    ''' The special focus menu only hides the sliders; none of its items change state.
    ''' </summary>
    Private Sub cmnuLA_SF_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuLA_SF.Opening

        HideSliders()

    End Sub

    Private Sub cmnuLA_SF_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_SF_Edit.Click

        EditSinkingFund(RowKey(), False)

    End Sub

    Private Sub cmnuLA_SF_SetAsideHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_SF_SetAsideHistory.Click

        Dim oHistory As New F_History_Payments

        oHistory.SpecialFocusKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        oHistory.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    Private Sub cmnuLA_SF_Ledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_SF_Ledger.Click

        ShowLedgers(RowKey())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLAGrp_SF_Subtotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLAGrp_SF_Subtotal.Click

        SetSubtotal(Subtotal.SpecialFocus, True, True)

    End Sub

    ''' <summary>
    ''' Fixed savings allow future amount changes and Unscheduled savings allow unscheduled amounts;
    ''' each disables the other item.
    ''' </summary>
    Private Sub cmnuLA_Savings_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuLA_Savings.Opening

        HideSliders()

        With moSaving

            ' Other savings types match no case, so both items keep whatever state they had
            ' before.
            Select Case .TypeOfSavings

                Case M_Enums.SavingsType.Fixed

                    cmnuLA_Savings_FutureAmountChanges.Enabled = True
                    cmnuLA_Savings_UnscheduledAmounts.Enabled = False

                Case M_Enums.SavingsType.Unscheduled

                    cmnuLA_Savings_FutureAmountChanges.Enabled = False
                    cmnuLA_Savings_UnscheduledAmounts.Enabled = True

            End Select

        End With 'moSaving

    End Sub

    Private Sub cmnuLA_Savings_SetAsideHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Savings_SetAsideHistory.Click

        Dim oHistory As New F_History_Payments

        oHistory.SavingKey = RowKey()

        Dim oGreyOut As New C_GreyOutForm(Me)
        oHistory.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    Private Sub cmnuLA_Savings_FutureAmountChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Savings_FutureAmountChanges.Click

        Dim tsSavingsKey As String = moSaving.Key
        Dim dlgAmountChanges As New F_Amount_Changes

        dlgAmountChanges.ItemType = M_Enums.ProjectionItemType.Savings
        dlgAmountChanges.ItemKey = tsSavingsKey

        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgAmountChanges.ShowDialog(Me)
        If dlgAmountChanges.ChangesMade Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_Savings_UnscheduledAmounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Savings_UnscheduledAmounts.Click

        Dim oUnscheduledAmounts As F_Savings_Unscheduled
        Dim tsSavingsKey As String = moSaving.Key

        oUnscheduledAmounts = New F_Savings_Unscheduled
        oUnscheduledAmounts.SavingKey = tsSavingsKey
        ' The dialog gets the grid's first date column header text; column 0 is the row-name
        ' column.
        oUnscheduledAmounts.FirstColumnDate = lvwProjection_Projection.Columns(1).Text
        oUnscheduledAmounts.lblSavingsName.Text = moSaving.GetNameWithStatus

        Dim oGreyOut As New C_GreyOutForm(Me)
        oUnscheduledAmounts.ShowDialog(Me)
        If oUnscheduledAmounts.ChangesMade Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClearForm As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_Savings_Ledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Savings_Ledger.Click

        ShowLedgers(RowKey())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLA_Savings_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLA_Savings_Edit.Click

        EditSaving(RowKey(), False)

    End Sub

    Private Sub cmnuLAGrp_Savings_Subtotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLAGrp_Savings_Subtotal.Click

        SetSubtotal(Subtotal.Savings, True, True)

    End Sub

    ''' <summary>
    ''' A double-click with any mouse button goes through the same handler as a right single click.
    ''' </summary>
    Private Sub lvwProjection_Projection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwProjection_Projection.MouseDoubleClick

        HandleRightClickOnProjection(e)

    End Sub

    Private Sub lvwProjection_Projection_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwProjection_Projection.MouseClick

        ' Only the right button opens the row handling; a left click does nothing here.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            HandleRightClickOnProjection(e)

        End If

    End Sub

#Region " Hub Account Box Events "

    ''' <summary>
    ''' Balances the checking account after offering a backup, and on success resets the stored
    ''' statement-working values and rebuilds both panels.
    ''' </summary>
    Private Sub BtnHubAccount_BalanceAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHubAccount_BalanceAccount.Click

        Dim clearForm = New C_ClearForm
        ' The handler stops only when the backup returns False and mbUserCancelled is set; a False
        ' backup without a cancel still goes on to balancing.
        If Not DoABackup("Balance Statement") AndAlso mbUserCancelled Then

            clearForm.ClearIt(Me)
            lblCheckingAccount_Title.Focus()
            Return

        End If

        Dim dlgBalance As New F_Balance_Checking

        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgBalance.ShowDialog(Me)

        clearForm.ClearIt(Me)
        If Not dlgBalance.CancelClicked Then

            Dim oDateMethods As New C_DateMethods
            ' The statement date is set to today through C_DateMethods' default property. The
            ' balances and cleared entries are reset so the next balancing starts from zero.
            maStatementDate = oDateMethods(Now)
            mdStatementEndingBalance = 0D
            mdDepositsNotOnStatement = 0D
            mdChecksNotOnStatement = 0D
            mdRegisterEndingBalance = 0D
            moClearedEntries.Clear()
            ' The Allowance panel is rebuilt first, then the hub account panel is shown again.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.HubAccount, "", "")

        End If
        lblCheckingAccount_Title.Focus()

    End Sub

    Private Sub BtnHubAccount_DisplayLedgers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHubAccount_DisplayLedgers.Click

        ShowLedgers("")
        lblCheckingAccount_Title.Focus()

    End Sub

    Private Sub BtnHubAccount_TransactionRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHubAccount_TransactionRegister.Click

        DisplayTransactionRegister()
        lblCheckingAccount_Title.Focus()

    End Sub

    ''' <summary>
    ''' Focus moves to the title before the deposit form opens. The form is shown modeless with
    ''' "Other" prefilled, so no grey-out is applied.
    ''' </summary>
    Private Sub btnHubAccount_OtherDeposit_Click(sender As Object, e As EventArgs) Handles btnHubAccount_OtherDeposit.Click

        lblCheckingAccount_Title.Focus()
        Dim depositForm As New F_Deposit

        depositForm.txtDescription.Text = "Other"
        depositForm.Show(Me)

    End Sub

    Private Sub BtnHubAccount_WriteACheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHubAccount_WriteACheck.Click

        WriteACheck()
        lblCheckingAccount_Title.Focus()

    End Sub

    ''' <summary>
    ''' Maps a checking-account transaction file, labelled with the current data set name.
    ''' </summary>
    Private Sub btnHubAccount_MapTransactionFile_Click(sender As Object, e As EventArgs) Handles btnHubAccount_MapTransactionFile.Click

        Dim dlgMap As New F_Map_Transaction_File
        dlgMap.txtFileSource.Text = gtCurrentDataSetName & " checking account transactions"
        dlgMap.MapType = M_Enums.MapType.CheckingAccount
        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgMap.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        Dim transactionRegister As New C_TransactionRegister
        ' A new register object is read after the dialog so the label reflects whether a map now
        ' exists.
        lblHubAccount_HasMap.Text = transactionRegister.HasMap
        lblCheckingAccount_Title.Focus()

    End Sub

    Private Sub picCheckingAccount_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCheckingAccount_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Creates a new income in NewEvent mode.
    ''' </summary>
    Private Sub btnIncomes_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncomes_Add.Click

        Dim newIncome As New F_Income

        newIncome.Mode = M_Enums.EventMode.NewEvent

        Dim oGreyOut As New C_GreyOutForm(Me)
        newIncome.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)

        ' A non-empty NewIncomeKey shows an income was saved, so both the Allowance and Income
        ' panels are rebuilt.
        If newIncome.NewIncomeKey.Length > 0 Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Income, "", "")

        End If
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' SelectedItems(0) relies on the Clone button being enabled only while a row is selected, as
    ''' set in lvwIncomes_Incomes_SelectedIndexChanged.
    ''' </summary>
    Private Sub btnIncomes_Clone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncomes_Clone.Click

        Dim oItem As ListViewItem

        oItem = lvwIncomes_Incomes.SelectedItems(0)

        CloneIncome(oItem.Tag.ToString())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Income)

    End Sub

    ''' <summary>
    ''' Passes the row's second column text together with the key from its Tag.
    ''' </summary>
    Private Sub btnIncomes_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncomes_Delete.Click

        Dim oItem As ListViewItem

        oItem = lvwIncomes_Incomes.SelectedItems(0)

        DeleteIncome(oItem.SubItems(1).Text, oItem.Tag.ToString())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Income)

    End Sub

    ''' <summary>
    ''' Rebuilds only when ReorderIncome returns True.
    ''' </summary>
    Private Sub btnIncomes_Reorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncomes_Reorder.Click

        If ReorderIncome() Then

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.Income)

        End If

    End Sub

    ''' <summary>
    ''' Toggles whether an income is shown by flipping the row's fourth column and saving the
    ''' matching Shown flag.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwIncomes_Incomes.MouseDoubleClick

        Dim oIncomes As C_Incomes
        Dim oIncome As C_Income
        Dim iIndex As Integer

        If lvwIncomes_Incomes.SelectedItems.Count <= 0 Then

            Return

        End If
        With lvwIncomes_Incomes.SelectedItems(0)

            ' "Yes" becomes " ", and any other text, including an empty one, becomes "Yes". The
            ' second Select then reads the new text, so "Yes" to " " gives Shown = False.
            Select Case .SubItems(3).Text

                Case "Yes"

                    .SubItems(3).Text = " "

                Case Else

                    .SubItems(3).Text = "Yes"

            End Select
            ' The incomes are reloaded from their file, found by the row's key, then updated and
            ' saved back, so the change persists rather than staying only in the list.
            oIncomes = New C_Incomes(M_Members.gtApp_Incomes_Path)
            iIndex = oIncomes.IndexOf(.Tag.ToString())
            oIncome = oIncomes.Items(iIndex)

            Select Case .SubItems(3).Text

                Case "Yes"

                    oIncome.Shown = True

                Case Else

                    oIncome.Shown = False

            End Select
            oIncomes.Item(iIndex) = oIncome
            oIncomes.Save()
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.Income)

        End With 'lvwIncomes_Incomes.SelectedItems(0)

    End Sub

    ''' <summary>
    ''' A right-button release on a selected income opens the editor with True as its second
    ''' argument.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwIncomes_Incomes.MouseUp

        Dim oItem As ListViewItem

        If e.Button = Windows.Forms.MouseButtons.Right AndAlso
           lvwIncomes_Incomes.SelectedItems.Count > 0 Then

            oItem = lvwIncomes_Incomes.SelectedItems(0)
            EditIncome((oItem.Tag.ToString), True)

        End If

    End Sub

    ''' <summary>
    ''' Keeps Clone and Delete enabled only while a row is selected, which the click handlers rely
    ''' on.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwIncomes_Incomes.SelectedIndexChanged

        If lvwIncomes_Incomes.SelectedItems.Count <= 0 Then

            btnIncomes_Clone.Enabled = False
            btnIncomes_Delete.Enabled = False

        Else

            btnIncomes_Clone.Enabled = True
            btnIncomes_Delete.Enabled = True

        End If

    End Sub

    Private Sub picIncomes_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIncomes_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Edits the spending-money item, updates its displayed name, rebuilds the grid and reopens the
    ''' Allowance slider.
    ''' </summary>
    Private Sub btnAllowance_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowance_Edit.Click

        EditSpendingMoney()
        SetSpendingMoneyName()
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Allowance)
    End Sub

    ''' <summary>
    ''' Gets the allowance, then reopens the Allowance slider.
    ''' </summary>
    Private Sub btnAllowance_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowance_Get.Click

        GetAllowance()
        OpenSlider(M_Enums.ShownMainPanel.Allowance)

    End Sub

    ''' <summary>
    ''' Shows the ledgers for the spending-money key; the hub account button passes an empty key
    ''' instead.
    ''' </summary>
    Private Sub btnAllowance_Ledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowance_Ledger.Click

        ShowLedgers(strSPENDING_MONEY_KEY)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Allowance)

    End Sub

    ''' <summary>
    ''' Shows the allowance preview modally, then moves focus to the allowance title.
    ''' </summary>
    Private Sub btnAllowance_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowance_Preview.Click

        Dim dlgPreview As New F_Allowance_Preview

        Dim oGreyOut As New C_GreyOutForm(Me)
        dlgPreview.ShowDialog(Me)
        Dim oClearForm As New C_ClearForm(Me)
        lblAllowance_Title.Focus()

    End Sub

    Private Sub picAllowance_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAllowance_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

    ''' <summary>
    ''' Edits outgo categories with True and returns focus to the projection grid.
    ''' </summary>
    Private Sub btnBills_ReorderCategories_Click(sender As Object, e As EventArgs) Handles btnBills_ReorderCategories.Click

        EditOutgoCategories(True)
        lvwProjection_Projection.Focus()

    End Sub

End Class
