''' <summary>
''' A dialog that creates or edits an income with an unpredictable pattern and lists its expected
''' receipts in lvwIncomes, tagging each row with the receipt's index in the income. The caller sets
''' Mode, IncomeKey and CallingForm before showing it, and Load fills the name, shown flag and list
''' in edit mode. Adding, duplicating and editing open F_Income_Unpredictable_Expected_Receipt,
''' while deleting edits the incomes file directly; after each change the list is rebuilt from
''' gtApp_Incomes_Path. In new mode, the first receipt action saves the income through SavedOK,
''' which switches the form to edit mode and stores the new key so later actions target that income.
''' mbDataChanged tracks unsaved name and shown edits, while mbChangesMade is exposed through
''' ChangesMade.
''' </summary>
Public Class F_Income_Unpredictable

    ''' <summary>
    ''' Set by every edit and receipt change and cleared only in Shown, so it still reports true
    ''' after the changes have been saved.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' Cleared by SavedOK after a successful save; it decides whether OK saves and is passed to
    ''' KeepChangedData when closing.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Set when Escape is handled in KeyDown so that the KeyPress that follows is swallowed, then
    ''' reset there.
    ''' </summary>
    Private mbKeyHandled As Boolean
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private moCF As F_MDIMain
    ''' <summary>
    ''' Snapshot of row tags taken before the receipt dialog opens, used afterwards to find the row
    ''' that was added.
    ''' </summary>
    Private moIndexes As List(Of String)
    ''' <summary>
    ''' Empty until IncomeKey is set or until the first save in new mode assigns the new income's
    ''' key.
    ''' </summary>
    Private mtIncomeKey As String = String.Empty

#Region "General"

    ''' <summary>
    ''' Result 0 saves and keeps the form open if saving fails, 2 cancels the close and returns
    ''' focus to the name, and 1 lets the form close without saving.
    ''' </summary>
    Private Sub F_Income_Unpredictable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim oFM As New C_FormMethods

        Select Case oFM.KeepChangedData(Me, mbDataChanged, "")

            Case Is = 0

                If SavedOK() = False Then

                    e.Cancel = True

                End If

            Case Is = 2

                txtName.Focus()
                e.Cancel = True

            Case Is = 1
                Exit Select

        End Select

    End Sub

    Private Sub F_Unpredictable_Income_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            mbKeyHandled = True
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        End If

    End Sub

    Private Sub F_Income_Unpredictable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If mbKeyHandled Then

            e.Handled = True
            mbKeyHandled = False

        End If

    End Sub

    ''' <summary>
    ''' Loading the name and checkbox here raises TextChanged and CheckedChanged, which set both
    ''' change flags; Shown clears them afterwards.
    ''' </summary>
    Private Sub F_Unpredictable_Income_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Select Case Me.meMode
            Case Is = M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case Is = M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        If Me.meMode = M_Enums.EventMode.EditEvent Then

            PopulateListview(True, False)

        End If

        ConfigureButtons()

    End Sub

    Private Sub F_Income_Unpredictable_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        mbDataChanged = False
        mbChangesMade = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Saves only when there are unsaved edits; a failed save leaves the form open.
        If mbDataChanged = False OrElse SavedOK() Then

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If

    End Sub

    Private Sub chkShown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShown.CheckedChanged

        Me.mbDataChanged = True
        Me.mbChangesMade = True

    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
             txtName.TextChanged

        Me.mbChangesMade = True
        Me.mbDataChanged = True

    End Sub

    Private Sub lvwIncomes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwIncomes.DoubleClick

        EditItem()

    End Sub

    Private Sub lvwIncomes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwIncomes.SelectedIndexChanged

        Me.ConfigureButtons()

    End Sub

    Private Sub picDupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDupe.Click

        DupeIt()

    End Sub

    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click

        EditItem()

    End Sub

    Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click

        AddNew()

    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrash.Click

        DeleteIt()

    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtName.GotFocus

        CType(sender, TextBox).SelectAll()

    End Sub

    Public WriteOnly Property CallingForm() As F_MDIMain
        Set(ByVal value As F_MDIMain)

            moCF = value

        End Set
    End Property

    Public ReadOnly Property ChangesMade() As Boolean
        Get

            Return Me.mbChangesMade

        End Get
    End Property

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)

            mtIncomeKey = value

        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal Value As M_Enums.EventMode)

            meMode = Value

        End Set
    End Property

#End Region

    ''' <summary>
    ''' Starts a new receipt with the selected row's description (column 2), or with an empty
    ''' description when nothing is selected.
    ''' </summary>
    Private Sub AddNew()

        Dim tDescription As String

        tDescription = String.Empty

        If Me.lvwIncomes.SelectedItems.Count > 0 Then

            tDescription = lvwIncomes.SelectedItems(0).SubItems(2).Text

        End If

        NewItem(tDescription)

    End Sub

    ''' <summary>
    ''' Duplicate, edit and delete all need a selected row, because they read SelectedItems(0).
    ''' </summary>
    Private Sub ConfigureButtons()


        If lvwIncomes.SelectedIndices.Count > 0 Then

            picDupe.Enabled = True
            picEdit.Enabled = True
            picTrash.Enabled = True
            picDupe.Enabled = True

        Else

            picDupe.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
            picDupe.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Works on a fresh copy of the incomes file and saves the deletion at once, separately from
    ''' any unsaved name or shown edits.
    ''' </summary>
    Private Sub DeleteIt()

        Dim oFM As New C_FormMethods

        If oFM.UserIsSerious(Me, "The selected expected deposit will be permanently deleted", "Serious?") = False Then

            lvwIncomes.Focus()

            Return

        End If


        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)

        oIncomes.ItemByKey(mtIncomeKey).RemoveAtUnpredictableIncome(CInt(lvwIncomes.SelectedItems(0).Tag))
        oIncomes.Save()

        Me.mbChangesMade = True
        Me.mbDataChanged = True

        ' Rebuilding recomputes every row's tag from IndexOfUnpredictableIncome, so the remaining
        ' tags again match the positions in the income.
        PopulateListview(True, True)
        Me.ConfigureButtons()

        lvwIncomes.Focus()

    End Sub

    ''' <summary>
    ''' Passes the selected row's description, date and amount; the non-empty date makes NewItem
    ''' open the receipt dialog in DupeEvent mode.
    ''' </summary>
    Private Sub DupeIt()

        Dim tIndex As String

        tIndex = lvwIncomes.SelectedItems(0).Tag.ToString

        NewItem(lvwIncomes.SelectedItems(0).SubItems(2).Text, lvwIncomes.SelectedItems(0).SubItems(1).Text, _
                lvwIncomes.SelectedItems(0).SubItems(3).Text)

        Dim oLvwM As New C_ListviewMethods

        ' After NewItem returns, selects the row whose tag matches the source row's index.
        oLvwM.SelectItemByTag(lvwIncomes, tIndex, True)

    End Sub

    ''' <summary>
    ''' The receipt dialog is given the income key and the selected row's index, and it does the
    ''' editing and saving itself.
    ''' </summary>
    Private Sub EditItem()

        Dim frmE As New F_Income_Unpredictable_Expected_Receipt With {.Mode = M_Enums.EventMode.EditEvent, .IncomeKey = Me.mtIncomeKey}
        Dim tIndex As String

        tIndex = lvwIncomes.SelectedItems(0).Tag.ToString
        frmE.Index = Convert.ToInt32(tIndex)

        If frmE.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.mbChangesMade = True
            Me.mbDataChanged = True

            ' Only the list is rebuilt, so unsaved name or shown edits in the text box and
            ' checkbox are kept.
            PopulateListview(False, True)

            Dim oLvwM As New C_ListviewMethods

            oLvwM.SelectItemByTag(lvwIncomes, tIndex, True)

        End If

        Me.ConfigureButtons()
        Me.lvwIncomes.Focus()

    End Sub

    Private Sub NewItem(ByVal Description As String, Optional ByVal EventDate As String = "", _
                        Optional ByVal Amount As String = "")

        ' A new income has no key until it is saved, so it is saved first with the add-specific
        ' message; this needs CallingForm to have been set.
        If meMode = M_Enums.EventMode.NewEvent Then

            If SavedOK(True) = False Then

                Return

            End If

            moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        End If

        ' Records the current tags so that the row added by the dialog can be found afterwards.
        Me.moIndexes = New List(Of String)

        Dim oLvwI As ListViewItem

        For Each oLvwI In lvwIncomes.Items

            moIndexes.Add(oLvwI.Tag.ToString)

        Next

        'Pass the major details (description, date, amount) from this
        'form to the Expected_Receipt form, bring up the latter, and
        'then repopulate this form

        Dim frmE As New F_Income_Unpredictable_Expected_Receipt()

        frmE.Mode = M_Enums.EventMode.NewEvent
        frmE.IncomeKey = Me.mtIncomeKey
        frmE.txtDescription.Text = Description

        ' A date is supplied only when duplicating, so it also switches the dialog to DupeEvent
        ' mode.
        If EventDate.Length > 0 Then

            frmE.dtpStart.Value = CDate(EventDate)
            frmE.Mode = M_Enums.EventMode.DupeEvent

        End If

        If Amount.Length > 0 Then

            frmE.txtAmount.Text = Amount

        End If

        If frmE.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.mbChangesMade = True
            Me.mbDataChanged = True

            PopulateListview(False, True)

            ' look for the newly-entered income, and select it

            For Each oLvwI In Me.lvwIncomes.Items

                ' Selects the first row whose tag was not there before; for example, tags 0,1,2
                ' before and 0,1,2,3 after selects row 3. If no tag is new, nothing is selected.
                If Not moIndexes.Contains(oLvwI.Tag.ToString) Then

                    oLvwI.Selected = True
                    Exit For

                End If
            Next

        End If

        Me.ConfigureButtons()
        Me.lvwIncomes.Focus()

    End Sub

    ''' <summary>
    ''' Reads the income fresh from the incomes file on every call. ListviewOnly False also reloads
    ''' the name and shown flag.
    ''' </summary>
    Private Sub PopulateListview(Optional ByVal SelectFirst As Boolean = True, Optional ByVal ListviewOnly As Boolean = True)

        Dim oIncome As C_Income
        Dim oLvwI As ListViewItem
        Dim oUnpredictableIncome As C_Unpredictable_Income

        oIncome = New C_Incomes(gtApp_Incomes_Path).ItemByKey(mtIncomeKey)

        'Display the data
        '================

        If ListviewOnly = False Then

            txtName.Text = oIncome.Name
            chkShown.Checked = oIncome.Shown

        End If

        With Me.lvwIncomes

            .BeginUpdate()
            .Items.Clear()

            Dim oSM As New C_StringMethods

            For Each oUnpredictableIncome In oIncome.UnpredictableIncomes

                oLvwI = New ListViewItem

                With oLvwI

                    ' Column 0 is left blank; columns 1 to 3 hold the date, description and amount
                    ' that AddNew, DupeIt and EditItem read back.
                    .SubItems(0).Text = " "
                    .SubItems.Add(oUnpredictableIncome.DueDate.ToShortDateString)
                    .SubItems.Add(oUnpredictableIncome.Description)
                    .SubItems.Add(oSM.MoneyFormat(oUnpredictableIncome.Amount, False, 2, False))
                    ' The tag is the receipt's position in the income, and DeleteIt and EditItem
                    ' use it as an index.
                    .Tag = oIncome.IndexOfUnpredictableIncome(oUnpredictableIncome).ToString

                End With

                .Items.Add(oLvwI)

            Next

            .EndUpdate()

        End With

    End Sub

    Private Function SavedOK(Optional ByVal NewClicked As Boolean = False) As Boolean

        Const cbOK As Boolean = True
        Const cbNotOK As Boolean = False

        Dim bReturn As Boolean = cbOK
        Dim bCancel As Boolean = cbNotOK

        ' A name that is blank after trimming fails; NewClicked only chooses which message is
        ' shown.
        If txtName.Text.Trim.Length <= 0 Then

            Select Case NewClicked
                Case Is = cbOK
                    Dim oError As New C_DisplayError("Enter a Name before adding an expected income", "Error", False)
                Case Is = cbNotOK
                    Dim oError As New C_DisplayError("A Name is required", "Error", False)
            End Select

            txtName.Focus()
            Return cbNotOK

        End If

        Dim oIncomes As C_Incomes

        oIncomes = New C_Incomes(gtApp_Incomes_Path)

        Dim oIncome As New C_Income

        ' In edit mode the stored income is loaded so that its receipts are kept while the fields
        ' below are overwritten.
        If Me.meMode = M_Enums.EventMode.EditEvent Then

            oIncome = oIncomes.ItemByKey(mtIncomeKey)

        End If

        With oIncome
            .Name = txtName.Text
            .TypeOfPattern = M_Enums.PatternType.Unpredictable
            .Pattern = New C_BlankPattern
            .LifeSpan = New C_Lifespan
            .Shown = chkShown.Checked
        End With

        Select Case Me.meMode

            Case Is = M_Enums.EventMode.NewEvent
                ' Switching to edit mode and keeping the key means the next save replaces this
                ' income instead of adding a second copy.
                Me.meMode = M_Enums.EventMode.EditEvent
                mtIncomeKey = oIncome.Key
                oIncomes.Add(oIncome)

            Case Is = M_Enums.EventMode.EditEvent
                ' Replaces the stored income at the position of its key.
                oIncomes.Item(oIncomes.IndexOf(mtIncomeKey)) = oIncome

        End Select

        oIncomes.Save()
        Me.mbDataChanged = False
        bCancel = cbOK

        Return bCancel

    End Function

End Class
