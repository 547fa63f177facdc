Public Class F_History_Payments

    Private moFilePaths As New C_Payment_Files ' Each instance of this class generates a list of paths to payment files

    ''' <summary>
    ''' Only the first non-empty key, taken in the order bill, credit card, saving, special focus,
    ''' picks the starting group and payee.
    ''' </summary>
    Private mtBillKey As String = String.Empty      'Last.State.Key passed from calling form
    Private mtCreditCardKey As String = String.Empty        'Last.State.Key passed from calling form
    Private mtSavingKey As String = String.Empty        'Last.State.Key passed from calling form
    Private mtSpecialFocusKey As String = String.Empty      'Last.State.Key passed from calling form

    Private lv As New C_ListviewMethods

    Private Sub F_History_Payments_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        With M_Members.LocalINIValues
            .HistPymtWindowState = Me.WindowState

            ' When the form is maximized, only the state is saved. The bounds from the last normal
            ' close are kept, and Load maximizes the form from that position.
            If Me.WindowState <> FormWindowState.Maximized Then
                ' The bounds of a minimized window are not its normal bounds, so the form is
                ' restored before Top, Left, Height and Width are read. It is then saved as Normal
                ' so it never reopens minimized.
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

                .HistPymtWindowState = FormWindowState.Normal

                .HistPymtTop = Me.Top
                .HistPymtLeft = Me.Left
                .HistPymtHeight = Me.Height
                .HistPymtWidth = Me.Width

            End If

            ' The settings are written on every close.
            .WriteINI()
        End With

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even while a list or the
    ''' combobox has focus.
    ''' </summary>
    Private Sub F_History_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Close the form when the user presses the Escape key.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True   'Suppress the Windows "ding"
            Me.Close()
        End If
    End Sub

    Private Sub F_History_Payments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With M_Members.LocalINIValues
            ' All four values at -1 means no position has been saved yet.
            If .HistPymtTop = -1 AndAlso .HistPymtLeft = -1 AndAlso .HistPymtHeight = -1 AndAlso .HistPymtWidth = -1 Then
                ' values are default
                Me.CenterToScreen()
            Else

                Me.Height = .HistPymtHeight
                Me.Width = .HistPymtWidth

                ' A negative Top or Left is not restored. The form is centered at the saved size
                ' and opens in the Normal state.
                If .HistPymtTop < 0 OrElse .HistPymtLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .HistPymtTop
                    Me.Left = .HistPymtLeft

                    ' This runs only when a position is restored, so a saved Maximized state is
                    ' ignored whenever the form is centered.
                    Me.WindowState = .HistPymtWindowState
                End If
            End If

        End With

        ' define a combobox and set DisplayMember to the identifer of the object property containing the text for the combobox
        cmbGroups.DisplayMember = "DisplayText"

        ' populate the combobox
        PopulateComboBox()

    End Sub

    Private Sub cmbGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroups.SelectedIndexChanged

        Dim s As C_ComboboxMethods = New C_ComboboxMethods

        ' The item tag is the group's integer value, stored as a string by PopulateComboBox. This
        ' handler also fires when PopulateComboBox sets SelectedIndex, so the first group loads
        ' before any preset key is applied.
        DisplayAGroup(CType(s.ComboboxItemTagAsInteger(cmbGroups), M_Enums.ProjectionGroup))

    End Sub

    Private Sub lvwPayees_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayees.SelectedIndexChanged
        ' an item has been selected from the lvwPayee listview
        If lvwPayees.SelectedItems.Count > 0 Then
            ' The tag holds the object's Key, set when the payee list was filled. The count test
            ' skips the event raised when a selection is cleared.
            DisplayPayee(lvwPayees.SelectedItems(0).Tag.ToString)
        End If
    End Sub

    Private Sub lvwPayments_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.Resize
        Dim lv As New C_ListviewMethods
        ' Column 0 is the zero-width hidden column, so index 1 is the payee column.
        lv.ResizeColumn(lvwPayments, 1) ' column index 1 contains the Pay to
    End Sub

    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' The keys are read only once, during Load, so they must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property BillKey() As String
        Set(ByVal tValue As String)
            mtBillKey = tValue
        End Set
    End Property

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal tValue As String)
            mtCreditCardKey = tValue
        End Set
    End Property

    Public WriteOnly Property SavingKey() As String
        Set(ByVal tValue As String)
            mtSavingKey = tValue
        End Set
    End Property

    Public WriteOnly Property SpecialFocusKey() As String
        Set(ByVal tValue As String)
            mtSpecialFocusKey = tValue
        End Set
    End Property
#End Region

#Region "Methods"

    Private Sub CollectPayments(ByVal Key As String, Optional ByVal DoingABill As Boolean = False)
        '*
        '* NOTES:   I was forced to write the sub CollectPayments without using the useful method C_Payments.ItemsByDateRange
        '*          since the try/catch block in the ItemsByDateRange continuously gets CalledFromFinancialProjection
        '*          set to True which consumes enormous amounts of system resources when using many payment files.
        '*

        Dim colPayments As New List(Of C_Payment)   ' a list of payments
        Dim oPayments As C_Payments = Nothing   ' An instance of the C_Payments class
        Dim uds As C_Unscheduled_Payment   ' a working unscheduled payment gathered from objects containing these items

        ' The purpose of the following is to find all payments associated with the object being processed
        ' in all payment files, regardless of the date of the payment.
        For Each s As String In moFilePaths.FilePaths
            ' Every payment file is read on each payee selection, so the time taken grows with the
            ' number of files.
            oPayments = New C_Payments(s)

            ' append the payments in the working list to the list of payments
            colPayments.AddRange(oPayments.ItemsByObjectKey(Key))
        Next

        'When doing a bill, we must include the special case of the unscheduled payments associated with this bill
        If DoingABill Then              ' special case of the unscheduled
            Dim oBill As C_Bill
            Dim oPayment As C_Payment = Nothing

            oBill = New C_Bills(M_Members.gtApp_Bills_Path).ItemByKey(Key)

            Select Case oBill.TypeOfPattern
                ' No unscheduled payments are added here; only those found in the payment files
                ' are listed.
                Case M_Enums.PatternType.None

                Case M_Enums.PatternType.Unpredictable
                    oPayment = Nothing

                    ' Special case of the One Time But Unpredictable
                    For Each uds In oBill.UnscheduledPayments
                        ' For this pattern, only paid one-online-payment entries are listed, and
                        ' each takes the bill's HowIsPaid rather than its own.
                        If uds.HasDatePaid AndAlso uds.OneOnlinePayment Then
                            oPayment = uds.GetAsOneOnlinePayment
                            oPayment.HowIsPaid = oBill.HowIsPaid    ' One Time But Unpredictable payments should default to the How Is Paid property of the status of the bill
                            colPayments.Add(oPayment)
                        End If
                    Next
                ' For every other pattern, each unscheduled payment with a paid date is added with
                ' its HowIsPaid left as returned.
                Case Else
                    ' FOR ANY OTHER PATTERN TYPE, WE SHOULD HAVE ALREADY COVERED ALL PAYMENTS.  BUT DO THE UNSCEDULED PAYMENTS HERE
                    For Each ud As C_Unscheduled_Payment In oBill.UnscheduledPayments
                        If ud.HasDatePaid Then
                            colPayments.Add(ud.GetAsOneOnlinePayment)
                        End If
                    Next
            End Select
        End If  ' end of special case of the unscheduled

        ' CLEAR THE AVERGE AMOUNT PAID BOX
        txtAvg.Text = " "

        ' now, we should have gathered all payments that are associated with this BILL type or CREDIT CARD type or SAVING type or SPECIAL FOCUS type.
        ' sort them from oldest to newest
        If colPayments.Count > 0 Then

            ' Payments are sorted ascending by DueDateSortDate. List.Sort is not stable, so
            ' payments with equal keys may come out in any order.
            colPayments.Sort(Function(ByVal x As C_Payment, ByVal y As C_Payment) _
                             x.DueDateSortDate.CompareTo(y.DueDateSortDate))

            ' With no payments, the list stays empty because DisplayPayee cleared it, and the
            ' average box stays blank.
            ListThePayments(colPayments)
        End If

    End Sub

    Private Sub DisplayAGroup(ByVal PGrp As M_Enums.ProjectionGroup)

        Dim mdf As New C_FormMethods

        mdf.TurnOnHourglass()

        '   CLEAR THE LISTVIEW CONTROLS
        lvwPayments.Items.Clear()
        txtAvg.Text = " "

        '   CLEAR THE PAYEE LISTVIEW
        lvwPayees.BeginUpdate()
        lvwPayees.Items.Clear()

        '   SELECT THE APPROPRIATE GROUP OF PAYEES
        Select Case PGrp
            ' Only the four groups the combobox offers have a case. Any other value leaves the
            ' payee list empty.
            Case M_Enums.ProjectionGroup.BillPayments
                ' POPULATE THE LVWPAYEE WITH THE LIST OF BILLS
                ListBills()
            Case M_Enums.ProjectionGroup.CreditCardPayments
                ListCreditCards()
            Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                ListSpecialFocus()
            Case M_Enums.ProjectionGroup.SavingSetAsides
                ListSavings()
        End Select

        '   Sort the Payee listview and Select the first item

        lv.Sort(lvwPayees, 0, True, False, C_ListviewMethods.ListviewColType.StringCol)

        lvwPayees.EndUpdate()

        '   Select the first item in the Payee listview
        If lvwPayees.Items.Count > 0 Then
            ' Selecting the item raises lvwPayees.SelectedIndexChanged, which loads that payee's
            ' payments into lvwPayments.
            lvwPayees.Items(0).Selected = True
        End If

        lvwPayees.Focus()

        mdf.TurnOnArrow()

    End Sub

    Private Sub DisplayPayee(ByVal Key As String)
        '* Make a list of all payments associate with a specifc Key and display them in lvwPayments when the user selects a Payee
        '* from lvwPayees

        Dim mdf As New C_FormMethods

        mdf.TurnOnHourglass()

        Dim mcom As New C_ComboboxMethods
        ' The group is read from the combobox rather than passed in, so the combobox must still
        ' show the group that filled lvwPayees.
        Dim PGrp As M_Enums.ProjectionGroup = CType(mcom.ComboboxItemTagAsInteger(cmbGroups), M_Enums.ProjectionGroup)

        lvwPayments.BeginUpdate()

        'Initialize the payment listview
        lvwPayments.Items.Clear()

        ' Only bills also gather the unscheduled payments kept on the bill itself.
        If PGrp = M_Enums.ProjectionGroup.BillPayments Then
            ' find and list all payments associated with this bill
            CollectPayments(Key, True)
        Else
            ' find and list all payments associated with this credit card type, special focus, or saving
            CollectPayments(Key)
        End If

        lvwPayments.EndUpdate()

        mdf.TurnOnArrow()

    End Sub

    Private Sub ListBills()

        '   POPULATE THE PAYEES WITH BILLS
        '   FIRST, CREATE THE LIST OF BILL OBJECTS
        Dim oBs As New C_Bills(gtApp_Bills_Path)

        '   LIST OF YBill OBJECTS
        For Each oB As C_Bill In oBs.Items

            ' A new ListViewItem already holds one sub-item, so SubItems(0) is the text shown in
            ' the Name column. That text includes the status, so the sort and the printed Name
            ' line see it too.
            Dim li As New ListViewItem
            With li

                '   NAME
                With .SubItems(0)
                    .Text = oB.GetNameWithStatus   'Get the name of the bill (and if it is Inactive)
                End With

                '   OBJECTS KEY
                .Tag = oB.Key

                '   ADD TO THE LISTBOX
                lvwPayees.Items.Add(li)

            End With
            li = Nothing

        Next

    End Sub

    Private Sub ListCreditCards()

        '   POPULATE THE PAYEES WITH CREDIT CARDS
        '   FIRST, CREATE THE LIST OF CREDIT_CARD OBJECTS
        Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)

        '   LIST OF CREDIT_CARD OBJECTS
        For Each oCC As C_Credit_Card In oCCs.Items

            Dim li As New ListViewItem
            With li

                '   CREDIT_CARD NAME
                With .SubItems(0)
                    .Text = oCC.GetCardNameWithStatus    'Get the name of the credit card (and if it is Inactive)
                End With

                '   OBJECTS KEY
                .Tag = oCC.Key

                '   ADD TO THE LISTBOX
                lvwPayees.Items.Add(li)

            End With
            li = Nothing

        Next

    End Sub

    Private Sub ListSpecialFocus()

        '   POPULATE THE PAYEES WITH SINKING FUNDS (SPECIAL FOCUS)
        Dim oSFs As New C_Sinking_Funds(gtApp_Special_Focus_Path)

        '   LIST OF SINKING FUND OBJECTS
        For Each oSF As C_Sinking_Fund In oSFs.Items

            Dim li As New ListViewItem
            With li

                '   SINKING FUND NAME
                With .SubItems(0)
                    .Text = oSF.GetNameWithStatus   'Get the name of the Special Focus set aside account (and if it is Inactive)
                End With

                '   OBJECTS KEY
                .Tag = oSF.Key

                '   ADD TO THE LISTBOX
                lvwPayees.Items.Add(li)

            End With
            li = Nothing

        Next

    End Sub

    Private Sub ListSavings()

        '   POPULATE THE PAYEES WITH SAVINGS SET ASIDES
        Dim oSs As New C_Savings(gtApp_Savings_Path)

        '   LIST OF SAVINGS OBJECTS
        For Each oS As C_Saving In oSs.Items

            Dim li As New ListViewItem
            With li

                '   SAVINGS NAME
                With .SubItems(0)
                    .Text = oS.GetNameWithStatus    'Get the name of the saving (and if it is Inactive)
                End With

                '   OBJECTS KEY
                .Tag = oS.Key

                '   ADD TO THE LISTBOX
                lvwPayees.Items.Add(li)

            End With
            li = Nothing

        Next

    End Sub

    Private Sub ListThePayments(ByRef payments As List(Of C_Payment))
        '=============================================================================================
        '   C_Payment.DueDate is a date within the day of year that the transaction is scheduled to occur and
        '       the Due Date is updated when the user "Pays" the bill.  It's value is from within one year constraint.
        '   C_Payment.ProjectionDate is an actual transaction date - the date that the transaction actually occurs and
        '   is assigned a value by the Projection routines and is if no transaction occurs on the projected transaction
        '   date, then C_Payment.ProjectionDate.Length = 0 and the projected transaction will not be displayed
        '   in a creditworthiness projection, a transaction history, or any other financial projection and cannot be "Paid"
        '=============================================================================================

        '*  This sub lists the payment for both BILLS, CREDIT CARD purchases, SAVINGS, and SPECIAL FOCUS

        '   For Bills and SF:
        ' The Due Date = The date the bill was paid
        ' The Pay Bill Date = The payment date for this particular payment.
        '   This is the date how the money leaves the bank account
        '   for online payments (processed by the bank services) or 
        '   the date to write the check to make this payment.
        '
        '   For CREDIT CARD purchases or Savings, we are not "paying" these amounts as we
        '   are with Bills.  The Pay Bill Date column in the Result Listview

        Dim s As Boolean = True

        ' GetNames returns the names in value order, so indexing this array by CInt(HowIsPaid)
        ' holds only while HowPaid values run 0, 1, 2 and so on without gaps.
        Dim tsPayMethods() As String = [System].Enum.GetNames(GetType(M_Enums.HowPaid))

        '   GET CREDIT_CARD INFO TO LIST IF A CREDIT CARD WAS USED TO PAY THIS BILL
        Dim oCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)

        ' Create an instance of the listview methods
        Dim lm As New C_ListviewMethods

        ' define a listviewitem to hold the payments
        Dim li As ListViewItem

        Dim dAvgTotal As Decimal
        Dim iCnt As Integer
        ' create an instance of the string methods
        Dim sm As New C_StringMethods

        '   FOR EACH PAYMENT
        For Each oPmt As C_Payment In payments

            ' instantiate the payment
            li = New ListViewItem
            ' This lets each sub-item keep its own colors instead of taking the item's.
            li.UseItemStyleForSubItems = False

            ' add details of the payment to the listview item
            With li
                ' Sub-items must be added in designer column order: 0 hidden, 1 payee, 2 pay bill
                ' date, 3 date due, 4 amount, 5 how paid, 6 credit card. Each branch below adds
                ' exactly one sub-item, which keeps the columns aligned.
                With .SubItems
                    ' the following is a hidden column
                    .Item(0).Text = " "
                    ' the payee name
                    .Add(oPmt.Name)
                    ' If it is an unscheduled payment, there is no projection date so we'll use the Date Paid for the bill payment date.
                    If oPmt.ProjectionDateSortDate.Length <= 0 Then
                        ' this value goes into column 2 - the Date To Pay Bill
                        .Add(oPmt.DueDate.ToShortDateString)
                    Else
                        ' this value goes into column 2 - the Date To Pay Bill
                        .Add(oPmt.ProjectionDate.ToShortDateString)
                    End If


                    ' this value goes into column 3 - the Date Bill is due
                    .Add(oPmt.DueDate.ToShortDateString)

                    ' this value goes into column 4 - the projected amount of the payment
                    .Add(sm.MoneyFormat(oPmt.ProjectedAmount, False, 2, False))

                    ' the value goes into column 5 - the How Paid property
                    .Add(sm.SplitEnumName(tsPayMethods(CInt(oPmt.HowIsPaid)), False))

                    ' Matching against s, which is True, takes the first branch only when a credit
                    ' card was used.
                    Select Case oPmt.UsedCreditCard
                        Case s ' IF A CREDIT CARD IS USED TO PAY THIS BILL
                            Dim oCC As C_Credit_Card
                            oCC = oCCs.ItemByKey(oPmt.CreditCardUsedForPayment)

                            ' the value goes into column 6 - the Card Name property
                            .Add(oCC.CardName)

                            oCC = Nothing
                        Case Else   '' A check is used to pay this bill
                            ' the credit card column is blank when checks are used
                            .Add(" ")
                    End Select

                End With

                ' tag this Listview item as the object's Key
                .Tag = oPmt.Key

                ' add this payment to the average total
                dAvgTotal += oPmt.ProjectedAmount
                ' iCnt counts every listed payment, so it equals payments.Count.
                iCnt += 1

                ' add the item containing the payment to the list of payments for this payee
                lvwPayments.Items.Add(li)

            End With

        Next

        With lm
            ' set the listview background colors in alternating colors
            .SetListviewAltLines(lvwPayments, False, 2)
        End With

        If iCnt > 0 Then
            ' The average is the plain mean of ProjectedAmount in Decimal. For example, 100, 150
            ' and 200 give 450 / 3 = 150.00. The count test keeps an empty list from dividing by
            ' zero.
            txtAvg.Text = sm.MoneyFormat(dAvgTotal / iCnt, False, 2, False)
        End If

    End Sub

    Private Sub PopulateComboBox()

        '*  NOTES:   To get the Text for the combobox items, one has to split the names in the enum ProjectionGroup.  The string methods
        '*          class has a routine to remove underline characters inserted in between words with is called SplitEnumName.  When
        '*          a routine is called to SplitEnumName (which in itself uses regex), the routine moString.SplitEnumName is called
        '*          which uses a regular expression to split the enum name.
        '*          Select Case to avoid including the Projection Group item ProjectionGroup.AllPayments in the list of items in the
        '*          combobox.  Since this form only displays past payments for any and all Payees, displaying all past payments is
        '*          not appropriate, so the option of displaying all payments is ommitted.

        Dim sEnumValues() As Integer = CType([System].Enum.GetValues(GetType(M_Enums.ProjectionGroup)), Integer())   ' the values corresponding to the values in sEnumName
        ' The loop indexes both arrays by enum value. That works only while ProjectionGroup values
        ' equal their positions and BillPayments through SavingSetAsides are consecutive.
        ' AllPayments must stay outside that range to be left out of the combobox.
        Dim sEnumNames() As String = [System].Enum.GetNames(GetType(M_Enums.ProjectionGroup)) ' the names of all values in M_Enums.ProjectionGroup

        Dim scom As New C_ComboboxMethods   ' the combobox method was created for a strongly type language - VB.NET
        Dim o As New C_StringMethods  ' used to remove the underline characters (replace with standard spacing - space)

        ' for all projection groups except ProjectionGroup.AllPayments (we skip ProjectionGroup.AllPayments)
        For i As Integer = CInt(M_Enums.ProjectionGroup.BillPayments) To CInt(M_Enums.ProjectionGroup.SavingSetAsides)
            ' ADD A COMBOBOX ITEM WITH THE PROPER NAME TRANSLATED FROM THE TEXT OF THE ENUM ASSOCIATED WITH THE JOURNAL ID 
            ' (using the translated text associated with the id into an structure is not a good idea because any 
            ' manner of translating, whether through localized TLB files or languate packages is a whole lot more than a 
            ' pain in the butt if translations are stored in programmer tables.) 
            ' The Id (tag) MUST BE A STRING.  DO NOT CHANGE IP TO A DATATYPE OTHER THAN STRING
            Call scom.AddComboboxItem(cmbGroups, o.SplitEnumName(sEnumNames(i), False), sEnumValues(i).ToString)
        Next

        ' assume we are going to display the history for the first combobox item
        cmbGroups.SelectedIndex = 0

        ' for efficiency with be the history for bills
        If mtBillKey.Length > 0 Then
            ' The group is chosen first because changing the combobox reloads lvwPayees through
            ' DisplayAGroup. The payee can be found by tag only after that list holds the group's
            ' items.
            scom.SelectComboboxItemByTag(cmbGroups, CInt(M_Enums.ProjectionGroup.BillPayments).ToString)
            Call New C_ListviewMethods().SelectItemByTag(lvwPayees, mtBillKey, True)
        ElseIf mtCreditCardKey.Length > 0 Then
            scom.SelectComboboxItemByTag(cmbGroups, CInt(M_Enums.ProjectionGroup.CreditCardPayments).ToString)
            Call New C_ListviewMethods().SelectItemByTag(lvwPayees, mtCreditCardKey, True)
        ElseIf mtSavingKey.Length > 0 Then
            scom.SelectComboboxItemByTag(cmbGroups, CInt(M_Enums.ProjectionGroup.SavingSetAsides).ToString)
            Call New C_ListviewMethods().SelectItemByTag(lvwPayees, mtSavingKey, True)
        ElseIf mtSpecialFocusKey.Length > 0 Then
            scom.SelectComboboxItemByTag(cmbGroups, CInt(M_Enums.ProjectionGroup.SinkingFundSetAsides).ToString)
            Call New C_ListviewMethods().SelectItemByTag(lvwPayees, mtSpecialFocusKey, True)
        End If

        ' MAKE THE SELECTED ITEM VISIBLE
        If lvwPayees.SelectedItems.Count > 0 Then lvwPayees.SelectedItems(0).EnsureVisible()

    End Sub

    Private Sub PrintIt()

        ' Without a selected payee, nothing is printed and focus returns to the payee list.
        If lvwPayees.SelectedItems.Count > 0 Then
            Dim li As ListViewItem = lvwPayees.SelectedItems(0)
            'THE TITLE OF THE LIST IS:
            '<Title>
            ' 
            'Group: <>
            'Name: <name of thing>
            'As of: <time of day> <date>
            With New C_StringBuilder    'Allocate a StringBuilder
                .AppendString(Me.Text)
                .AppendString(vbCrLf)
                .AppendString("Group: ")
                .AppendString(cmbGroups.Text)
                .AppendString(vbCrLf)
                .AppendString("Name: ")
                .AppendString(li.SubItems.Item(0).Text)
                .AppendString(vbCrLf)
                .AppendString("As of: ")
                .AppendString([Date].Now.ToShortTimeString)
                .AppendString(" ")
                .AppendString([Date].Now.ToShortDateString)

                Dim tsHeading As String = .FullText

                '   GET THE PROPERTIES OF THE PRINT
                Dim oForm As New C_FormMethods

                ' False means the print settings were cancelled, so nothing is printed.
                If oForm.GetPrintParameters(Me, tsHeading, True) = False Then
                    lvwPayments.Focus()
                    Exit Sub
                End If

                '   PRINT THE ITEM LIST
                '   CONVERT THE LISTVIEW TO A LISTBOX (from page 339 - 343) OF Programming Visual Basic.NET
                '   (INCLUDE THE HEADINGS IN THE PRINT, ALSO - inherent in the conversion, but not when listing directly from the listview)

                Dim oCvt As New C_ConvertListviewToListbox(lvwPayments, M_Members.LocalINIValues.PrintColumnSpacing, M_Members.LocalINIValues.PrintFontSize, True)  'ADD HEADERS TO LISTBOX
                With oCvt

                    '   doc.Print
                    Dim oSource As New C_Print_Source(.Listbox(False))
                    With oSource
                        .HeaderText = tsHeading
                        .CenterHeaderText = M_Members.LocalINIValues.PrintCenterHeading
                        .FooterText = gtPreparedWith

                        Dim prt As New F_Print_Window
                        ' The heading doubles as the document name.
                        prt.DocumentName = tsHeading
                        prt.Go(oSource, Me)

                    End With

                    lvwPayments.Focus()

                End With

            End With
        Else
            lvwPayees.Focus()
        End If

    End Sub

#End Region


End Class
