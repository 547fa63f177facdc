' Handles user actions on the main form's slide-in panels for bills, credit cards, special-focus
' items (held as C_Sinking_Fund records) and savings, and on the debt-to-income panel. Most
' handlers take the key stored in the selected ListView row's Tag and then either open an editing
' dialog or change the record. To change a record they load its collection from the matching
' gtApp_*_Path file, modify it and save it. They then redraw by calling ShowCurrentPanel for
' Allowance, followed by ShowCurrentPanel or OpenSlider for the panel in use. Most dialogs are
' bracketed by constructing C_GreyOutForm before ShowDialog and C_ClearForm after it. The shared
' flag mbIgnoreIndexChange lets code change the category combo box without re-running its handler,
' and the debt-to-income print path merges the two ratio lists into one printable ListBox.
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Bills "

#Region "Buttons"

    ''' <summary>
    ''' Opens F_Bill in new-bill mode with the category currently chosen in the combo box preset,
    ''' then redraws; after OK the Bills panel is reopened on the category picked inside the dialog,
    ''' which may differ from the starting one, and after cancel it is reopened with an empty tag.
    ''' </summary>
    Private Sub btnBills_Add_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                               Handles btnBills_Add.Click

        Dim oOut = New C_ComboboxMethods
        Dim ofrm As New F_Bill
        With ofrm
            .Mode = M_Enums.EventMode.NewEvent
            ' ComboboxItemTagAsString reads the Tag of the combo's selected item, so a new bill
            ' starts in the category the user is viewing.
            .OutgoCategoryKey = oOut.ComboboxItemTagAsString(cmbBills_OutgoCategory)
        End With

        ' Constructed only for what its constructor does to this form, as the variable is never
        ' read again; the C_ClearForm constructed after the dialog closes is its counterpart.
        Dim oGreyOut As New C_GreyOutForm(Me)

        ofrm.ShowDialog(Me)
        If ofrm.DialogResult = DialogResult.OK Then
            Dim oCategoryItem As New C_ComboboxItemWithTag
            ' The category is read from the dialog's own combo after it has closed, which is why
            ' the dialog instance is still used here.
            oCategoryItem = CType(ofrm.cmbCategories.SelectedItem, C_ComboboxItemWithTag)

            ' Two-step refresh used throughout this file: the Allowance panel is redrawn first,
            ' then the slider panel is shown again, here with the category of the bill just saved.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, oCategoryItem.ItemTag, "")
        Else
            ' Cancelled: the same two-step redraw, but with an empty category tag.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, "", "")
        End If

        Dim oClear As New C_ClearForm(Me)
        ' Focus goes back to the projection list, as nearly every handler here does when it
        ' finishes.
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Duplicates the selected bill by passing CloneBill the name shown in column 1 and the record
    ''' key held in the row's Tag, then redraws on the combo's current category. SelectedItems(0) is
    ''' read without a count check, so a row must be selected when this runs.
    ''' </summary>
    Private Sub btnBills_Clone_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles btnBills_Clone.Click

        Dim ocItem As C_ComboboxItemWithTag = _
            CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        Dim oItem As ListViewItem = lvwBills_Bills.SelectedItems(0)
        CloneBill(oItem.SubItems(1).Text, oItem.Tag.ToString)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, ocItem.ItemTag, "")
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the bill whose key is in the selected row's Tag, then redraws on the category that
    ''' was selected beforehand. A row must be selected, since SelectedItems(0) is read without a
    ''' count check.
    ''' </summary>
    Private Sub btnBills_Delete_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnBills_Delete.Click

        Dim ocItem As C_ComboboxItemWithTag = _
            CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        Dim oItem As ListViewItem = lvwBills_Bills.SelectedItems(0)

        DeleteBill(oItem.Tag.ToString)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, ocItem.ItemTag, "")
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The panels are redrawn only when ReorderBills returns True; otherwise the list is left as it
    ''' was and only focus moves.
    ''' </summary>
    Private Sub btnBills_ReorderBills_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                        Handles btnBills_ReorderBills.Click

        Dim ocItem As C_ComboboxItemWithTag = _
                    CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

        If ReorderBills(ocItem.ItemTag) Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, ocItem.ItemTag, "")
        End If
        lvwProjection_Projection.Focus()

    End Sub

#End Region

#Region " Drop-down Box "

    ''' <summary>
    ''' Rebuilds the bills list for the chosen category from the bills file and updates the
    ''' dependent buttons. The whole body is skipped while mbIgnoreIndexChange is set, which is how
    ''' code changes the selection without triggering a reload.
    ''' </summary>
    Private Sub cmbBills_OutgoCategory_SelectedIndexChanged(ByVal sender As Object, _
                                                            ByVal e As System.EventArgs) _
                                                        Handles cmbBills_OutgoCategory.SelectedIndexChanged

        Dim bShouldFocus As Boolean = True     ' Should focus on the comboBox?

        If Not mbIgnoreIndexChange Then
            Dim oItem As New C_ComboboxItemWithTag

            oItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
            ' No selection: fall back to the first entry. With three items and SelectedIndex -1,
            ' index 0 is selected, the nested SelectedIndexChanged this raises sees the flag and
            ' does nothing, and this call continues with Items(0). An empty combo exits before the
            ' list is cleared.
            If IsNothing(oItem) Then
                If cmbBills_OutgoCategory.Items.Count > 0 Then
                    ' The flag stops the event raised by setting SelectedIndex from loading the
                    ' list a second time; it is cleared straight afterwards, since while set every
                    ' later selection change would be ignored.
                    mbIgnoreIndexChange = True
                    cmbBills_OutgoCategory.SelectedIndex = 0
                    mbIgnoreIndexChange = False
                    oItem = CType(cmbBills_OutgoCategory.Items(0), C_ComboboxItemWithTag)
                Else
                    ' No combo box items, so stop processing.
                    Exit Sub
                End If
            End If

            ' BeginUpdate and EndUpdate suspend repainting, so the clear and all the row additions
            ' are drawn once.
            lvwBills_Bills.BeginUpdate()

            lvwBills_Bills.Items.Clear()
            ' Bills are read again from gtApp_Bills_Path on each category change, so the list
            ' reflects the saved file.
            Dim oBills As New C_Bills(gtApp_Bills_Path)

            Dim oLVI As ListViewItem
            Dim tActive As String
            Dim nBalance As Decimal
            Dim oStrMeth As New C_StringMethods

            ' Row layout used by other handlers here: columns 0 and 3 both hold the active marker,
            ' column 1 the bill name (passed to CloneBill), column 2 the pattern kind, column 4
            ' the ledger balance, and the Tag holds the bill key.
            For Each oBill As C_Bill In oBills.ItemsByOutgoCategory(oItem.ItemTag)

                ' Active bills show "Yes" and inactive ones a single space; the double-click
                ' toggle compares against exactly "Yes".
                If oBill.Active = True Then
                    tActive = "Yes"
                Else
                    tActive = " "
                End If

                oLVI = New ListViewItem
                With oLVI
                    .SubItems(0).Text = tActive
                    .SubItems.Add(oBill.Name)
                    ' Only PatternType.Unpredictable is labelled Unscheduled; every other pattern
                    ' value is shown as Regular.
                    Select Case oBill.TypeOfPattern
                        Case M_Enums.PatternType.Unpredictable
                            .SubItems.Add("Unscheduled")
                        Case Else
                            .SubItems.Add("Regular")
                    End Select
                    .SubItems.Add(tActive)
                    nBalance = oBill.LedgerBalance
                    ' A zero balance is shown as a blank cell rather than a formatted zero; any
                    ' other value, negative included, goes through MoneyFormat.
                    If nBalance <> 0 Then
                        .SubItems.Add(oStrMeth.MoneyFormat(nBalance, _
                                            True, 2, False))
                    Else
                        .SubItems.Add(" ")
                    End If
                    ' The other bill handlers find the record again through this key rather than
                    ' through the visible text.
                    .Tag = oBill.Key
                End With
                lvwBills_Bills.Items.Add(oLVI)

            Next

            lvwBills_Bills.EndUpdate()

            ' Called after the refill because Items.Clear discarded the previous selection.
            SetBillSliderButtons()

            ' Reordering needs at least two bills: with 0 or 1 rows the button is disabled, and
            ' with 2 or more it is enabled.
            If lvwBills_Bills.Items.Count > 1 Then
                btnBills_ReorderBills.Enabled = True
            Else    ' zero or one bill
                btnBills_ReorderBills.Enabled = False
            End If

            cmbBills_OutgoCategory.Focus()
        End If

    End Sub

#End Region

#Region "Label Links"

    ''' <summary>
    ''' Shows contact information for the first selected bill; when no row is selected nothing
    ''' happens.
    ''' </summary>
    Private Sub lnkBills_ContactInfo_LinkClicked(ByVal sender As System.Object, _
                                                 ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                             Handles lnkBills_ContactInfo.LinkClicked

        If lvwBills_Bills.SelectedItems.Count > 0 Then
            ShowBillsInfo(lvwBills_Bills.SelectedItems(0).Tag.ToString)
        End If

    End Sub

#End Region

#Region "ListView"

    ''' <summary>
    ''' Toggles the active flag of the selected bill, saves it and redraws. The marker in column 3
    ''' is flipped first and its new text decides the stored value, so "Yes" becomes a space with
    ''' Active = False, and a space becomes "Yes" with Active = True.
    ''' </summary>
    Private Sub lvwBills_Bills_MouseDoubleClick(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.MouseEventArgs) _
                                            Handles lvwBills_Bills.MouseDoubleClick

        If lvwBills_Bills.SelectedItems.Count > 0 Then
            Dim ocItem As C_ComboboxItemWithTag = _
                CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
            Dim oItem As ListViewItem = lvwBills_Bills.SelectedItems(0)
            Select Case oItem.SubItems(3).Text
                Case "Yes"
                    oItem.SubItems(3).Text = " "
                Case Else
                    oItem.SubItems(3).Text = "Yes"
            End Select

            ' The whole bills file is loaded, the record is located by the key in Tag, put back at
            ' the same index and the full collection saved.
            Dim oBills As New C_Bills(gtApp_Bills_Path)
            Dim iBill As Integer = oBills.IndexOf(oItem.Tag.ToString)
            Dim oBill As C_Bill = oBills.Items(iBill)
            Select Case oItem.SubItems(3).Text
                Case "Yes"
                    oBill.Active = True
                Case Else
                    oBill.Active = False
            End Select
            oBills.Item(iBill) = oBill
            oBills.Save()

            ' The redraw repaints both marker columns and the Allowance panel from the saved data,
            ' so column 0 catches up with the toggled column 3.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, ocItem.ItemTag, "")
        End If

    End Sub

    ''' <summary>
    ''' A right-button release on a selected row opens the editor through EditBill with the row key,
    ''' True and the current category tag; other buttons do nothing here.
    ''' </summary>
    Private Sub lvwBills_Bills_MouseUp(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.MouseEventArgs) _
                                  Handles lvwBills_Bills.MouseUp

        If e.Button = MouseButtons.Right Then
            If lvwBills_Bills.SelectedItems.Count > 0 Then
                Dim ocItem As C_ComboboxItemWithTag = _
                    CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
                Dim oItem As ListViewItem = lvwBills_Bills.SelectedItems(0)
                EditBill(oItem.Tag.ToString, True, ocItem.ItemTag)
            End If
        End If

    End Sub

    Private Sub lvwBills_Bills_SelectedIndexChanged(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                                                Handles lvwBills_Bills.SelectedIndexChanged

        ' Keeps the bill slider buttons in step with the current selection.
        SetBillSliderButtons()

    End Sub

#End Region

#Region "Slider buttons"


    ''' <summary>
    ''' Only the Allowance panel is redrawn, without the second ShowCurrentPanel call the other bill
    ''' handlers make.
    ''' </summary>
    Private Sub picBills_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBills_Cancel.Click
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Links "

    ''' <summary>
    ''' Opens the outgo category editor; if it reports changes, the combo box is refilled and the
    ''' category selected before is found again by its tag.
    ''' </summary>
    Private Sub picEditCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEditCategory.Click


        ' Captured before the dialog so the selection can be restored once the combo has been
        ' rebuilt.
        Dim ocItem As C_ComboboxItemWithTag = _
            CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)


        Dim oCombo As New C_ComboboxMethods

        Dim ofrm As New F_Outgo_Categories
        ofrm.ShowDialog()
        If ofrm.ChangesMade Then
            ' Constructed for its effect on cmbBills_OutgoCategory; the object is not used
            ' afterwards.
            Dim obj As New C_Populate_Categories(cmbBills_OutgoCategory, False)
            ' Skipped when nothing was selected before the dialog opened.
            If ocItem IsNot Nothing Then oCombo.SelectComboboxItemByTag(cmbBills_OutgoCategory, ocItem.ItemTag)
        End If
        cmbBills_OutgoCategory.Focus()

    End Sub

#End Region

#End Region

#Region " Credit Cards "

#Region " Buttons "

    ''' <summary>
    ''' The dialog result is not checked here, so both panels are redrawn whether the new card was
    ''' saved or cancelled.
    ''' </summary>
    Private Sub btnCreditCards_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreditCards_Add.Click
        Dim ofrm As New F_Credit_Card
        With ofrm
            .Mode = M_Enums.EventMode.NewEvent
        End With

        Dim oGreyOut As New C_GreyOutForm(Me)

        ofrm.ShowDialog(Me)

        Dim oClear As New C_ClearForm(Me)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        ShowCurrentPanel(M_Enums.ShownMainPanel.CreditCards, "", "")
        lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the card whose key is in the selected row's Tag and reopens the slider through
    ''' OpenSlider. A row must be selected, since SelectedItems(0) is read without a count check.
    ''' </summary>
    Private Sub btnCreditCards_Delete_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                         Handles btnCreditCards_Delete.Click

        Dim oItem As ListViewItem = lvwCreditCards_Cards.SelectedItems(0)
        DeleteCreditCard(oItem.Tag.ToString)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.CreditCards)

    End Sub

    Private Sub btnCreditCards_Reorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreditCards_Reorder.Click
        ' ReorderCreditCards returns nothing to test, so the panels are always redrawn afterwards.
        ReorderCreditCards()

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.CreditCards)

    End Sub

#End Region

#Region " Label links "

    Private Sub lnkCreditCards_ContactInfo_LinkClicked(ByVal sender As System.Object, _
                                                       ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                                   Handles lnkCreditCards_ContactInfo.LinkClicked
        ' Contact information is shown only when exactly one card is selected.
        If lvwCreditCards_Cards.SelectedItems.Count = 1 Then
            Dim oItem As ListViewItem = _
                lvwCreditCards_Cards.SelectedItems(0)
            ShowCreditCardInfo(oItem.Tag.ToString)
        End If
    End Sub

    Private Sub lnkCreditCards_Payments_LinkClicked(ByVal sender As System.Object, _
                                                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                                Handles lnkCreditCards_Payments.LinkClicked
        ListCreditCardPayments(True)

    End Sub

#End Region

#Region " Listviews "

    ''' <summary>
    ''' Same toggle-and-save pattern as for bills, except that the card's active marker sits in
    ''' column 1. For example, a row showing "Yes" turns into a space and the card is saved with
    ''' Active = False.
    ''' </summary>
    Private Sub lvwCreditCards_Cards_MouseDoubleClick(ByVal sender As Object, _
                                                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                  Handles lvwCreditCards_Cards.MouseDoubleClick

        If lvwCreditCards_Cards.SelectedItems.Count > 0 Then
            Dim oItem As ListViewItem = lvwCreditCards_Cards.SelectedItems(0)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    oItem.SubItems(1).Text = " "
                Case Else
                    oItem.SubItems(1).Text = "Yes"
            End Select

            ' The card file is reloaded from gtApp_Credit_Card_Path and the card is found by its
            ' Tag key, so the row and the record are matched by key, not by list position.
            Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
            Dim iCard As Integer = oCards.IndexOf(oItem.Tag.ToString)
            Dim oCard As C_Credit_Card = oCards.Items(iCard)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    oCard.Active = True
                Case Else
                    oCard.Active = False
            End Select
            oCards.Item(iCard) = oCard
            oCards.Save()

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.CreditCards)
        End If

    End Sub

    ''' <summary>
    ''' Right-click opens F_Credit_Card in edit mode. The key handed to the form is the one on the
    ''' record returned by ItemByKey for the row's Tag.
    ''' </summary>
    Private Sub lvwCreditCards_Cards_MouseUp(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.MouseEventArgs) _
                                         Handles lvwCreditCards_Cards.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwCreditCards_Cards.SelectedItems.Count > 0 Then
                Dim oItem As ListViewItem = lvwCreditCards_Cards.SelectedItems(0)

                ' Load the credit card record.
                Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
                Dim oCard As C_Credit_Card = oCards.ItemByKey(oItem.Tag.ToString)

                Dim ofrm As New F_Credit_Card
                With ofrm
                    .Mode = M_Enums.EventMode.EditEvent
                    .CreditCardKey = oCard.Key
                End With

                Dim oGreyOut As New C_GreyOutForm(Me)

                ' Only an OK result redraws the panels; a C_ClearForm is constructed on both
                ' paths, so each C_GreyOutForm is matched whether the edit was saved or cancelled.
                If ofrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim oClear As New C_ClearForm(Me)

                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                    OpenSlider(M_Enums.ShownMainPanel.CreditCards)
                Else
                    Dim oClear As New C_ClearForm(Me)
                End If
            End If
        End If
    End Sub

    Private Sub lvwCreditCards_Cards_SelectedIndexChanged(ByVal sender As Object, _
                                                          ByVal e As System.EventArgs) _
                                                      Handles lvwCreditCards_Cards.SelectedIndexChanged
        ' Delete and the contact-info link are usable only while a card is selected.
        If lvwCreditCards_Cards.SelectedItems.Count > 0 Then
            btnCreditCards_Delete.Enabled = True
            lnkCreditCards_ContactInfo.Enabled = True
        Else
            btnCreditCards_Delete.Enabled = False
            lnkCreditCards_ContactInfo.Enabled = False
        End If

    End Sub

#End Region

#Region " Slider buttons "

    Private Sub picCreditCards_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCreditCards_Cancel.Click
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
    End Sub

#End Region

#End Region

#Region " Special Focus "

#Region " Buttons "

    ''' <summary>
    ''' Starts a new special-focus item in F_Sinking_Fund with its payments start date taken from
    ''' the shared moProjectionDates; the panels are redrawn only on OK, while C_ClearForm runs
    ''' either way.
    ''' </summary>
    Private Sub btnSF_Add_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnSF_Add.Click
        Dim ofrm As New F_Sinking_Fund
        With ofrm
            .Mode = M_Enums.EventMode.NewEvent
            .PaymentsStartDate = moProjectionDates.PaymentsStartDate
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.SpecialFocus, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
        lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' A row must be selected; the key in its Tag goes to DeleteSinkingFund before the slider is
    ''' reopened.
    ''' </summary>
    Private Sub btnSF_Delete_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                               Handles btnSF_Delete.Click

        Dim oItem As ListViewItem = lvwSF_Items.SelectedItems(0)
        DeleteSinkingFund(oItem.Tag.ToString)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.SpecialFocus)

    End Sub
    Private Sub btnSF_Reorder_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnSF_Reorder.Click

        ' ReorderSpecialFocus returns nothing to test, so the slider is always reopened
        ' afterwards.
        ReorderSpecialFocus()

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.SpecialFocus)

    End Sub

#End Region

#Region " Listviews "

    ''' <summary>
    ''' Double-click flips the item's Shown flag using the marker in column 1: "Yes" becomes a space
    ''' with Shown = False, and anything else becomes "Yes" with Shown = True. The change is saved
    ''' to gtApp_Special_Focus_Path before the redraw.
    ''' </summary>
    Private Sub lvwSF_Items_MouseDoubleClick(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.MouseEventArgs) _
                                         Handles lvwSF_Items.MouseDoubleClick

        If lvwSF_Items.SelectedItems.Count > 0 Then
            Dim oItem As ListViewItem = lvwSF_Items.SelectedItems(0)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    oItem.SubItems(1).Text = " "
                Case Else
                    oItem.SubItems(1).Text = "Yes"
            End Select

            Dim oSinkingFunds As New C_Sinking_Funds(gtApp_Special_Focus_Path)
            Dim iSF As Integer = oSinkingFunds.IndexOf(oItem.Tag.ToString)
            Dim oSF As C_Sinking_Fund = oSinkingFunds.Items(iSF)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    oSF.Shown = True
                Case Else
                    oSF.Shown = False
            End Select
            oSinkingFunds.Item(iSF) = oSF
            oSinkingFunds.Save()

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.SpecialFocus)
        End If

    End Sub

    Private Sub lvwSF_Items_MouseUp(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) _
                                Handles lvwSF_Items.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwSF_Items.SelectedItems.Count > 0 Then
                Dim oItem As ListViewItem = lvwSF_Items.SelectedItems(0)
                ' Right-click hands the selected row's key to EditSinkingFund.
                EditSinkingFund(oItem.Tag.ToString, True)
            End If
        End If
    End Sub

    Private Sub lvwSF_Items_SelectedIndexChanged(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) _
                                             Handles lvwSF_Items.SelectedIndexChanged

        ' Delete is enabled only while an item is selected.
        If lvwSF_Items.SelectedItems.Count > 0 Then
            btnSF_Delete.Enabled = True
        Else
            btnSF_Delete.Enabled = False
        End If

    End Sub

#End Region

#Region " Slider buttons"

    Private Sub picSinkingFunds_Cancel_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                         Handles picSinkingFunds_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#End Region

#Region " Savings "

#Region " Buttons "

    ''' <summary>
    ''' Starts a new savings item with the shared payments start date; the panels are redrawn only
    ''' on OK, and C_ClearForm runs either way.
    ''' </summary>
    Private Sub btnSavings_Add_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles btnSavings_Add.Click

        Dim ofrm As New F_Savings
        With ofrm
            .Mode = M_Enums.EventMode.NewEvent
            .PaymentsStartDate = moProjectionDates.PaymentsStartDate
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Saving, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnSavings_Delete_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                    Handles btnSavings_Delete.Click


        ' A row must be selected; its Tag key is passed to DeleteSaving before the slider is
        ' reopened.
        Dim oItem As ListViewItem = lvwSavings_Savings.SelectedItems(0)
        DeleteSaving(oItem.Tag.ToString)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Saving)
    End Sub

    Private Sub btnSavings_Reorder_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                     Handles btnSavings_Reorder.Click
        ReorderSavings()

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Saving)

    End Sub

#End Region

#Region " Listviews "

    ''' <summary>
    ''' Handles the plain DoubleClick event rather than MouseDoubleClick; the toggle is the same as
    ''' for special focus, flipping column 1 and saving Shown to the savings file.
    ''' </summary>
    Private Sub lvwSavings_Savings_DoubleClick(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                           Handles lvwSavings_Savings.DoubleClick
        If lvwSavings_Savings.SelectedItems.Count > 0 Then
            Dim oItem As ListViewItem = lvwSavings_Savings.SelectedItems(0)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    oItem.SubItems(1).Text = " "
                Case Else
                    oItem.SubItems(1).Text = "Yes"
            End Select

            Dim oSaving As New C_Savings(gtApp_Savings_Path)
            Dim iSaving As Integer = oSaving.IndexOf(oItem.Tag.ToString)
            Dim sSaving As C_Saving = oSaving.Items(iSaving)
            Select Case oItem.SubItems(1).Text
                Case "Yes"
                    sSaving.Shown = True
                Case Else
                    sSaving.Shown = False
            End Select
            oSaving.Item(iSaving) = sSaving
            oSaving.Save()

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.Saving)
        End If
    End Sub

    Private Sub lvwSavings_Savings_MouseUp(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.MouseEventArgs) _
                                       Handles lvwSavings_Savings.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwSavings_Savings.SelectedItems.Count > 0 Then
                Dim oItem As ListViewItem = lvwSavings_Savings.SelectedItems(0)
                ' Right-click hands the selected row's key to EditSaving.
                EditSaving(oItem.Tag.ToString, True)
            End If
        End If
    End Sub

    Private Sub lvwSavings_Savings_SelectedIndexChanged(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                                                    Handles lvwSavings_Savings.SelectedIndexChanged
        ' Delete is enabled only while a savings item is selected.
        If lvwSavings_Savings.SelectedItems.Count > 0 Then
            btnSavings_Delete.Enabled = True
        Else
            btnSavings_Delete.Enabled = False
        End If
    End Sub

#End Region

#Region " Slider buttons"

    Private Sub picSavings_Cancel_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                    Handles picSavings_Cancel.Click
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#End Region

#Region " Income and Debt-to-Income Ratio "

    ''' <summary>
    ''' F_DTI_Row opens without Side being set, so a new row takes the form's default side; the
    ''' income handler below sets Side to Income explicitly. Only the Allowance panel is redrawn on
    ''' OK.
    ''' </summary>
    Private Sub btnGTI_AddBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTI_AddBill.Click
        Dim ofrm As New F_DTI_Row
        Dim oGreyOut As New C_GreyOutForm(Me)
        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If
        Dim oClear As New C_ClearForm(Me)
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnGTI_AddIncome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTI_AddIncome.Click
        Dim ofrm As New F_DTI_Row
        ' Side is set before ShowDialog so it is in place when the form opens.
        ofrm.Side = M_Enums.DTISide.Income
        Dim oGreyOut As New C_GreyOutForm(Me)
        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub btnGTI_CopyPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTI_CopyPage.Click
        ' The C_CopyPanel constructor does the work on pnlDTIRatio; the object is not used after
        ' that.
        Dim oCopy As New C_CopyPanel(pnlDTIRatio)
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Prints the debt-to-income page. It builds a three-line heading and confirms print options
    ''' through GetPrintParameters. Both ratio lists are then copied into one hidden four-column
    ''' ListView, which is converted to a ListBox and handed to F_Print_Window.
    ''' </summary>
    Private Sub btnDTI_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTI_Print.Click

        Dim tTitle As String = "Debt-to-income Ratio"

        ' Heading lines in order: current data set name, the page title, today's short date.
        Dim oHead As New C_StringBuilder
        oHead.AppendString(gtCurrentDataSetName)
        oHead.AppendString( _
            CStr(ControlChars.NewLine) & _
            tTitle)
        oHead.AppendString( _
            ControlChars.NewLine & _
            Now.ToShortDateString)
        Dim tHead As String = oHead.FullText

        Dim oform As New C_FormMethods

        ' When GetPrintParameters returns False nothing is printed and focus simply returns to the
        ' projection list.
        If oform.GetPrintParameters(Me, tHead, True) Then

            ' Never shown on screen; it only stages the rows for C_ConvertListviewToListbox. It
            ' has four columns 80 wide, the first left-aligned and the amount columns
            ' right-aligned.
            Dim oPrintList As New ListView
            With oPrintList
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None

                .Columns.Add("0", 80, HorizontalAlignment.Left)
                .Columns.Add("1", 80, HorizontalAlignment.Right)
                .Columns.Add("2", 80, HorizontalAlignment.Right)
                .Columns.Add("3", 80, HorizontalAlignment.Right)

                ' Section header row, padded to four sub-items like every other row added here.
                Dim oLVI As ListViewItem = New ListViewItem
                With oLVI
                    .SubItems(0).Text = "*** Monthly Bills ***"
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                End With
                oPrintList.Items.Add(oLVI)

                For iList As Integer = 0 To lvwDTI_MonthlyBills.Items.Count - 1
                    Dim o As New ListViewItem
                    ' Rows are cloned so the padding and shifting below leave the list shown on
                    ' the panel unchanged.
                    o = DirectCast(lvwDTI_MonthlyBills.Items(iList).Clone, ListViewItem)
                    With o
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                        ' Two blank sub-items are appended first. A total row, recognised by the
                        ' mtTotalLine prefix, has its label blanked and its amount moved from
                        ' column 1 to column 2. For example, a total of 1,450.00 prints as blank,
                        ' blank, 1,450.00, blank, setting totals apart from item amounts.
                        If .SubItems(0).Text.StartsWith(mtTotalLine) Then
                            .SubItems(0).Text = " "
                            .SubItems(2).Text = .SubItems(1).Text
                            .SubItems(1).Text = " "
                        End If
                    End With
                    oPrintList.Items.Add(o)
                Next

                ' Blank spacer row between the bills section and the income section.
                oLVI = New ListViewItem
                With oLVI
                    .SubItems(0).Text = " "
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                End With
                oPrintList.Items.Add(oLVI)

                oLVI = New ListViewItem
                With oLVI
                    .SubItems(0).Text = "*** Gross Monthly Income ***"
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                End With
                oPrintList.Items.Add(oLVI)

                ' Income rows are cloned, padded and total-shifted exactly like the bills rows
                ' above.
                For iList As Integer = 0 To lvwDTI_GrossMonthlyIncome.Items.Count - 1
                    Dim o As New ListViewItem
                    o = DirectCast(lvwDTI_GrossMonthlyIncome.Items(iList).Clone, ListViewItem)
                    With o
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                        If .SubItems(0).Text.StartsWith(mtTotalLine) Then
                            .SubItems(0).Text = " "
                            .SubItems(2).Text = .SubItems(1).Text
                            .SubItems(1).Text = " "
                        End If
                    End With
                    oPrintList.Items.Add(o)
                Next

                oLVI = New ListViewItem
                With oLVI
                    ' Closing row: the ratio title prefixed with >>> and the ratio value in the
                    ' last column. The >>> and *** prefixes are what the blank-line pass below
                    ' looks for.
                    .SubItems(0).Text = ">>> " & lblDTI_Title.Text
                    .SubItems.Add(" ")
                    .SubItems.Add(" ")
                    .SubItems.Add(lblDTI_Value.Text)
                End With
                oPrintList.Items.Add(oLVI)

                ' 3. For listviews, replace listview with listbox.

                Dim oLBX As ListBox = (New C_ConvertListviewToListbox( _
                                            oPrintList, LocalINIValues.PrintColumnSpacing, 8.0F, True) With { _
                                            .FontSize = LocalINIValues.PrintFontSize}).Listbox(True)
                Dim tBlankLine As String = " "

                ' Insert a blank line before every begin of section * 
                ' except for the first one. 
                For i As Integer = oLBX.Items.Count - 1 To 1 Step -1
                    ' Walking from the last line down to index 1 keeps each insertion from
                    ' shifting lines not yet visited, and stopping at 1 leaves the first header
                    ' without a blank above it. Example: headers at 0, 5 and 12 get blanks at 12
                    ' and then 5, ending at 0, 6 and 14.
                    Dim s As String = CStr(oLBX.Items(i))
                    If s.StartsWith(">>>") OrElse s.StartsWith("***") Then
                        oLBX.Items.Insert(i, tBlankLine)
                    End If
                Next

                ' 4. Send the listbox to the print window.
                Dim oSource As New C_Print_Source(oLBX)
                With oSource
                    ' The header is the same heading text passed to GetPrintParameters, and the
                    ' footer comes from gtPreparedWith.
                    .HeaderText = tHead
                    .CenterHeaderText = LocalINIValues.PrintCenterHeading
                    .FooterText = gtPreparedWith
                End With
                With New F_Print_Window
                    .DocumentName = tTitle
                    .Go(oSource, Me)
                End With
                lvwProjection_Projection.Focus()

            End With
        Else
            lvwProjection_Projection.Focus()
        End If

    End Sub

#Region " Contextual menu "

    ''' <summary>
    ''' Edits the selected debt-to-income row. The income list is checked first, so if both lists
    ''' had a selection the income row would win; the right-click handlers below clear the other
    ''' list to prevent that. With no selection in either list nothing happens.
    ''' </summary>
    Private Sub cmnuDTIRatio_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDTIRatio_Edit.Click

        Dim oItem As ListViewItem
        Dim oSide As M_Enums.DTISide

        If lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then
            oItem = lvwDTI_GrossMonthlyIncome.SelectedItems(0)
            oSide = M_Enums.DTISide.Income
        ElseIf lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then
            oItem = lvwDTI_MonthlyBills.SelectedItems(0)
            oSide = M_Enums.DTISide.Bill
        Else
            Exit Sub
        End If

        ' The row's Tag key and its side tell F_DTI_Row which entry to edit; only an OK result
        ' redraws the Allowance panel.
        Dim ofrm As New F_DTI_Row
        With ofrm
            .Mode = M_Enums.FormMode.EditItem
            .Side = oSide
            .ItemKey = oItem.Tag.ToString
            .Text = "Edit "
        End With
        Dim oGreyOut As New C_GreyOutForm(Me)
        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the selected row of whichever DTI list has focus, after a confirmation. Unlike the
    ''' edit handler, the list is chosen by Focused, so a selection in an unfocused list is ignored
    ''' and nothing is deleted.
    ''' </summary>
    Private Sub cmnuDTIRatio_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDTIRatio_Delete.Click

        Dim oItem As ListViewItem
        Dim tType As String = String.Empty
        Dim tName As String = String.Empty

        If lvwDTI_GrossMonthlyIncome.Focused Then
            If lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then
                oItem = lvwDTI_GrossMonthlyIncome.SelectedItems(0)
                tType = "gross monthly incomes"
                tName = oItem.SubItems(0).Text
            Else
                Exit Sub
            End If
        ElseIf lvwDTI_MonthlyBills.Focused Then
            If lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then
                oItem = lvwDTI_MonthlyBills.SelectedItems(0)
                tType = "monthly bills"
                tName = oItem.SubItems(0).Text
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' Confirmation text built from the row's first column and the list name, for example
        ' "Delete Rent from monthly bills?".
        Dim oSB As New C_StringBuilder
        Dim oForm As New C_FormMethods

        With oSB
            .Clear()
            .AppendString("Delete ")
            .AppendString(tName)
            .AppendString(" from ")
            .AppendString(tType)
            .AppendString("?")
        End With

        ' A negative answer leaves the data untouched and only restores focus.
        If Not oForm.UserIsSerious(oSB.FullText, "Serious?", False, False) Then
            lvwProjection_Projection.Focus()
            Exit Sub
        End If

        ' The ratio rows are reloaded from gtApp_DTIRatio_Path, the row is removed by its Tag key
        ' and the file saved before the redraw.
        Dim oDTIs As New C_DTIRatios(gtApp_DTIRatio_Path)

        oDTIs.RemoveByKey(oItem.Tag.ToString)
        oDTIs.Save()

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        lvwProjection_Projection.Focus()

    End Sub

#End Region

    ''' <summary>
    ''' Right-click on an income row first clears any bill selection, so the context-menu handlers
    ''' find only this list selected, then passes the row to HandleRightClickOnDTIRatio.
    ''' </summary>
    Private Sub lvwDTI_GrossMonthlyIncome_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDTI_GrossMonthlyIncome.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then

                ' Click on one income item, unselects all bill items.
                Dim oLVM As New C_ListviewMethods
                oLVM.UnselectAllItems(lvwDTI_MonthlyBills)

                Dim oItem As ListViewItem = lvwDTI_GrossMonthlyIncome.SelectedItems(0)
                HandleRightClickOnDTIRatio(oItem)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the income handler: clears the income selection before passing the bill row to
    ''' HandleRightClickOnDTIRatio.
    ''' </summary>
    Private Sub lvwDTI_MonthlyBills_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDTI_MonthlyBills.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then

                ' Click on one bill item, unselects all income items.
                Dim oLVM As New C_ListviewMethods
                oLVM.UnselectAllItems(lvwDTI_GrossMonthlyIncome)

                Dim oItem As ListViewItem = lvwDTI_MonthlyBills.SelectedItems(0)
                HandleRightClickOnDTIRatio(oItem)
            End If
        End If
    End Sub

#End Region


End Class
