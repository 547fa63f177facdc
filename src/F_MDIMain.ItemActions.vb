' These are actions on single cash-plan items for the main form. Each action opens a collection
' (bills, incomes, savings, sinking funds, credit cards, data sets) from its gtApp_* path, changes
' or checks one item by key, and calls Save. Most dialogs are bracketed by a C_GreyOutForm before
' they open and a C_ClearForm or ClearIt call on each way out afterwards. Form-level state links
' the methods: DoABackup sets mbUserCancelled, which EditDataSets reads. BillPayment reads
' mtProjectionDate. DisplayScheduledCreditCardPayments replaces moPayments.
Imports System.IO
Imports Ionic.Zip
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Class Scope Data Declarations "
#End Region 'Class Scope Data Declarations
#Region " Private Function "
    ''' <summary>
    ''' Builds one C_Payment from the given values and adds Amount to the caller's running Outgo
    ''' total unless the payment is drawn in the credit-card payment colour. KeyOfCCUsedToPay must
    ''' not be Nothing, because its Length is read.
    ''' </summary>
    Private Function BillPayment(PGrp As M_Enums.ProjectionGroup, Name As String, LastStmtClosingDate As String,
                          HowIsPaid As M_Enums.HowPaid, Amount As Decimal, Forecolor As Color,
                          ByRef Outgo As Decimal, DueDate As Date,
                          Optional Automatic As Boolean = False,
                          Optional ObjectKey As String = "",
                          Optional TypeOfPattern As M_Enums.PatternType = M_Enums.PatternType.None,
                          Optional KeyOfCCUsedToPay As String = "",
                          Optional OutgoCategoryKey As String = "") As C_Payment
        Dim oDateMethods As New C_DateMethods
        Dim oPayment As New C_Payment
        With oPayment
            .ProjGroup = PGrp
            .Name = Name
            .LastStatementSortDate = LastStmtClosingDate
            .HowIsPaid = HowIsPaid
            .AutomaticPayment = Automatic
            .ProjectedAmount = Amount
            .ObjectKey = ObjectKey
            .TypeOfPattern = TypeOfPattern
            ' Outgo is ByRef, so the total carries across calls. With Outgo = 100 and Amount = 25,
            ' a normal colour leaves Outgo at 125. With mrCreditCardPaymentForecolor, Outgo stays
            ' 100.
            If Forecolor <> mrCreditCardPaymentForecolor Then Outgo += Amount
            ' Only the due date is converted to sort form here; LastStmtClosingDate is stored
            ' exactly as passed.
            .DueDateSortDate = oDateMethods.ConvertToSortDate(DueDate)
            .CreditCardUsedForPayment = KeyOfCCUsedToPay
            .OutgoCategoryKey = OutgoCategoryKey
            ' Comes from form state, not a parameter, so the projection date must already be set
            ' before payments are built.
            .ProjectionDateSortDate = mtProjectionDate
            'set defaults
            .CheckMemo = ""
            .CheckNumber = ""
            ' HasCreditCardAssigned is derived from the key, so it is True exactly when a
            ' non-empty card key was supplied.
            If KeyOfCCUsedToPay.Length > 0 Then
                .HasCreditCardAssigned = True
            Else
                .HasCreditCardAssigned = False
            End If
        End With 'Payment
        Return oPayment
    End Function

    ''' <summary>
    ''' Returns True only when the reminder is enabled, the form greys out without error, the user
    ''' picks Yes, and C_TakeABackup leaves mbUserCancelled False. mbUserCancelled is reset on
    ''' entry, so each call reports only its own outcome.
    ''' </summary>
    Private Function DoABackup(Caption As String) As Boolean
        mbUserCancelled = False
        Dim bDoBackup As Boolean = True
        ' With the reminder turned off, no dialog is shown, and the result is False with
        ' mbUserCancelled False.
        If Not LocalINIValues.ShowBackupNagScreen Then
            bDoBackup = False
        Else
            Dim F As F_BackupReminder
            ' If greying out fails, the method returns False without showing the reminder or
            ' calling C_ClearForm.
            Dim oGreyOut As New C_GreyOutForm(CType(Me, Form))
            If oGreyOut.AnError Then
                bDoBackup = False
            Else
                F = New F_BackupReminder
                F.Text = F.Text & Caption
                F.lblBackupMsg.Text = "Backup " & gtCurrentDataSetName & " Cash Plan?"
                Select Case F.ShowDialog()
                    Case DialogResult.Yes
                        ' mbUserCancelled is passed ByRef into the constructor, which can set it
                        ' to signal the backup did not finish.
                        Dim oTakeABackup As New C_TakeABackup(mbUserCancelled)
                        If mbUserCancelled Then bDoBackup = False
                    Case DialogResult.No
                        bDoBackup = False
                    Case DialogResult.Cancel
                        ' Cancel, unlike No, sets mbUserCancelled, so callers can tell "skip the
                        ' backup" from "abort the whole operation".
                        mbUserCancelled = True
                        bDoBackup = False
                End Select
                Dim oClearForm As New C_ClearForm(CType(Me, Form))
                ' The do-not-show choice is saved whichever button closed the dialog.
                If F.chkDoNotShow.Checked Then
                    With LocalINIValues
                        .ShowBackupNagScreen = False
                        .WriteINI()
                    End With
                End If
            End If
        End If
        Return bDoBackup
    End Function
#End Region 'Private Function
#Region " Private Subs "
    ''' <summary>
    ''' Resets the current data set name and the window caption together so the two do not disagree.
    ''' </summary>
    Private Sub ClearDataSet()
        gtCurrentDataSetName = String.Empty
        Me.Text = "You Need A Cash Plan"
    End Sub

    ''' <summary>
    ''' Removes every file in TempFolder and then the folder itself, and never lets an exception
    ''' escape, for example when the folder does not exist.
    ''' </summary>
    Private Sub CleanUpTempFolder(TempFolder As String)
        Dim oTempDirectory As New DirectoryInfo(TempFolder)
        Try
            For Each loFile As FileInfo In oTempDirectory.GetFiles("*.*")
                ' A file that cannot be deleted is skipped so the rest of the files are still
                ' tried.
                Try
                    File.Delete(loFile.FullName)
                Catch ex As Exception
                End Try
            Next
            ' Recursive delete also takes out any subfolders, which the file loop above does not
            ' touch.
            Directory.Delete(TempFolder, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the bill under a name the user enters and a fresh key, and saves it. On success the
    ''' ByRef Key is replaced with the clone's key; on Cancel it keeps the original key and nothing
    ''' is saved.
    ''' </summary>
    Private Sub CloneBill(Name As String, ByRef Key As String)
        Dim oClearForm As C_ClearForm
        With Me
            Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
            oClearForm = New C_ClearForm
            Dim oBills As New C_Bills(gtApp_Bills_Path)
            Dim oBill As C_Bill
            oBill = oBills.ItemByKey(Key)
            ' The name, key and link edits below are made on this clone rather than on the object
            ' ItemByKey returned.
            oBill = CType(oBill.Clone, C_Bill)
            Dim sName As String
            sName = oBill.Name
            ' The suffix is always appended, so cloning "Rent (Clone)" proposes "Rent (Clone)
            ' (Clone)"; CloneIncome checks for the suffix first.
            sName += " (Clone)"
            Dim F As New F_TextInputBox
            F.FormText = "Clone Bill"
            F.Message = "Enter a name for the cloned bill"
            F.DefaultValue = sName
            F.ValueRequired = True
            Dim dr As DialogResult = F.ShowDialog()
            ' Both branches end with ClearIt so the greyed form is restored however the dialog
            ' closes.
            If dr = DialogResult.Cancel Then
                oClearForm.ClearIt(Me)
            Else
                sName = F.NewValue
                oBill.Name = sName
                Dim oKey As New C_Key
                ' The key is read once into NewKey so the bill and the ByRef Key get the same
                ' value.
                Dim NewKey As String = oKey.Key
                oBill.Key = NewKey
                'remove link ledger
                oBill.LinkLedgerKey = String.Empty
                oBill.LinkLedgerType = M_Enums.LedgerType.Cushion
                oBills.Add(oBill, True)
                oBills.Save()
                oBills = Nothing
                oBill = Nothing
                ' Written back only after Save, so the caller receives a key that exists in the
                ' saved file.
                Key = NewKey
                oClearForm.ClearIt(Me)
            End If
        End With
   End Sub

    ''' <summary>
    ''' Same flow as CloneBill for incomes: copy, rename, new key, add, save, and return the new key
    ''' through Key. No link ledger is reset here.
    ''' </summary>
    Private Sub CloneIncome(ByRef Key As String)
        Dim oClearForm As C_ClearForm
        With Me
            Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
            oClearForm = New C_ClearForm
            Dim olIncomes As New C_Incomes(gtApp_Incomes_Path)
            Dim oIncome As C_Income
            oIncome = olIncomes.ItemByKey(Key)
            oIncome = CType(oIncome.Clone, C_Income)
            Dim tName As String
            tName = oIncome.Name
            ' The suffix is added only when missing, so "Salary (Clone)" is proposed unchanged
            ' rather than doubled.
            If oIncome.Name.EndsWith(" (Clone)") = False Then tName += " (Clone)"
            Dim F As New F_TextInputBox
            F.FormText = "Clone Income"
            F.Message = "Enter a name for the cloned income"
            F.DefaultValue = tName
            F.ValueRequired = True
            Dim dr As DialogResult = F.ShowDialog()
            If dr = DialogResult.Cancel Then
                oClearForm.ClearIt(Me)
            Else
                tName = F.NewValue
                oIncome.Name = tName
                Dim oKey As New C_Key
                oIncome.Key = oKey.Key
                olIncomes.Add(oIncome)
                olIncomes.Save()
                olIncomes = Nothing
                oIncome = Nothing
                Key = oKey.Key 'update the CFIncomeKey variable to pass back the new key
                oKey = Nothing
                oClearForm.ClearIt(Me)
            End If
        End With 'this form
    End Sub

    ''' <summary>
    ''' Runs the consolidate dialog with this form as its CallingForm.
    ''' </summary>
    Private Sub ConsolidateMoney()
        Dim F As New F_Consolidate_Money
        F.CallingForm = Me
        Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
        F.ShowDialog(Me)
        ' The ledger summary is refreshed after the modal dialog closes, so any balances it
        ' changed show on the main form.
        UpdateLedgerSummary()
        Dim oClearForm As New C_ClearForm(CType(Me, Form))
    End Sub

    ''' <summary>
    ''' Deletes a bill only after three checks in order: a zero ledger balance, no payments on file,
    ''' and the user's confirmation. The first failing check shows a message and nothing is saved.
    ''' </summary>
    Private Sub DeleteBill(Key As String)
        Dim oStringBuilder As New C_StringBuilder
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim Index As Integer
        Index = oBills.IndexOf(Key)
        Dim obill As C_Bill = oBills.Item(Index)
        Dim oStringMethods As New C_StringMethods

        ' The balance check runs before any greying out, so these error paths show a message
        ' without greying the form or calling ClearIt.
        If obill.LedgerBalance <> 0 Then
            With oStringBuilder
                .AppendString("The ")
                .AppendString(obill.Name)
                .AppendString(" ledger has a balance of ")
                .AppendString(oStringMethods.MoneyFormat(obill.LedgerBalance, True))
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this bill")
                Dim oDE As New C_DisplayError(oStringBuilder.FullText, "Error")
            End With
        Else
            ' ObjectInAPaymentsFile is given the bill's key, so any payment recorded against this
            ' bill blocks deletion.
            If ObjectInAPaymentsFile(obill.Key) Then
                Dim oDE As New C_DisplayError("The " & obill.Name & " bill has payments on file and cannot be deleted",
                                      "Delete Bill")
            Else
                Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
                Dim oClearForm As New C_ClearForm
                Dim oFormMethods As New C_FormMethods
                With oStringBuilder
                    .Clear()
                    .AppendString("Bill " & obill.Name & " will be permanently deleted")
                    .AppendString(vbCrLf)
                    .AppendString(vbCrLf)
                    .AppendString("*** Deleting a bill cannot be undone! ***")
                    ' Declining here exits before RemoveAt, so the bills file is left untouched.
                    If oFormMethods.UserIsSerious(Me, .FullText, "Serious?") = False Then
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                End With 'oStringBuilder
                oStringBuilder = Nothing
                ' Index was taken by IndexOf at the start and nothing has changed the collection
                ' since, so it still points to this bill.
                oBills.RemoveAt(Index)
                oBills.Save()
                oBills = Nothing
                oClearForm.ClearIt(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes a credit card after four checks in order: a zero ledger balance, no payments on
    ''' file, no bills paid with the card, and the user's confirmation. Each refusal exits without
    ''' saving.
    ''' </summary>
    Private Sub DeleteCreditCard(CCKey As String)
        Dim oCard As C_Credit_Card
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim index As Integer = oCards.IndexOf(CCKey)
        oCard = oCards.Item(index)

        Dim oStringBuilder As New C_StringBuilder
        Dim oStringMethods As New C_StringMethods
        If oCard.LedgerBalance <> 0 Then
            With oStringBuilder
                .AppendString("The ")
                .AppendString(oCard.CardName)
                .AppendString(" ledger has a balance of ")
                .AppendString(oStringMethods.MoneyFormat(oCard.LedgerBalance, True))
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this credit card")
                Dim oDE As New C_DisplayError(.FullText, "Error")
            End With 'oStringBuilder
            oCard = Nothing
            oCards = Nothing
        Else
            If ObjectInAPaymentsFile(oCard.Key) Then
                Dim oDE As New C_DisplayError(
                "The " & oCard.CardName & " credit card has payments on file and cannot be deleted",
                                              "Delete Credit Card")
                oCard = Nothing
                oCards = Nothing
            Else
                ' When AnyBillsArePaidWithCreditCard returns True, the method exits before the
                ' form is greyed, so no ClearIt is needed on this path.
                Dim oABCC As New C_AnyBillsPaidWithCC
                If oABCC.AnyBillsArePaidWithCreditCard(oCard.Key, oCard.CardName, "delete") Then
                    oCard = Nothing
                    oCards = Nothing
                    Exit Sub
                End If 'oABCC.AnyBillsArePaidwithCreditCard
                Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
                Dim oClearForm As New C_ClearForm
                Dim oFormMethods As New C_FormMethods
                With oStringBuilder
                    .Clear()
                    .AppendString("Credit card " & oCard.CardName & " will be permanently deleted")
                    .AppendString(vbCrLf)
                    .AppendString(vbCrLf)
                    .AppendString("*** Deleting a credit card cannot be undone! ***")
                    If oFormMethods.UserIsSerious(Me, .FullText, "Serious?") = False Then
                        oCard = Nothing
                        oCards = Nothing
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                End With 'oStringBuilder
                oStringBuilder = Nothing
                oCards.RemoveAt(index)
                oCards.Save()
                oCards = Nothing
                oCard = Nothing
                ' Returning to the Allowance panel redraws the main view without the removed card.
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
                oClearForm.ClearIt(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes an income unless at least one saving is tied to it; unlike the other deletes, there
    ''' is no balance or payments check. The form is greyed at the start, so each of the three exits
    ''' calls ClearIt.
    ''' </summary>
    Private Sub DeleteIncome(Name As String, Key As String)
        Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
        Dim oClearForm As New C_ClearForm
        Dim oSavings = New C_Savings(gtApp_Savings_Path)
        Dim oStringBuilder As New C_StringBuilder
        With oStringBuilder
            ' The message suggests hiding as an alternative, because a tied income can only be
            ' hidden.
            If oSavings.AnySavingsTiedToIncome(Key) Then
                .AppendString("The " & Name & " income is tied to at least one savings")
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this income (hide to remove from Look Ahead)")
                Dim oDE As New C_DisplayError(.FullText, "Error")
                oClearForm.ClearIt(Me)
                Exit Sub
            End If
            Dim oFormMethods As New C_FormMethods
            ' Reuses the same builder; this point is reached only when nothing was appended above,
            ' so the confirmation text starts clean.
            With oStringBuilder
                .AppendString("Income " & Name & " will be permanently deleted")
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("*** Deleting an income cannot be undone! ***")
                If oFormMethods.UserIsSerious(Me, .FullText, "Serious?") = False Then
                    oClearForm.ClearIt(Me)
                    Exit Sub
                End If
            End With 'oStringBuilder
        End With
        oStringBuilder = Nothing
        ' Removal is by key in a newly loaded collection, and no index is kept from earlier.
        Dim olIncomes As New C_Incomes(gtApp_Incomes_Path)
        olIncomes.RemoveByKey(Key)
        olIncomes.Save()
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
        oClearForm.ClearIt(Me)
    End Sub

    ''' <summary>
    ''' Deletes a saving after the usual balance, payments and confirmation checks. It then clears
    ''' any link a credit card or bill holds to this saving, with a second confirmation, before
    ''' removing the saving and saving the file.
    ''' </summary>
    Private Sub DeleteSaving(SKey As String)
        Dim oStringBuilder As New C_StringBuilder
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim Index As Integer
        Index = oSavings.IndexOf(SKey)
        Dim osaving As C_Saving = oSavings.Item(Index)
        Dim oStringMethods As New C_StringMethods

        If osaving.LedgerBalance <> 0 Then
            With oStringBuilder
                .AppendString("The ")
                .AppendString(osaving.Name)
                .AppendString(" saving has a balance of ")
                .AppendString(oStringMethods.MoneyFormat(osaving.LedgerBalance, True))
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this saving")
                Dim oDE As New C_DisplayError(.FullText, "Error")
            End With
        Else
            If ObjectInAPaymentsFile(osaving.Key) Then
                Dim oDE As New C_DisplayError("The " & osaving.Name & " saving has payments on file and cannot be deleted",
                                      "Delete Saving")
            Else
                Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
                Dim oClearForm As New C_ClearForm
                Dim oFormMethods As New C_FormMethods
                With oStringBuilder
                    .Clear()
                    .AppendString("Saving " & osaving.Name & " will be permanently deleted")
                    .AppendString(vbCrLf)
                    .AppendString(vbCrLf)
                    .AppendString("*** Deleting a saving cannot be undone! ***")
                    If oFormMethods.UserIsSerious(Me, .FullText, "Serious?") = False Then
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                End With 'oStringBuilder
                ' CCIndex and CCKey are shared by both link searches; CCKey is filled by
                ' LedgerIsLinked with the key of the linking card or bill.
                Dim CCIndex As Integer = 0
                Dim CCKey As String = String.Empty
                'Saving can have links to a credit card or a bill. Which is it?
                Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
                ' Credit cards are searched first. When a card links to this saving, the bills are
                ' not searched, so at most one link is cleared.
                If oCCs.LedgerIsLinked(osaving.Key, CCKey) Then
                    CCIndex = oCCs.IndexOf(CCKey)
                    Dim oCC As C_Credit_Card = oCCs.Item(CCIndex)
                    With oStringBuilder
                        .Clear()
                        .AppendString("Saving " & osaving.Name & " is linked to the ")
                        .AppendString(oCC.GetCardNameWithStatus)
                        .AppendString(" credit card")
                    End With 'oStringBuilder
                    ' Declining the second confirmation also cancels the delete; nothing has been
                    ' saved yet at this point.
                    If oFormMethods.UserIsSerious(Me, oStringBuilder.FullText,
                                                       "Serious?") = False Then
                        oCC = Nothing
                        oCCs = Nothing
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                    oStringBuilder = Nothing
                    ' Clearing the key and resetting the type to Cushion detaches the card. The
                    ' card is written back by index and saved before the saving is removed.
                    oCC.LinkLedgerKey = String.Empty
                    oCC.LinkLedgerType = M_Enums.LedgerType.Cushion
                    oCCs.Item(CCIndex) = oCC
                    oCCs.Save()
                    oCC = Nothing
                    oCCs = Nothing
                Else
                    oCCs = Nothing
                    Dim oBills As New C_Bills(gtApp_Bills_Path)
                    ' When no bill links either, the saving is removed with no link changes.
                    If oBills.LedgerIsLinked(osaving.Key, CCKey) Then
                        CCIndex = oBills.IndexOf(CCKey)
                        Dim oBill As C_Bill = oBills.Item(CCIndex)
                        With oStringBuilder
                            .Clear()
                            .AppendString("Saving " & osaving.Name & " is linked to the ")
                            .AppendString(oBill.GetNameWithStatus)
                            .AppendString(" bill")
                        End With 'oStringBuilder
                        If oFormMethods.UserIsSerious(Me, oStringBuilder.FullText,
                                                           "Serious?") = False Then
                            oBill = Nothing
                            oBills = Nothing
                            oClearForm.ClearIt(Me)
                            Exit Sub
                        End If
                        oStringBuilder = Nothing
                        oBill.LinkLedgerKey = String.Empty
                        oBill.LinkLedgerType = M_Enums.LedgerType.Cushion
                        oBills.Item(CCIndex) = oBill
                        oBills.Save()
                        oBill = Nothing
                    End If
                    oBills = Nothing
                End If
                ' The link owner's file is saved before the savings file, so the link is already
                ' gone if this later save fails.
                oSavings.RemoveAt(Index)
                oSavings.Save()
                oSavings = Nothing
                osaving = Nothing
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
                oClearForm.ClearIt(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as DeleteSaving for sinking funds: balance, activity and confirmation checks, then
    ''' a link held by a credit card or bill is cleared before the fund is removed by key.
    ''' </summary>
    Private Sub DeleteSinkingFund(SFKey As String)
        ' Sinking funds are loaded from gtApp_Special_Focus_Path.
        Dim oSinkingFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim osinkingfund As C_Sinking_Fund = oSinkingFunds.ItemByKey(SFKey)
        Dim oStringBuilder As New C_StringBuilder
        Dim oStringMethods As New C_StringMethods

        If osinkingfund.LedgerBalance <> 0 Then
            With oStringBuilder
                .AppendString("The ")
                .AppendString(osinkingfund.Name)
                .AppendString(" has a balance of ")
                .AppendString(oStringMethods.MoneyFormat(osinkingfund.LedgerBalance, True))
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this sinking fund")
                Dim oDE As New C_DisplayError(.FullText, "Error")
            End With
        Else
            If ObjectInAPaymentsFile(osinkingfund.Key) Then
                Dim oDE As New C_DisplayError(
                "The " & osinkingfund.Name & " sinking fund has activity on file and cannot be deleted",
                                  "Delete Sinking Fund")
            Else
                Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
                Dim oClearForm As New C_ClearForm
                Dim oFormMethods As New C_FormMethods
                With oStringBuilder
                    .Clear()
                    .AppendString("Sinking fund " & osinkingfund.Name & " will be permanently deleted")
                    .AppendString(vbCrLf)
                    .AppendString(vbCrLf)
                    .AppendString("*** Deleting a sinking fund cannot be undone! ***")
                    If oFormMethods.UserIsSerious(Me, .FullText, "Serious?") = False Then
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                End With 'oStringBuilder
                ' CCKey receives the key of whichever card or bill links this fund; CCIndex is
                ' then that item's position in its own collection.
                Dim CCIndex As Integer = 0
                Dim CCKey As String = String.Empty
                'Sinking fund can have links to a credit card or a bill. Which is it?
                Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
                If oCCs.LedgerIsLinked(osinkingfund.Key, CCKey) Then
                    CCIndex = oCCs.IndexOf(CCKey)
                    Dim oCC As C_Credit_Card = oCCs.Item(CCIndex)
                    With oStringBuilder
                        .Clear()
                        .AppendString("Sinking fund " & osinkingfund.Name & " is linked to the ")
                        .AppendString(oCC.GetCardNameWithStatus)
                        .AppendString(" credit card")
                    End With 'oStringBuilder
                    If oFormMethods.UserIsSerious(Me, oStringBuilder.FullText,
                                                       "Serious?") = False Then
                        oCC = Nothing
                        oCCs = Nothing
                        oClearForm.ClearIt(Me)
                        Exit Sub
                    End If
                    oStringBuilder = Nothing
                    oCC.LinkLedgerKey = String.Empty
                    oCC.LinkLedgerType = M_Enums.LedgerType.Cushion
                    oCCs.Item(CCIndex) = oCC
                    oCCs.Save()
                    oCC = Nothing
                    oCCs = Nothing
                Else
                    oCCs = Nothing
                    Dim oBills As New C_Bills(gtApp_Bills_Path)
                    If oBills.LedgerIsLinked(osinkingfund.Key, CCKey) Then
                        CCIndex = oBills.IndexOf(CCKey)
                        Dim oBill As C_Bill = oBills.Item(CCIndex)
                        With oStringBuilder
                            .Clear()
                            .AppendString("Sinking fund " & osinkingfund.Name & " is linked to the ")
                            .AppendString(oBill.GetNameWithStatus)
                            .AppendString(" bill")
                        End With 'oStringBuilder
                        If oFormMethods.UserIsSerious(Me, oStringBuilder.FullText,
                                                           "Serious?") = False Then
                            oBill = Nothing
                            oBills = Nothing
                            ' Only this cancel path moves focus back to the sinking fund list.
                            lvwSF_Items.Focus()
                            oClearForm.ClearIt(Me)
                            Exit Sub
                        End If
                        oStringBuilder = Nothing
                        oBill.LinkLedgerKey = String.Empty
                        oBill.LinkLedgerType = M_Enums.LedgerType.Cushion
                        oBills.Item(CCIndex) = oBill
                        oBills.Save()
                        oBill = Nothing
                    End If
                    oBills = Nothing
                End If
                ' Uses RemoveByKey rather than an index, since the fund was fetched with
                ' ItemByKey.
                oSinkingFunds.RemoveByKey(SFKey)
                oSinkingFunds.Save()
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
                oClearForm.ClearIt(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a contact read-only with CalculatorLink set, then rebuilds the calculators page after
    ''' the dialog closes.
    ''' </summary>
    Private Sub DisplayCalculatorLink(Key As String)
        Dim F As New F_Contact
        F.Mode = M_Enums.EventMode.DisplayOnly
        F.ContactKey = Key
        F.CalculatorLink = True
        Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
        F.ShowDialog(Me)
        PopulatePage_Calculators()
        Dim oClearForm As New C_ClearForm(CType(Me, Form))
    End Sub

    ''' <summary>
    ''' Shows a contact read-only, then rebuilds the contacts page and the favourite contacts list
    ''' so any change made from the dialog appears.
    ''' </summary>
    Private Sub DisplayContact(Key As String)
        Dim F As New F_Contact
        F.Mode = M_Enums.EventMode.DisplayOnly
        F.ContactKey = Key
        Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
        F.ShowDialog(Me)
        PopulatePage_Contacts()
        PopulateFavContacts()
        Dim oClearForm As New C_ClearForm(CType(Me, Form))
    End Sub

    ''' <summary>
    ''' An empty date string shows nothing.
    ''' </summary>
    Private Sub DisplayExpirationDate(ExpDate As String)
        If ExpDate.Length > 0 Then
            Dim F As New F_ExpirationDate
            F.txtExpireDate.Text = ExpDate
            ' Only OK opens the store page; any other result just closes the dialog.
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim oOpenWebsite As New C_OpenWebsite("https://store.example/product/cashplan")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists a card's upcoming projected payments in TheListView and sets TheLabel from the card's
    ''' Active flag. Projections already matched by a recorded payment are left out.
    ''' </summary>
    Private Sub DisplayScheduledCreditCardPayments(CreditCardKey As String,
                                                   ByRef TheLabel As Label,
                                                   ByRef TheListView As ListView)
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = oCards.ItemByKey(CreditCardKey)
        'Create a dummy Bill object containing the card's related info
        'Used only to generate projection payments for the card.
        Dim oBill As New C_Bill
        ' The card's payments are projected as though it were a bill. The C_Bill made on the line
        ' above is replaced by this one.
        oBill = BuildDummyCreditCardBill(oCard)
        Dim oProjectionPayments As C_Projection_Payments
        Dim oGetProjectionPayments As New C_Get_Projection_Payments(oBill, Me.moProjectionDates, False)
        oProjectionPayments = oGetProjectionPayments.ProjectionPayments
        Dim oProjectionDates As C_Projection_Dates
        ' A 12-period date set is computed here only to pick its first date, which selects the
        ' payments file.
        Dim oCalculateProjectionDates As New C_Calculate_Projection_Dates(12)
        oProjectionDates = oCalculateProjectionDates.ProjectionDates
        Dim oBuildPaths = New C_BuildPaths
        With Me
            ' This replaces the form-level moPayments, so other code reading moPayments afterwards
            ' sees this file.
            .moPayments = New C_Payments(oBuildPaths.BuildPaymentsPath(oProjectionDates.Item(1, False).ToShortDateString))
        End With
        Dim lPmt As Decimal = 0
        Dim lPmtKey As String = String.Empty
        ' Only recorded payments whose ObjectKey is this card's key are compared below.
        Dim PaymentsWithKey As List(Of C_Payment) = moPayments.ItemsByObjectKey(oCard.Key)
        ' Walks backwards so that removing an entry never shifts an entry not yet visited. A
        ' projected payment is dropped when one recorded payment for this card has the same
        ' amount and the same due sort date. The amount and the date must come from the same
        ' recorded payment.
        For index As Integer = oProjectionPayments.Count - 1 To 0 Step -1
            Dim oProjectionPayment = oProjectionPayments.Items(index)
            lPmt = oProjectionPayment.PaymentAmount
            lPmtKey = oProjectionPayment.PaymentSortDate
            ' Example: a projection of 50.00 on date D is dropped if a recorded payment has 50.00
            ' due on D. A recorded 40.00 on D does not remove it.
            If PaymentsWithKey.Exists(Function(q)
                                          Return q.ProjectedAmount = lPmt AndAlso q.DueDateSortDate = lPmtKey
                                      End Function) Then
                If PaymentsWithKey.Exists(Function(i)
                                              Return i.DueDateSortDate = lPmtKey
                                          End Function) Then
                    oProjectionPayments.Remove(oProjectionPayment)
                End If
            End If
        Next

        With TheListView
            .BeginUpdate()
            .Items.Clear()
            Dim oDateProps As New C_DateProperties
            Dim oFinMethods As New C_StringMethods
            For Each p As C_Projection_Payment In oProjectionPayments.Items
                Dim lvwItem As New ListViewItem
                With lvwItem
                    ' The first column is set to a single space; date, weekday and amount go in
                    ' the following columns.
                    .SubItems(0).Text = Space(1)
                    .SubItems.Add(p.PaymentDate.ToShortDateString)
                    ' DayOfWeek is zero-based from Sunday, so adding 1 passes Sunday as 1 and
                    ' Saturday as 7.
                    .SubItems.Add(oDateProps.WeekdayName(CInt(p.PaymentDate.DayOfWeek + 1)))
                    .SubItems.Add(oFinMethods.MoneyFormat(p.PaymentAmount))
                    TheListView.Items.Add(lvwItem)
                End With
            Next
            TheListView.EndUpdate()
        End With
        With oCard
            ' An inactive card still lists its projections, but the yellow label marks them as not
            ' included.
            Select .Active
                Case True
                    TheLabel.Text = mtScheduledPayments
                    TheLabel.ForeColor = mrBlack
                Case Else
                    TheLabel.Text = mtPaymentsNotIncluded
                    TheLabel.ForeColor = mrYellow
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Opens the transaction register modally, with the main form greyed for the duration.
    ''' </summary>
    Private Sub DisplayTransactionRegister()
        Dim F As New F_Transaction_Register
        With Me
            Dim oGreyOut = New C_GreyOutForm(CType(Me, Form))
            F.ShowDialog(Me)
            Dim oClearForm As New C_ClearForm(CType(Me, Form))
        End With
    End Sub


    ''' <summary>
    ''' Routes to the unscheduled or the regular bill editor by the bill's pattern type.
    ''' OutgoCategoryKey and RefreshSlider are passed through unchanged.
    ''' </summary>
    Private Sub EditBill(BillKey As String, Optional RefreshSlider As Boolean = False,
                         Optional OutgoCategoryKey As String = "")
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill
        'get the chosen bill
        oBill = oBills.ItemByKey(BillKey)
        'test the pattern type
        With oBill
            ' Only Unpredictable goes to EditUnscheduledBill; every other pattern type, including
            ' None, uses EditRegularBill.
            Select Case .TypeOfPattern
                Case M_Enums.PatternType.Unpredictable
                    'edit unpredictable bill
                    EditUnscheduledBill(.Key, RefreshSlider, OutgoCategoryKey)
                Case Else
                    'edit regular bill
                    EditRegularBill(.Key, False, RefreshSlider, OutgoCategoryKey)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Lets the user switch data sets, offering a backup first. On OK it saves the current
    ''' settings, records the new key, rebuilds the data paths and reloads everything for the new
    ''' set. On cancel it only re-shows the current set.
    ''' </summary>
    Private Sub EditDataSets()
        Dim oGBD = DoABackup("Cash Plan")
        ' Aborts only on an explicit Cancel; choosing No or having the reminder off continues
        ' without a backup.
        If oGBD = False AndAlso mbUserCancelled Then
            Exit Sub
        End If
        ' Lets pending UI messages run after the backup dialog closes, before the data sets dialog
        ' opens.
        Application.DoEvents()
        Dim F As New F_Data_Sets
        Dim oCurrentDataSet As C_DataSet
        Dim oGreyOut As New C_GreyOutForm(CType(Me, Form))
        If F.ShowDialog = DialogResult.OK Then
            If LocalINIValues.SubtotalAllOnExit AndAlso Not AllGroupsSubtotaled() Then
                SetSubtotal(Subtotal.CheckAll, True, True)
            End If
            ' The outgoing set's subtotals and control properties are stored before
            ' CurrentDataSetKey changes, so they land with the old set.
            SaveControlProperties()
            ' Takes the key from the first column of the first selected row, so a row must be
            ' selected when OK is returned.
            GlobalINIValues.CurrentDataSetKey = F.lvwDataSets.SelectedItems.Item(0).SubItems(0).Text
            GlobalINIValues.WriteDSKey()
            Dim olDataSets As New C_DataSets(gtApp_Data_Set_Path)
            oCurrentDataSet = olDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
            Dim oBuildPaths = New C_BuildPaths
            ' Rebuilding the paths makes gtApp_Data_Folder and the other gtApp_* paths point at
            ' the new set before anything is read.
            oBuildPaths.BuildDataPaths()
            'Populate data if the folder is empty.
            'Something is wrong if the folder is ever empty
            Dim di As New IO.DirectoryInfo(gtApp_Data_Folder)
            Dim aryFi As IO.FileInfo() = di.GetFiles
            ' An empty data folder is filled with initial data so the loads that follow have files
            ' to read.
            If aryFi.Length <= 0 Then
                InitializeDataSet()
            End If
            ' The new set's local INI must be read before SetControlProperties applies it.
            LocalINIValues.ReadINI()
            SetControlProperties()
            SetSpendingMoneyName()
            goCurrentDate.BaseDate = Now()
            SetProjectionStatus()
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
            ShowDataSet(oCurrentDataSet.Name, oCurrentDataSet.CheckingAccount)
            PopulateFavContacts()
            AutoDeposit(False)
        Else
            ' On cancel, the set recorded in GlobalINIValues is still current and is shown again.
            Dim olDataSets As New C_DataSets(gtApp_Data_Set_Path)
            oCurrentDataSet = olDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
            ShowDataSet(oCurrentDataSet.Name, oCurrentDataSet.CheckingAccount)
        End If
        Dim oClearForm As New C_ClearForm(CType(Me, Form))
    End Sub

    ''' <summary>
    ''' Runs the holidays dialog and redraws the Allowance panel only if the dialog reports changes.
    ''' </summary>
    Private Sub EditHolidays()
        Dim F As New F_Holidays
        With Me
            Dim oGreyOut As New C_GreyOutForm(CType(Me, Form))
            F.ShowDialog(Me)
            If F.ChangesMade Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
            End If
            Dim oClearForm As New C_ClearForm(CType(Me, Form))
        End With
    End Sub

    ''' <summary>
    ''' Routes to the unpredictable or the regular income editor by the income's pattern type,
    ''' passing RefreshSlider through.
    ''' </summary>
    Private Sub EditIncome(IncomeKey As String, Optional RefreshSlider As Boolean = False)
        Dim olIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As C_Income
        'get the chosen income
        oIncome = olIncomes.ItemByKey(IncomeKey)
        'test the pattern type
        With oIncome
            Select Case .TypeOfPattern
                Case M_Enums.PatternType.Unpredictable
                    'edit unpredictable income
                    EditUnpredictableIncome(.Key, RefreshSlider)
                Case Else
                    'edit regular income
                    EditRegularIncome(.Key, RefreshSlider)
            End Select
        End With 'oIncome
    End Sub

    ''' <summary>
    ''' Runs the outgo categories dialog. If it reports changes, the Allowance panel is redrawn, and
    ''' with RefreshSlider the Bills panel is reopened on the category chosen before the dialog.
    ''' </summary>
    Private Sub EditOutgoCategories(Optional RefreshSlider As Boolean = False)
        Dim oItem As New C_ComboboxItemWithTag
        ' Captured before the dialog opens so the previous selection's tag is still available
        ' afterwards. With RefreshSlider True, an item must be selected.
        oItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        Dim F As New F_Outgo_Categories
        With Me
            Dim oGreyOut As New C_GreyOutForm(CType(Me, Form))
            F.ShowDialog(Me)
            If F.ChangesMade Then
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
                ' Bills is shown after Allowance, so it is the panel left visible when
                ' RefreshSlider is True.
                If RefreshSlider Then ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, oItem.ItemTag)
            End If
            Dim oClearForm As New C_ClearForm(CType(Me, Form))
        End With
    End Sub
#End Region 'Private Subs
End Class
