' Lists every credit card from the card store in a list view, one row per card, with its active
' flag, closing and due days, last statement closing date, ledger balance, and the name and
' balance of any linked special-focus or savings ledger. Load fills the list, Escape closes the
' form, and the print picture sends the list to a print window under a timed header. On closing,
' the pay-bills credit card collection is emptied and saved if it holds items.
Option Strict On
Option Explicit On

Public Class F_Credit_Card_List_All
    Private maBillStartDate As Date
    Private mbInfoChanged As Boolean
    Private moCF As F_MDIMain
    ''' <summary>
    ''' Built from its configured path when the form is constructed; the shown code uses it only
    ''' while the form closes.
    ''' </summary>
    Private moPBCCS As New C_Pay_Bills_Credit_Cards(M_Members.gtApp_Pay_Bills_CC_Path)
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_List_All_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With items present, the collection is cleared and then saved, so the stored file ends up
        ' empty; with zero items nothing is written.
        If moPBCCS.Count > 0 Then
            moPBCCS.Clear()
            moPBCCS.Save()
        End If
    End Sub

    Private Sub F_List_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_List_Credit_Cards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ListCreditCards()
    End Sub

    Private Sub F_List_Credit_Card_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load has filled the list, so resetting here keeps that initial fill
        ' from counting as a change.
        mbInfoChanged = False
    End Sub

    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        Dim toSB As New C_StringBuilder

        toSB.AppendString("Credit Cards")
        toSB.AppendString(vbNewLine)
        toSB.AppendString("Printed: ")
        toSB.AppendString(Now.ToShortTimeString)
        toSB.AppendString(" ")
        toSB.AppendString(Now.ToShortDateString)

        Dim tHeader As String = toSB.FullText
        Dim toForm As New C_FormMethods

        ' A False result abandons printing and returns focus to the list.
        If toForm.GetPrintParameters(Me, tHeader, True) = False Then
            Me.lvwCards.Focus()
            Exit Sub
        End If

        ' Copies the list view's columns into a listbox laid out with the configured print column
        ' spacing and font size, which the print source then takes.
        Dim toLVLB As New C_ConvertListviewToListbox(Me.lvwCards, M_Members.LocalINIValues.PrintColumnSpacing, M_Members.LocalINIValues.PrintFontSize, True)
        Dim toSource As New C_Print_Source(toLVLB.Listbox(False))

        toLVLB = Nothing

        toSource.HeaderText = tHeader
        toSource.CenterHeaderText = M_Members.LocalINIValues.PrintCenterHeading
        toSource.FooterText = M_Members.gtPreparedWith

        Dim toPrint As New F_Print_Window

        ' The same title-and-timestamp text serves as both the page header and the document name.
        toPrint.DocumentName = tHeader
        toPrint.Go(toSource, Me)

        Me.lvwCards.Focus()
    End Sub

    WriteOnly Property BillStartDate() As Date
        Set(ByVal value As Date)
            maBillStartDate = value
        End Set
    End Property

    WriteOnly Property CallingForm() As F_MDIMain
        Set(ByVal value As F_MDIMain)
            moCF = value
        End Set
    End Property

    WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ReadOnly Property InfoChanged() As Boolean
        Get
            Return mbInfoChanged
        End Get
    End Property

    ''' <summary>
    ''' Every branch below adds exactly one subitem per column, so each row has nine cells: blank,
    ''' name, active, closing day, due day, statement date, balance, linked name and linked balance.
    ''' </summary>
    Private Sub ListCreditCards()
        Dim tbIsIncluded As Boolean = True
        Dim toCardDB As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
        Dim toSFDB As New C_Sinking_Funds(M_Members.gtApp_Special_Focus_Path)
        Dim toSF As C_Sinking_Fund = Nothing
        Dim toSADB As New C_Savings(M_Members.gtApp_Savings_Path)
        Dim toSA As C_Saving = Nothing
        Dim toStatement As C_Credit_Cards_Statement = Nothing
        Dim taLinkedBalance As [Decimal] = 0

        ' Redraw is suspended while the rows are added and resumes at EndUpdate after shading.
        lvwCards.BeginUpdate()
        lvwCards.Items.Clear()

        Dim toLVMethods As New C_ListviewMethods
        Dim tcName As System.Windows.Forms.ListViewItem
        Dim toSMethods As New C_StringMethods

        For Each toThisCard As C_Credit_Card In toCardDB.Items
            tcName = New ListViewItem
            With tcName
                .SubItems(0).Text = String.Empty
                .SubItems.Add(toThisCard.CardName)

                ' tbIsIncluded is always True, so active cards show "Yes" and inactive cards show
                ' a blank.
                Select Case toThisCard.Active
                    Case tbIsIncluded
                        .SubItems.Add("Yes")
                    Case Else
                        .SubItems.Add(" ")
                End Select

                .SubItems.Add(toThisCard.StatementClosingDay.ToString)
                .SubItems.Add(toThisCard.PaymentDueDay.ToString)

                If toThisCard.HasStatement Then
                    toStatement = toThisCard.LastStatement
                    .SubItems.Add(toStatement.ClosingDate.ToShortDateString)
                Else
                    .SubItems.Add(" ")
                End If

                ' A zero balance shows as a blank rather than a formatted zero.
                If toThisCard.LedgerBalance <> 0 Then
                    .SubItems.Add(toSMethods.MoneyFormat(toThisCard.LedgerBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                ' Reset for each card so that an unlinked card cannot show the previous card's
                ' linked balance.
                taLinkedBalance = 0

                If toThisCard.IsLinkedToALedger Then
                    ' The linked ledger is looked up by key in the store matching its type; any
                    ' other link type gets a blank name and leaves the balance at 0.
                    Select Case toThisCard.LinkLedgerType
                        Case M_Enums.LedgerType.SpecialFocus
                            toSF = toSFDB.ItemByKey(toThisCard.LinkLedgerKey)
                            .SubItems.Add(toSF.GetNameWithStatus)
                            taLinkedBalance = toSF.LedgerBalance
                            toSF = Nothing
                        Case M_Enums.LedgerType.Savings
                            toSA = toSADB.ItemByKey(toThisCard.LinkLedgerKey)
                            .SubItems.Add(toSA.GetNameWithStatus)
                            taLinkedBalance = toSA.LedgerBalance
                            toSA = Nothing
                        Case Else
                            .SubItems.Add(" ")
                    End Select
                Else
                    .SubItems.Add(" ")
                End If

                ' A linked ledger whose balance is exactly 0 shows blank, the same as a card with
                ' no link.
                If taLinkedBalance <> 0 Then
                    .SubItems.Add(toSMethods.MoneyFormat(taLinkedBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                ' The card key is stored in the row's Tag so that a row can be traced back to its
                ' card.
                .Tag = toThisCard.Key
            End With

            Me.lvwCards.Items.Add(tcName)
        Next toThisCard

        ' Alternating line shading is applied only after all rows exist, so it covers the full
        ' list.
        Call toLVMethods.SetListviewAltLines(Me.lvwCards, True, 2)
        Me.lvwCards.EndUpdate()
    End Sub

End Class
