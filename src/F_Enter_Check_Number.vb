''' <summary>
''' Collects a check number and an optional memo in a dialog, and offers earlier memos both as
''' append-style autocomplete and through a lookup list. OK runs EditOK, which trims both boxes and
''' enforces the check number when CheckNbrRequired is set. If the memo store does not already hold
''' the memo, EditOK also queues it in mtNewMemos. Any queued memos are added to the C_Memos store
''' and saved once in the FormClosing handler.
''' </summary>
Public Class F_Enter_Check_Number
    Inherits System.Windows.Forms.Form

    Private mbCheckNbrRequired As Boolean = True
    Private moMEMO As New AutoCompleteStringCollection
    Private moMEMO_COLL As New C_Memos(M_Members.gtApp_Memos_Path)
    ''' <summary>
    ''' Memos accepted in this session but not yet stored; it starts as an empty array, so its upper
    ''' bound stays -1 until AddAutoItems appends to it.
    ''' </summary>
    Private mtNewMemos() As String = {}

    Private Sub F_Income_Deposit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim oMemo As C_Memo
        Dim tNewMemo As String

        ' An empty array has upper bound -1, so the store is touched only when at least one memo
        ' was queued, and Save runs once after all the adds.
        If mtNewMemos.GetUpperBound(0) > -1 Then
            For Each tNewMemo In mtNewMemos
                oMemo = New C_Memo
                oMemo.Memo = tNewMemo
                moMEMO_COLL.Add(oMemo)
                oMemo = Nothing
            Next
            moMEMO_COLL.Save()
        End If
    End Sub

    Private Sub F_Income_Deposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Deposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Replaces the empty collection created at declaration, so AddAutoItems adds to the same
        ' list the memo box suggests from.
        moMEMO = moMEMO_COLL.AutoCompleteCollection
        With Me.txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Close with OK if all entries are ok
        If EditOK() = True Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub picLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookUp.Click
        With New F_List
            .TypeOfList = F_List.ListType.Memos
            If .ShowDialog = DialogResult.OK Then
                ' Takes the first column of the first selected row, which relies on the list
                ' returning OK only with a row selected.
                Me.txtMemo.Text = .lvwList.SelectedItems(0).SubItems(0).Text
            End If
            .Dispose()
        End With
        Me.txtMemo.Focus()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.GotFocus, txtCheckNumber.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Public Property CheckNbrRequired() As Boolean
        Get
            Return mbCheckNbrRequired
        End Get
        Set(ByVal value As Boolean)
            mbCheckNbrRequired = value
        End Set
    End Property

    Private Sub AddAutoItems()
        'Add To Auto-List
        '-----------------
        Dim oMethods As New C_Arrays
        Dim tMemo As String

        tMemo = Me.txtMemo.Text.Trim
        ' Blank memos and memos the store already holds are skipped, so a repeat entry is neither
        ' suggested twice nor queued for saving again.
        If tMemo.Length > 0 AndAlso moMEMO_COLL.DupMemo(tMemo) = False Then
            moMEMO.Add(tMemo)
            oMethods.AddStringToArray(mtNewMemos, tMemo)
        End If
    End Sub

    Private Function EditOK() As Boolean
        'Returns 'TRUE' if all edits pass
        '--------------------------------
        EditOK = False

        'If check number is required, then the check numbers length must be GT 0
        '-----------------------------------------------------------------------
        Me.txtCheckNumber.Text = Me.txtCheckNumber.Text.Trim
        ' Because of the trim above, a check number made only of spaces counts as empty and fails
        ' here; when CheckNbrRequired is False, any value passes, including none.
        If mbCheckNbrRequired = True AndAlso Me.txtCheckNumber.Text.Length <= 0 Then
            'Error - A check number is required
            Dim oError As New C_DisplayError("A check number is required", "Error", False)

            Me.txtCheckNumber.Focus()

            Exit Function
        End If

        'Trim, edit and return value
        '---------------------------
        Me.txtMemo.Text = Me.txtMemo.Text.Trim

        ' Runs only after the check number passes, so memos from rejected attempts are never
        ' queued.
        AddAutoItems()

        EditOK = True
    End Function
End Class
