''' <summary>
''' Shows every sinking fund as one list-view row with its name, shown flag, goal, start date,
''' funding schedule, reach-by date, ledger balance and linked bill or card name, and can print that
''' list. Load builds the rows and preselects the row whose key the caller set through
''' SpecialFocusKey, so that key must be set before the form loads. Shown then enables or disables
''' printing, and each selection change does so again. Escape closes the form.
''' </summary>
Public Class F_Sinking_Fund_List_All
    Private mbInfoChanged As Boolean = False
    Private moPaymentsStartDate As C_Date

    Private mtSpecialFocusKey As String = String.Empty

    Private Sub F_Special_Focus_List_All_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress stops the Escape key from also reaching the focused control.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Special_Focus_List_All_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ListSpecialFocus()
        ' The key is used only by the first listing; clearing it stops a stale key from applying
        ' later.
        Me.mtSpecialFocusKey = String.Empty
    End Sub

    Private Sub F_Special_Focus_List_All_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Buttons are set once the list is filled, because the print state depends on the row
        ' count.
        Call ConfigureButtons()
        Me.mbInfoChanged = False
    End Sub

    Public ReadOnly Property InfoChanged() As Boolean
        Get
            Return Me.mbInfoChanged
        End Get
    End Property

    Public WriteOnly Property PaymentsStartDate() As C_Date
        Set(ByVal value As C_Date)
            Me.moPaymentsStartDate = value
        End Set
    End Property

    Public WriteOnly Property SpecialFocusKey() As String
        Set(ByVal value As String)
            Me.mtSpecialFocusKey = value
        End Set
    End Property

#Region " ListView Events "

    Private Sub lvwSpecialFocus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSpecialFocus.SelectedIndexChanged
        Call ConfigureButtons()
    End Sub

#End Region

#Region " Printing "

    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        Dim oSB As New C_StringBuilder
        Dim tDocName As String

        ' The document name carries the title plus the current time and date, and it serves as
        ' both the print header and the job name.
        oSB.AppendString("Sinking Funds")
        oSB.AppendString(vbNewLine)
        oSB.AppendString("Printed: ")
        oSB.AppendString(Now.ToShortTimeString)
        oSB.AppendString(" ")
        oSB.AppendString(Now.ToShortDateString)
        tDocName = oSB.FullText
        With New C_FormMethods
            ' A False result from GetPrintParameters abandons printing and returns focus to the
            ' list.
            If Not .GetPrintParameters(Me, tDocName, True) Then
                Me.lvwSpecialFocus.Focus()
                Exit Sub
            End If
        End With
        ' The list view is converted to list-box lines using the configured column spacing and
        ' font size, which the print source then consumes.
        Dim oConverter As New C_ConvertListviewToListbox(Me.lvwSpecialFocus, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim oPS As New C_Print_Source(oConverter.Listbox(False))
        oConverter = Nothing
        oPS.HeaderText = tDocName
        oPS.CenterHeaderText = LocalINIValues.PrintCenterHeading
        oPS.FooterText = gtPreparedWith
        Dim oPrint As New F_Print_Window
        oPrint.DocumentName = tDocName
        oPrint.Go(oPS, Me)
        Me.lvwSpecialFocus.Focus()

    End Sub

#End Region

    ''' <summary>
    ''' Print is enabled only while at least one row exists.
    ''' </summary>
    Private Sub ConfigureButtons()
        If Me.lvwSpecialFocus.Items.Count > 0 Then
            Me.picPrint.Enabled = True
        Else
            Me.picPrint.Enabled = False
        End If
    End Sub

    Private Sub ListSpecialFocus()
        Const kbDetails As Boolean = True
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill = Nothing
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = Nothing
        Dim tLinkedToKey As String = String.Empty

        ' Redrawing is suspended while every row is cleared and rebuilt, and it resumes at
        ' EndUpdate.
        Me.lvwSpecialFocus.BeginUpdate()
        Me.lvwSpecialFocus.Items.Clear()
        Dim oSpecialFocus As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim oLVM As New C_ListviewMethods
        Dim tSortDate As String = New C_DateMethods().ConvertToSortDate(Now)
        Dim oLVI As ListViewItem
        Dim oStrings As New C_StringMethods
        For Each oS As C_Sinking_Fund In oSpecialFocus.Items
            oLVI = New ListViewItem
            ' This lets the reach-by date cell take its own colour without restyling the whole
            ' row.
            oLVI.UseItemStyleForSubItems = False
            With oLVI
                .SubItems(0).Text = oS.Name
                ' The Boolean constant makes this a plain True test, showing "Yes" for True and a
                ' blank otherwise.
                Select Case oS.Shown
                    Case kbDetails
                        .SubItems.Add("Yes")
                    Case Else
                        .SubItems.Add(" ")
                End Select

                .SubItems.Add(oStrings.MoneyFormat(oS.GoalAmount, False, 2, False))
                .SubItems.Add(oS.StartDate.ToShortDateString)
                .SubItems.Add(oStrings.SplitEnumName([Enum].GetName(GetType(FundedOn), oS.FundedOn), False))
                .SubItems.Add(oS.ReachByDate.ToShortDateString)
                ' At this point the cells are name, shown, goal, start, funded-on and reach-by, so
                ' index 5 is the reach-by date. A date of today or later keeps the normal colour,
                ' and an earlier one gets the warning colour.
                If oS.ReachByDateSortDate >= tSortDate Then
                    oLVI.SubItems(5).ForeColor = moF_MDIMain.mrNormalAmountForecolor
                Else
                    oLVI.SubItems(5).ForeColor = moF_MDIMain.mrAmountWarningForecolor
                End If

                ' A zero balance is left blank rather than printed as 0.00.
                If oS.LedgerBalance <> 0 Then
                    .SubItems.Add(oStrings.MoneyFormat(oS.LedgerBalance, False, 2, False))
                Else
                    .SubItems.Add(" ")
                End If
                ' Bills are checked before cards, so a fund linked to both shows the bill's name.
                ' The key that LedgerIsLinked fills in is then looked up for the display name.
                If oBills.LedgerIsLinked(oS.Key, tLinkedToKey) Then
                    oBill = oBills.ItemByKey(tLinkedToKey)
                    .SubItems.Add(oBill.Name)
                    oBill = Nothing
                ElseIf oCards.LedgerIsLinked(oS.Key, tLinkedToKey) Then
                    oCard = oCards.ItemByKey(tLinkedToKey)
                    .SubItems.Add(oCard.CardName)
                    oCard = Nothing
                Else
                    .SubItems.Add(" ")
                End If

                ' The fund key in Tag is what SelectItemByTag matches against when reselecting.
                .Tag = oS.Key
            End With
            Me.lvwSpecialFocus.Items.Add(oLVI)
        Next
        ' Alternate-line shading is applied only after every row is added, so the stripes follow
        ' the final order.
        oLVM.SetListviewAltLines(Me.lvwSpecialFocus, True, 1)
        If Me.lvwSpecialFocus.Items.Count > 0 AndAlso Me.mtSpecialFocusKey.Length > 0 Then
            oLVM.SelectItemByTag(Me.lvwSpecialFocus, Me.mtSpecialFocusKey, True)
        End If
        Me.lvwSpecialFocus.EndUpdate()
    End Sub

End Class
