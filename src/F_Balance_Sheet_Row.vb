''' <summary>
''' Adds or edits one net worth row: an asset or a liability, its group, description and amount.
''' Mode and, for an edit, Key must be set before the form loads. OK saves and returns OK.
''' </summary>
Public Class F_Balance_Sheet_Row

    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private moNT As New C_NumericTextbox
    Private mtKey As String = String.Empty

    Private Sub F_Balance_Sheet_Row_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then
            If e.KeyCode = Keys.V Then
                ' Pasted text would skip the per-keystroke check in txtAmount_KeyDown.
                If ActiveControl.Name = "txtAmount" Then
                    e.SuppressKeyPress = True
                    Return
                End If
            End If
        Else
            If e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        End If

    End Sub

    Private Sub F_Balance_Sheet_Row_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' if new, change form text so user knows
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        If meMode = M_Enums.EventMode.EditEvent Then
            Dim oSM As New C_StringMethods
            With New C_NetWorthRows(gtApp_Balance_Sheet_Path).ItemByKey(mtKey)
                txtDescription.Text = .Description
                txtAmount.Text = oSM.MoneyFormat(.Amount, True, 2, False)
                ' Checking a side fills the group list, so the group is chosen after it.
                If .BalanceSheetSide = M_Enums.BalanceSheetSide.Liabilities Then
                    rdoLiabilities.Checked = True
                    cmbGroup.SelectedIndex = CInt(.LiabilitiesGroup)
                Else
                    rdoAssets.Checked = True
                    cmbGroup.SelectedIndex = CInt(.AssetsGroup)
                End If
            End With
        Else
            rdoAssets.Checked = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub rdoSide_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAssets.CheckedChanged, rdoLiabilities.CheckedChanged
        ' The group list follows the side. Unchecking the other button also raises this event.
        If DirectCast(sender, RadioButton).Checked = False Then Return

        Dim tNames() As String
        If rdoLiabilities.Checked Then
            tNames = System.Enum.GetNames(GetType(M_Enums.BalanceSheetLiabilitiesGroup))
        Else
            tNames = System.Enum.GetNames(GetType(M_Enums.BalanceSheetAssetsGroup))
        End If

        ' GetNames returns the members in value order, so a row's index is its group value.
        Dim oSM As New C_StringMethods
        cmbGroup.Items.Clear()
        For Each tName As String In tNames
            cmbGroup.Items.Add(oSM.SplitEnumName(tName, False))
        Next
        cmbGroup.SelectedIndex = 0
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus
        ' select all text when textbox gets focus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        ' only allow formatted positive number in field
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        ' format amount field
        Dim oSM As New C_StringMethods
        txtAmount.Text = oSM.MoneyFormat(oSM.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

    ''' <summary>
    ''' Returns False with focus on the first invalid field; nothing is written unless every check
    ''' passes.
    ''' </summary>
    Private Function SavedOK() As Boolean

        Dim oSM As New C_StringMethods

        If txtDescription.Text.Trim.Length <= 0 Then
            Dim oDE As New C_DisplayError("A Description is required", "Error", False)
            txtDescription.Focus()
            Return False
        ElseIf txtAmount.Text.Length <= 0 Then
            Dim oDE As New C_DisplayError("An Amount is required", "Error", False)
            txtAmount.Focus()
            Return False
        ElseIf oSM.DecimalFromText(txtAmount.Text) <= 0 Then
            Dim oDE As New C_DisplayError("The Amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Return False
        End If

        Dim oNetWorthRows As New C_NetWorthRows(gtApp_Balance_Sheet_Path)
        Dim oNetWorthRow As C_NetWorthRow

        If meMode = M_Enums.EventMode.EditEvent Then
            oNetWorthRow = oNetWorthRows.ItemByKey(mtKey)
            ' Taken out and added back, so Add files the row under its new group and description.
            oNetWorthRows.RemoveByKey(mtKey)
        Else
            oNetWorthRow = New C_NetWorthRow
        End If

        With oNetWorthRow
            .Description = txtDescription.Text.Trim
            .Amount = oSM.DecimalFromText(txtAmount.Text)
            If rdoLiabilities.Checked Then
                .BalanceSheetSide = M_Enums.BalanceSheetSide.Liabilities
                .LiabilitiesGroup = CType(cmbGroup.SelectedIndex, M_Enums.BalanceSheetLiabilitiesGroup)
                ' C_NetWorthRows.Add orders liability rows by the number held in AssetsGroup.
                .AssetsGroup = CType(cmbGroup.SelectedIndex, M_Enums.BalanceSheetAssetsGroup)
            Else
                .BalanceSheetSide = M_Enums.BalanceSheetSide.Assets
                .AssetsGroup = CType(cmbGroup.SelectedIndex, M_Enums.BalanceSheetAssetsGroup)
            End If
        End With

        oNetWorthRows.Add(oNetWorthRow)
        oNetWorthRows.Save()
        ' The page rebuild then records today's net worth in the history.
        gbUpdatedBalanceSheet = True

        Return True

    End Function

    Public WriteOnly Property Key() As String
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

End Class
