' Event handlers for the main form's balance sheet (net worth), contacts, calculators, navigation
' and help pages. Most handlers either open a modal dialog or change a stored collection, then
' call ShowCurrentPanel(ShownMainPanel.Allowance, "", "") to redraw, and finally put focus back on
' a list view. Stored data is reached by building a collection object from a global path
' (C_NetWorthRows, C_NetWorthUpdates, C_Contacts), changing it by the row's Tag key, and calling
' Save before the redraw so the page shows what was written. Page switching goes through the
' shared field moCurrentPanel. Balance sheet deletions also set the shared flag
' gbUpdatedBalanceSheet.
Option Explicit On

Imports Ionic.Zip
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region "BalSht"

    ''' <summary>
    ''' Opens the balance sheet row dialog in NewEvent mode. The page is redrawn only when the
    ''' dialog returns OK, so a cancel leaves the lists as they were.
    ''' </summary>
    Private Sub btnBalSht_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalSht_Add.Click

        Dim oFrm As New F_Balance_Sheet_Row

        oFrm.Mode = EventMode.NewEvent

        ' C_GreyOutForm is built with this form before the modal dialog is shown. C_ClearForm is
        ' built with it after the dialog closes, whatever the result. The instances are not kept,
        ' so their constructors do the work, and the two must stay on either side of ShowDialog.
        Dim oForm As System.Windows.Forms.Form = Me
        Dim oGrey As New C_GreyOutForm(oForm)

        If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        End If
        Dim oForm1 As System.Windows.Forms.Form = Me
        Dim oClear As New C_ClearForm(oForm1)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Focus moves back to the projection list before the chart opens, not after it as in the other
    ''' handlers here.
    ''' </summary>
    Private Sub btnBalSht_ChartNetWorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalSht_ChartNetWorth.Click

        Call lvwProjection_Projection.Focus()

        Call ShowNetWorthChart()

    End Sub

    Private Sub btnBalSht_CopyPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalSht_CopyPage.Click

        ' The panel copy happens in the C_CopyPanel constructor; the object itself is not used
        ' again.
        Dim oCopy As New C_CopyPanel(pnlBalanceSheet)

        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Builds a printable net worth report. The asset and liability list views, and the total
    ''' labels, are copied into a temporary four-column ListView. That list is converted into a
    ''' ListBox, filler lines are added, and the result is handed to the print window.
    ''' </summary>
    Private Sub btnBalSht_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalSht_Print.Click

        Const sDocName As String = "Net Worth"
        Dim oTitle As New C_StringBuilder

        ' The header has three lines: the current data set name, the document name and today's
        ' short date. It is also passed to GetPrintParameters, which can cancel the print.
        oTitle.AppendString(gtCurrentDataSetName)
        oTitle.AppendString(vbNewLine)
        oTitle.AppendString(sDocName)
        oTitle.AppendString(vbNewLine)
        oTitle.AppendString(Now.ToShortDateString)

        Dim sHeader As String = oTitle.FullText

        Dim oForm As New C_FormMethods
        Dim oFrm As System.Windows.Forms.Form = Me
        If Not oForm.GetPrintParameters(oFrm, sHeader) Then
            Call lvwProjection_Projection.Focus()
            Exit Sub
        End If

        ' The temporary list has four columns: a left-aligned caption and three right-aligned
        ' amount columns. Item amounts print in column 1, subtotals in column 2 and grand totals
        ' in column 3. HeaderStyle None keeps column titles out of the copy.
        Dim oTempList As New Windows.Forms.ListView
        With oTempList
            .View = View.Details
            .HeaderStyle = ColumnHeaderStyle.None
            .Columns.Add("0", 80, HorizontalAlignment.Left)
            .Columns.Add("1", 80, HorizontalAlignment.Right)
            .Columns.Add("2", 80, HorizontalAlignment.Right)
            .Columns.Add("3", 80, HorizontalAlignment.Right)
        End With

        'Add assets rows
        Dim oNewLine As New ListViewItem
        ' Every row built here has exactly four subitems, set to a single space instead of empty
        ' text, so each printed line has all four columns.
        With oNewLine
            .SubItems(0).Text = "*** ASSETS ***"
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        oTempList.Items.Add(oNewLine)

        Dim oItem As ListViewItem
        For lNdx As Int32 = 0 To lvwBalSht_Assets.Items.Count - 1

            oItem = New ListViewItem
            ' The clone brings the source row's subitems, and two blanks are added to fill the
            ' extra print columns. The New ListViewItem on the line above is replaced straight
            ' away by the clone.
            oItem = lvwBalSht_Assets.Items(lNdx).Clone
            oItem.SubItems.Add(" ")
            oItem.SubItems.Add(" ")

            ' A subtotal row, one whose caption starts with mtTotalLine, has its first three
            ' characters replaced by "..." and its amount moved from column 1 to column 2. For
            ' example, a subtotal whose amount sat in column 1 prints with column 1 blank and the
            ' amount one column further right, set off from the item amounts above it.
            If oItem.SubItems(0).Text.StartsWith(mtTotalLine) Then
                oItem.SubItems(0).Text = "..." & oItem.SubItems(0).Text.Substring(3)
                oItem.SubItems(2).Text = oItem.SubItems(1).Text
                oItem.SubItems(1).Text = " "
            End If

            oTempList.Items.Add(oItem)

        Next

        ' A blank spacer row goes between the last asset row and the total assets line.
        oNewLine = New ListViewItem
        With oNewLine
            .SubItems(0).Text = " "
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        oTempList.Items.Add(oNewLine)

        oNewLine = New ListViewItem
        With oNewLine
            ' Total assets goes in the fourth column (index 3), right of both item amounts and
            ' subtotals. Caption and value are read from the page labels, not recomputed.
            .SubItems(0).Text = lblBalSht_TotalAssetsCaption.Text
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(lblBalSht_TotalAssets.Text)
        End With
        oTempList.Items.Add(oNewLine)

        'Add liabilities rows
        Dim oSection As New ListViewItem
        With oSection
            .SubItems(0).Text = "*** LIABILITIES ***"
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        oTempList.Items.Add(oSection)

        ' Liability rows get the same cloning and subtotal shift as the asset rows above. Any
        ' change to one loop must be made to the other to keep the printed layout matching.
        For lNdx As Int32 = 0 To lvwBalSht_Liabilities.Items.Count - 1

            oItem = New ListViewItem
            oItem = lvwBalSht_Liabilities.Items(lNdx).Clone
            oItem.SubItems.Add(" ")
            oItem.SubItems.Add(" ")

            If oItem.SubItems(0).Text.StartsWith(mtTotalLine) Then
                oItem.SubItems(0).Text = "..." & oItem.SubItems(0).Text.Substring(3)
                oItem.SubItems(2).Text = oItem.SubItems(1).Text
                oItem.SubItems(1).Text = " "
            End If

            oTempList.Items.Add(oItem)

        Next

        'Add totals rows
        For lNdx As Int32 = 0 To 3
            ' The four passes give: blank row, total liabilities row, blank row, net worth row.
            ' Only indexes 1 and 3 are filled from labels; 0 and 2 stay as spacers.
            oNewLine = New ListViewItem
            With oNewLine
                .SubItems(0).Text = " "
                .SubItems.Add(" ")
                .SubItems.Add(" ")
                .SubItems.Add(" ")

                Select Case lNdx
                    Case 1
                        .SubItems(0).Text = lblBalSht_TotalLiabilitiesCaption.Text
                        .SubItems(3).Text = lblBalSht_TotalLiabilities.Text
                    Case 3
                        .SubItems(0).Text = lblBalSht_NetWorthCaption.Text
                        .SubItems(3).Text = lblBalSht_NetWorth.Text
                End Select
            End With
            oTempList.Items.Add(oNewLine)
        Next

        ' The ListView is turned into a ListBox using the configured column spacing. Font size is
        ' set before Listbox(True) is called, so it applies to the produced list.
        Dim FormatList As New C_ConvertListviewToListbox(oTempList,
                                                         LocalINIValues.PrintColumnSpacing,
                                                         8,
                                                         True)

        FormatList.FontSize = LocalINIValues.PrintFontSize
        Dim oList As ListBox = FormatList.Listbox(True)

        'The Window/mac version of Listbox respond differently to the newline 
        'character that ListView items. This inserts strings that force the
        'Listbox version display each control correctly. The length of the 
        'inserted string is is devined by the maximum number of columns found
        'in the original ListBox.
        Dim sFill As String = " "
        ' The loop runs from the last item down to index 1. An insert at lNdx then only shifts
        ' items already visited, so no row is checked twice or skipped. Starting at 1 means no
        ' filler is placed before the first line. For example, the "*** ASSETS ***" header at
        ' index 0 gets none, while "*** LIABILITIES ***" gets a single-space line inserted above
        ' it.
        For lNdx As Integer = oList.Items.Count - 1 To 1 Step -1 'Skip the first

            Dim sString As String = oList.Items(lNdx)
            If sString.StartsWith(">>>") OrElse sString.StartsWith("***") Then
                oList.Items.Insert(lNdx, sFill)
            End If
        Next

        ' The print source takes the finished ListBox plus the header, the centring setting and
        ' the footer text. The print window is then shown with this form passed in.
        Dim oPrintSource As New C_Print_Source(oList)

        'Set the footnote
        oPrintSource.HeaderText = sHeader
        oPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        oPrintSource.FooterText = gtPreparedWith
        Dim oPrintForm As New F_Print_Window

        oPrintForm.DocumentName = sDocName
        oPrintForm.Go(oPrintSource, oFrm)

        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Edits the selected balance sheet row. The assets list is checked first, so when both lists
    ''' have a selection the asset row wins. The right-click handlers below clear the other list's
    ''' selection for this reason. The row's Tag holds the key passed to the dialog as Key.
    ''' </summary>
    Private Sub cmnuBalSht_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBalSht_Edit.Click

        Dim oSelectedItem As ListViewItem

        If lvwBalSht_Assets.SelectedItems.Count > 0 Then
            oSelectedItem = lvwBalSht_Assets.SelectedItems(0)
        ElseIf lvwBalSht_Liabilities.SelectedItems.Count > 0 Then
            oSelectedItem = lvwBalSht_Liabilities.SelectedItems(0)
        Else
            Exit Sub
        End If

        Dim oFrm As New F_Balance_Sheet_Row

        oFrm.Mode = EventMode.EditEvent
        oFrm.Key = oSelectedItem.Tag.ToString

        Dim oForm As System.Windows.Forms.Form = Me
        Dim oGrey As New C_GreyOutForm(oForm)

        If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        End If

        Dim oForm1 As System.Windows.Forms.Form = Me
        Dim oClear As New C_ClearForm(oForm1)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the selected row from whichever of the three lists has keyboard focus; it does not
    ''' look at selection alone as the edit handler does. With no focused list, or no selection in
    ''' the focused one, it exits without asking.
    ''' </summary>
    Private Sub cmnuBalSht_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBalSht_Delete.Click

        Dim oItem As ListViewItem
        Dim sCaption As String = String.Empty
        Dim sWhat As String = String.Empty

        If lvwBalSht_Assets.Focused Then
            If lvwBalSht_Assets.SelectedItems.Count > 0 Then
                oItem = lvwBalSht_Assets.SelectedItems(0)
                sCaption = "Assets"
                sWhat = oItem.SubItems.Item(0).Text
            Else
                Exit Sub
            End If
        ElseIf lvwBalSht_Liabilities.Focused Then
            If lvwBalSht_Liabilities.SelectedItems.Count > 0 Then
                oItem = lvwBalSht_Liabilities.SelectedItems(0)
                sCaption = "Liabilities"
                sWhat = oItem.SubItems.Item(0).Text
            Else
                Exit Sub
            End If
        ElseIf lvwBalSht_History.Focused Then
            If lvwBalSht_History.SelectedItems.Count > 0 Then
                oItem = lvwBalSht_History.SelectedItems(0)
                sCaption = "History"
                ' History rows are described by their second column (index 1). Asset and liability
                ' rows use the first.
                sWhat = oItem.SubItems.Item(1).Text
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Dim oMessage As New C_StringBuilder
        Dim oForm As New C_FormMethods
        With oMessage
            .Clear()
            .AppendString("Delete ")
            .AppendString(sWhat)
            .AppendString(" from ")
            .AppendString(sCaption)
            .AppendString("?")
            ' The message reads, for example, "Delete Savings from Assets?". Declining returns
            ' focus and leaves the stored data untouched.
            If Not oForm.UserIsSerious(.FullText, "Serious?", False, False) Then
                Call lvwProjection_Projection.Focus()
                Exit Sub
            End If
        End With

        ' History entries are removed from the net worth history store. Assets and liabilities
        ' share one balance sheet store, keyed by the row's Tag. Only the balance sheet branch
        ' sets gbUpdatedBalanceSheet, so deleting history does not raise that flag.
        If sCaption = "History" Then
            Dim oHistory As New C_NetWorthUpdates(gtApp_NetWorth_History_Path)
            Call oHistory.RemoveByKey(oItem.Tag.ToString)
            Call oHistory.Save()
        Else
            Dim oBalanceSheet As New C_NetWorthRows(gtApp_Balance_Sheet_Path)
            Call oBalanceSheet.RemoveByKey(oItem.Tag.ToString)
            Call oBalanceSheet.Save()
            gbUpdatedBalanceSheet = True
        End If

        ' The redraw comes after Save so the lists are rebuilt from the data just written.
        Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' On right-click with a row selected, the liabilities selection is cleared first. The edit
    ''' handler, which prefers assets, then acts on this row. The menu is only shown when the row's
    ''' Tag key is found in the balance sheet store; rows with any other Tag get no menu.
    ''' </summary>
    Private Sub lvwBalSht_Assets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_Assets.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwBalSht_Assets.SelectedItems.Count > 0 Then

                Dim oLV As New C_ListviewMethods
                Call oLV.UnselectAllItems(lvwBalSht_Liabilities)

                Dim oItem As ListViewItem = lvwBalSht_Assets.SelectedItems(0)
                Dim oBalanceSheet As New C_NetWorthRows(gtApp_Balance_Sheet_Path)

                If Not IsNothing(oBalanceSheet.ItemByKey(oItem.Tag.ToString)) Then
                    Call HandleRightClickOnBalSht(oItem, False)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the assets handler: the assets selection is cleared so the edit handler falls
    ''' through to the liabilities list.
    ''' </summary>
    Private Sub lvwBalSht_Liabilities_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_Liabilities.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwBalSht_Liabilities.SelectedItems.Count > 0 Then

                Dim oLV As New C_ListviewMethods
                Call oLV.UnselectAllItems(lvwBalSht_Assets)

                Dim oItem As ListViewItem = lvwBalSht_Liabilities.SelectedItems(0)
                Dim oBalanceSheet As New C_NetWorthRows(gtApp_Balance_Sheet_Path)

                If Not IsNothing(oBalanceSheet.ItemByKey(oItem.Tag.ToString)) Then
                    Call HandleRightClickOnBalSht(oItem, False)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the asset and liability handlers, this one does not check the Tag against a store
    ''' before showing the menu. It passes True to mark the row as a history row.
    ''' </summary>
    Private Sub lvwBalSht_History_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_History.MouseUp
        'MouseUp cooresponds ti Windows PopupMenu method

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwBalSht_History.SelectedItems.Count > 0 Then
                Dim oItem As ListViewItem
                oItem = lvwBalSht_History.SelectedItems(0)
                Call HandleRightClickOnBalSht(oItem, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does nothing but refocus when the history list is already empty. Otherwise, after
    ''' confirmation, all history is cleared and saved before the page is redrawn.
    ''' </summary>
    Private Sub picBalSht_ClearHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBalSht_ClearHistory.Click

        If lvwBalSht_History.Items.Count > 0 Then

            Dim oForm As New C_FormMethods

            If Not oForm.UserIsSerious("All History will be permanently deleted", "Serious?", True, True) Then
                Call lvwProjection_Projection.Focus()
                Exit Sub
            End If

            Dim oHistory As New C_NetWorthUpdates(gtApp_NetWorth_History_Path)
            Call oHistory.Clear()
            Call oHistory.Save()

            Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        End If
        Call lvwProjection_Projection.Focus()

    End Sub

#End Region

#Region "Contacts"

    ''' <summary>
    ''' After the contact setup runs, both the contacts page and the favourite contacts are rebuilt
    ''' so any change shows in each.
    ''' </summary>
    Private Sub btnContacts_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContacts_Edit.Click

        Call SetupContact()
        Call PopulatePage_Contacts()
        Call PopulateFavContacts()
        Call lvwContacts_Contacts.Focus()

    End Sub

    ''' <summary>
    ''' Each of these combo box handlers only redraws the current page, which reads the new
    ''' selection while rebuilding.
    ''' </summary>
    Private Sub cmbContacts_BillInfo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContacts_BillInfo.SelectedIndexChanged

        Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmbContacts_BillOutgoCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContacts_BillOutgoCategory.SelectedIndexChanged

        Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmbContacts_CCInfo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContacts_CCInfo.SelectedIndexChanged

        Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmbContacts_Contacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContacts_Contacts.SelectedIndexChanged

        Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Shows bill info only when a row is selected, keyed by its Tag. The page and favourites are
    ''' rebuilt in either case, and focus then goes to the credit cards list rather than the bills
    ''' list.
    ''' </summary>
    Private Sub lvwContacts_Bills_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts_Bills.Click

        If lvwContacts_Bills.SelectedItems.Count > 0 Then
            Call ShowBillsInfo(lvwContacts_Bills.SelectedItems(0).Tag.ToString)
        End If
        Call PopulatePage_Contacts()
        Call PopulateFavContacts()
        Call lvwContacts_CreditCards_New.Focus()

    End Sub

    ''' <summary>
    ''' Displays the contact whose key is in the selected row's Tag; with no selection, only focus
    ''' changes.
    ''' </summary>
    Private Sub lvwContacts_Contacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts_Contacts.Click

        If lvwContacts_Contacts.SelectedItems.Count > 0 Then
            Call DisplayContact(lvwContacts_Contacts.SelectedItems(0).Tag.ToString)
        End If
        Call lvwContacts_Contacts.Focus()

    End Sub

    ''' <summary>
    ''' Same flow as the bills handler: show info for the selected card by Tag, rebuild the contacts
    ''' page and favourites, and keep focus on the card list.
    ''' </summary>
    Private Sub lvwContacts_CreditCards_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwContacts_CreditCards_New.Click

        If lvwContacts_CreditCards_New.SelectedItems.Count > 0 Then Call ShowCreditCardInfo(lvwContacts_CreditCards_New.SelectedItems(0).Tag.ToString)
        Call PopulatePage_Contacts()
        Call PopulateFavContacts()
        Call lvwContacts_CreditCards_New.Focus()

    End Sub

#End Region

#Region "Calculators"

    ''' <summary>
    ''' Each of these four buttons passes its own CalculatorButton value to SetCalculators, which
    ''' picks the calculator group to show.
    ''' </summary>
    Private Sub btnCalculators_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Income.Click

        SetCalculators(CalculatorButton.Income)

    End Sub

    Private Sub btnCalculators_Saving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Saving.Click

        SetCalculators(CalculatorButton.Savings)

    End Sub

    Private Sub btnCalculators_Debt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Debt.Click

        SetCalculators(CalculatorButton.Debt)

    End Sub

    Private Sub btnCalculators_Links_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Links.Click

        SetCalculators(CalculatorButton.Links)

    End Sub

    Private Sub btnCalculators_NetHourlyRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_NetHourlyRate.Click

        ' The net hourly rate dialog is reused as a picker: its OK button is relabelled "Copy",
        ' and on OK the rate text is copied to the clipboard. The empty second argument to
        ' CopyToClipboard is passed where the URL copy below passes a confirmation message.
        Dim oFrm As New F_Calculate_Net

        With oFrm
            .btnOK.Text = "Copy"
            .tlpTooltip.SetToolTip(.btnOK, "Copy net hourly rate (Enter)")
        End With

        Dim oForm As System.Windows.Forms.Form = Me
        Dim oGrey As New C_GreyOutForm(oForm)

        If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim oString As New C_StringMethods
            Call oString.CopyToClipboard(oFrm.txtNetHourlyRate.Text, "")
        End If

        Dim oForm1 As System.Windows.Forms.Form = Me
        Dim oClear As New C_ClearForm(oForm1)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The calculator buttons from here on share one pattern: create the calculator form and hand
    ''' it, with this form as owner, to DisplayDialogForm, then return focus to the projection list.
    ''' </summary>
    Private Sub btnCalculators_AnnualPercentYield_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AnnualPercentYield.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_AnnualPercentYield
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_AnnuityOrdinaryDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AnnuityOrdinaryDue.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_AnnuityOrdinaryDue
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_GrowingAnnuity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_GrowingAnnuity.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_AnnuityGrowing
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_PaymentAnnuity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_PaymentAnnuity.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_AnnuityPayment
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_SolvingForN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_SolveForN.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_AnnuitySolveForN
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_CompoundInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_CompoundInterest.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_CompoundInterest
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_SimpleInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_SimpleInterest.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_SimpleInterest
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub


    ''' <summary>
    ''' Same DisplayDialogForm pattern as the other calculator buttons, with the doubling time form.
    ''' </summary>
    Private Sub btnCalculators_DoublingTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_DoublingTime.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_DoublingTime
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The loan calculators follow the same pattern; only the form type differs.
    ''' </summary>
    Private Sub btnCalculators_AmortizeLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AmortizeLoan.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Amortize
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_LoanPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LoanPayment.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Payment
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_BalloonLoanPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_BalloonLoanPayment.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Balloon_Loan_Payment
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_LoanInterestRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LoanInterestRate.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Interest_Rate
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub


    Private Sub btnCalculators_NumberOfPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_NumberOfPayments.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Number_Of_Payments
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_RemainingBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_RemainingBalance.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_Loan_Remaining_Balance
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The debt calculators use the same dialog pattern as the loan ones.
    ''' </summary>
    Private Sub btnCalculators_OneDebt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_OneDebt.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_DebtPayoffPlan
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnCalculators_DebtSnowball_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_DebtSnowball.Click

        Dim oForm As New C_FormMethods
        Dim oFrm1 As System.Windows.Forms.Form = New F_DebtSnowball
        Dim oFrm2 As System.Windows.Forms.Form = Me
        Call oForm.DisplayDialogForm(oFrm1, oFrm2)

        Call lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Handles both the Go button and a double-click on the link list. The URL is read from the
    ''' second column (index 1) and trimmed, so a cell holding only spaces counts as empty and shows
    ''' the error instead of opening anything.
    ''' </summary>
    Private Sub btnCalculators_LinkGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LinkGo.Click, lvwCalculators_Links.MouseDoubleClick


        If lvwCalculators_Links.SelectedItems.Count > 0 Then
            Dim sURL As String = Trim(lvwCalculators_Links.SelectedItems(0).SubItems(1).Text)

            If sURL.Length > 0 Then
                ' Opening the site happens in the C_OpenWebsite constructor; the instance is not
                ' used again. The same is true of C_DisplayError in the else branch.
                Dim oLink As New C_OpenWebsite(sURL)
            Else
                Dim oError As New C_DisplayError("There is no URL for the selected link", "Error", False)
            End If

        End If
        Call lvwCalculators_Links.Focus()

    End Sub

    ''' <summary>
    ''' Uses the same URL column and empty-after-trim rule as the Go handler, but copies to the
    ''' clipboard with a confirmation message instead of opening the link.
    ''' </summary>
    Private Sub btnCalculators_LinkCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LinkCopy.Click

        If lvwCalculators_Links.SelectedItems.Count > 0 Then
            Dim sURL As String = Trim(lvwCalculators_Links.SelectedItems(0).SubItems(1).Text)

            If sURL.Length > 0 Then
                Dim oString As New C_StringMethods
                Call oString.CopyToClipboard(sURL, "URL copied to clipboard")
            Else
                Dim oError As New C_DisplayError("There is no URL for the selected link", "Error", False)
            End If

        End If
        Call lvwCalculators_Links.Focus()

    End Sub

    ''' <summary>
    ''' Calculator links are added through the contact dialog in AddCalculatorLink mode. On OK the
    ''' link list is rebuilt and the new entry is selected by its ContactKey. Marking it Focused as
    ''' well makes the keyboard focus row match the selection.
    ''' </summary>
    Private Sub btnCalculators_AddLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AddLink.Click

        Dim oFrm As New F_Contact
        oFrm.Mode = EventMode.AddCalculatorLink

        Dim oForm As System.Windows.Forms.Form = Me
        Dim oGrey As New C_GreyOutForm(oForm)

        If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Call PopulatePage_Calculators()

            Dim oLV As New C_ListviewMethods
            Call oLV.SelectItemByTag(lvwCalculators_Links, oFrm.ContactKey, True)

            If lvwCalculators_Links.SelectedItems.Count > 0 Then
                lvwCalculators_Links.SelectedItems(0).Focused = True
            End If

        End If

        Dim oForm1 As System.Windows.Forms.Form = Me
        Dim oClear As New C_ClearForm(oForm1)

        lvwCalculators_Links.Focus()

    End Sub

    ''' <summary>
    ''' Links live in the contacts store, so removal loads C_Contacts from the contacts path,
    ''' removes by the row's Tag and saves. The page is rebuilt only when the user confirms.
    ''' </summary>
    Private Sub btnCalculators_RemoveLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_RemoveLink.Click

        If lvwCalculators_Links.SelectedItems.Count > 0 Then
            Dim oSelected As ListViewItem = lvwCalculators_Links.SelectedItems(0)
            Dim oForm As New C_FormMethods

            If oForm.UserIsSerious("Calculator link " & oSelected.SubItems(0).Text & " will be permanently deleted", "Serious?", True, True) Then
                Dim oContacts As New C_Contacts(gtApp_Contacts_Path)
                Call oContacts.RemoveByKey(oSelected.Tag.ToString)
                Call oContacts.Save()
                Call PopulatePage_Calculators()
            End If
        End If
        Call lvwCalculators_Links.Focus()

    End Sub

    ''' <summary>
    ''' One paint handler serves all four calculator group boxes. The painting is done in the
    ''' C_PaintGroupBox constructor with True, while the help group boxes pass False.
    ''' </summary>
    Private Sub grpCalculators_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpCalculators_Links.Paint, grpCalculators_Debt.Paint, grpCalculators_Saving.Paint, grpCalculators_Income.Paint

        Dim oGroupBox As New C_PaintGroupBox(e.Graphics, sender, True)

    End Sub

#End Region

#Region "Back to budget"

    ''' <summary>
    ''' Shared by the "back to budget" labels on several pages and two help menu items. The target
    ''' is stored in moCurrentPanel before the redraw, and the redraw call passes the same Allowance
    ''' argument as a plain refresh, so the field decides which page comes up. When the projection
    ''' page is already current, nothing happens.
    ''' </summary>
    Private Sub lblCalculators_BackToBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCalculators_BackToBudget.Click,
             lblContacts_BackToBudget.Click, lblBalSht_BackToBudget.Click, lblDTI_BackToBudget.Click,
            cmnuHelp_Spreadsheet_GoTo.Click, cmnuHelp_CashPlan_GoToPage.Click, lblSupport_BackToBudget.Click

        If moCurrentPanel <> ShownMainPanel.Projection Then
            moCurrentPanel = ShownMainPanel.Projection
            Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        End If

    End Sub

#End Region

#Region "Help back and forth"

    ''' <summary>
    ''' Same switch as the back-to-budget handler, with Support as the target. It is skipped when
    ''' the support page is already current.
    ''' </summary>
    Private Sub lblCalculators_ToHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCalculators_ToHelp.Click, lblBalSht_BackToHelp.Click, lblContacts_BackToHelp.Click, lblDTI_BackToHelp.Click

        If moCurrentPanel <> ShownMainPanel.Support Then
            moCurrentPanel = ShownMainPanel.Support
            Call ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        End If

    End Sub

#End Region

#Region "Calculators 2"

    ''' <summary>
    ''' On a right-click with a selection, the key is read from Tag before DisplayCalculatorLink
    ''' runs, so the same row can be reselected by that key afterwards. Focus goes back to the list
    ''' whether or not anything was shown.
    ''' </summary>
    Private Sub lvwCalculators_Links_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCalculators_Links.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwCalculators_Links.SelectedItems.Count > 0 Then
                Dim sKey As String = lvwCalculators_Links.SelectedItems(0).Tag.ToString
                Call DisplayCalculatorLink(sKey)
                Dim oLV As New C_ListviewMethods
                Call oLV.SelectItemByTag(lvwCalculators_Links, sKey, True)
            End If
        End If
        Call lvwCalculators_Links.Focus()

    End Sub

    ''' <summary>
    ''' Gives the link list focus as soon as the pointer enters it, without needing a click.
    ''' </summary>
    Private Sub lvwCalculators_Links_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCalculators_Links.MouseEnter

        Call lvwCalculators_Links.Focus()

    End Sub

#End Region

#Region "Help"

    ''' <summary>
    ''' Paints the two help group boxes through C_PaintGroupBox with False, unlike the calculator
    ''' boxes.
    ''' </summary>
    Private Sub grpHelp_CashPlan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpHelp_CashPlan.Paint, grpHelp_CashPlanItems.Paint

        Dim oGroupBox As New C_PaintGroupBox(e.Graphics, sender, False)

    End Sub

    ''' <summary>
    ''' While mbIgnoreCheckedChange is set, changes to the box are not saved. Otherwise the new
    ''' state goes into ShowHelpAtStartup and is written out at once with WriteDSKey.
    ''' </summary>
    Private Sub chkHelp_ShowHelp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHelp_ShowHelp.CheckedChanged

        If Not mbIgnoreCheckedChange Then
            GlobalINIValues.ShowHelpAtStartup = chkHelp_ShowHelp.Checked
            Call GlobalINIValues.WriteDSKey()
        End If

    End Sub

    ''' <summary>
    ''' Each help button passes itself as sender and its own context menu to ShowHelpMenu, with True
    ''' in every case shown here.
    ''' </summary>
    Private Sub btnHelp_CashPlans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_CashPlans.Click

        Call ShowHelpMenu(sender, cmnuHelp_CashPlans, True)

    End Sub

    Private Sub btnHelp_GettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_CashPlan.Click

        Call ShowHelpMenu(sender, cmnuHelp_CashPlan, True)

    End Sub

    Private Sub btnHelp_Contacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Contacts.Click

        Call ShowHelpMenu(sender, cmnuHelp_Contacts, True)

    End Sub

    Private Sub btnHelp_Calculators_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Calculators.Click

        Call ShowHelpMenu(sender, cmnuHelp_Calculators, True)

    End Sub

    Private Sub btnHelp_CashPlan_Spreadsheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_CashPlan_Spreadsheet.Click

        Call ShowHelpMenu(sender, cmnuHelp_Spreadsheet, True)

    End Sub

    Private Sub btnHelp_DTIRatio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_DTIRatio.Click

        Call ShowHelpMenu(sender, cmnuHelp_DTI, True)

    End Sub

    Private Sub btnHelp_NetWorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_NetWorth.Click

        Call ShowHelpMenu(sender, cmnuHelp_NetWorth, True)

    End Sub


    Private Sub btnHelp_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Income.Click

        Call ShowHelpMenu(sender, cmnuHelp_Income, True)

    End Sub

    Private Sub btnHelp_CheckingAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_CheckingAccount.Click

        Call ShowHelpMenu(sender, cmnuHelp_CheckingAccount, True)

    End Sub

    Private Sub btnHelp_Spending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Spending.Click

        Call ShowHelpMenu(sender, cmnuHelp_Spending, True)

    End Sub

    Private Sub btnHelp_Bills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Bills.Click

        Call ShowHelpMenu(sender, cmnuHelp_Bills, True)

    End Sub

    Private Sub btnHelp_CreditCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_CreditCards.Click

        Call ShowHelpMenu(sender, cmnuHelp_CreditCards, True)

    End Sub


    Private Sub btnHelp_SinkingFunds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_SinkingFunds.Click

        Call ShowHelpMenu(sender, cmnuHelp_SinkingFunds, True)

    End Sub

    Private Sub btnHelp_Savings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_Savings.Click

        Call ShowHelpMenu(sender, cmnuHelp_Savings, True)

    End Sub

    ''' <summary>
    ''' These menu items close the help flow by switching to the slider for the matching page, here
    ''' income.
    ''' </summary>
    Private Sub cmnuHelp_Income_OpenSlider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuHelp_Income_OpenSlider.Click


        Call SwitchToSlider(ShownMainPanel.Income)

    End Sub

    Private Sub cmnuHelp_CheckingAccount_OpenSlider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuHelp_CheckingAccount_OpenSlider.Click


        Call SwitchToSlider(ShownMainPanel.HubAccount)

    End Sub

    Private Sub cmnuHelp_Spending_OpenSlider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuHelp_Spending_OpenSlider.Click

        Call SwitchToSlider(ShownMainPanel.SpendingMoney)

    End Sub

    ''' <summary>
    ''' When the bills subtotal option is checked on the spreadsheet menu, the bills subtotal is
    ''' turned on before switching to the bills slider. When it is unchecked, the slider opens
    ''' without that call.
    ''' </summary>
    Private Sub cmnuHelp_Bills_OpenSlider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuHelp_Bills_OpenSlider.Click

        If mnuProjection_Spreadsheet_Subtotal_Bills.Checked Then
            Call SetSubtotal(Subtotal.Bills, True, True)
        End If

        Call SwitchToSlider(ShownMainPanel.Bills)

    End Sub


#End Region

End Class
