''' <summary>
''' Lets the user pick one unlinked sinking fund (special focus) or one unlinked saving from two
''' combo boxes, each item keeping its Key beside its display text. Load fills both lists and
''' disables any empty list and its radio button. Closing through OK yields DialogResult.OK, while
''' Escape or any other close yields Cancel.
''' </summary>
Public Class F_LinkToSaving
    ''' <summary>
    ''' Set only by btnOK_Click; FormClosing reads it, so every other way of closing ends as Cancel.
    ''' </summary>
    Private mbOKClicked As Boolean = False

#Region " Form Events "

    Private Sub F_LinkToLedger_FormClosing(ByVal sender As Object, _
                       ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbOKClicked = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub F_LinkToLedger_KeyDown(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_LinkToLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before any item is added so that each combo entry shows its DisplayText.
        cmbSpecialFocus.DisplayMember = "DisplayText"
        cmbSaving.DisplayMember = "DisplayText"

        Dim oSpecialFocusesList As New C_Sinking_Funds(gtApp_Special_Focus_Path)
        Dim loCombo As New C_ComboboxMethods
        Dim oSavingsList As C_Savings
        Dim oSaving As C_Saving
        Dim oSinkingFund As C_Sinking_Fund

        For Each oSinkingFund In oSpecialFocusesList.UnlinkedItems
            loCombo.AddComboboxItem(cmbSpecialFocus, oSinkingFund.GetNameWithStatus, oSinkingFund.Key)
        Next
        oSpecialFocusesList = Nothing

        ' With no special focus to offer, the saving option is checked instead; if savings are
        ' empty too, both radio buttons end up disabled.
        If cmbSpecialFocus.Items.Count <= 0 Then
            cmbSpecialFocus.Enabled = False
            rdoSaving.Checked = True
            rdoSpecialFocus.Enabled = False
        Else
            cmbSpecialFocus.SelectedIndex = 0
        End If

        oSavingsList = New C_Savings(gtApp_Savings_Path)
        For Each oSaving In oSavingsList.UnlinkedItems
            loCombo.AddComboboxItem(cmbSaving, oSaving.GetNameWithStatus, oSaving.Key)
        Next

        If cmbSaving.Items.Count <= 0 Then
            cmbSaving.Enabled = False
            rdoSaving.Enabled = False
        Else
            cmbSaving.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region " Control Events "

    Private Sub btnOK_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles btnOK.Click
        mbOKClicked = True
        Me.Close()
    End Sub

#End Region

End Class
