''' <summary>
''' Adds or edits one debt-to-income row (a monthly bill or a gross monthly income). Mode, Side
''' and, for an edit, ItemKey must be set before the form loads. OK saves and returns OK.
''' </summary>
Public Class F_DTI_Row

    Private meMode As M_Enums.FormMode = M_Enums.FormMode.NewItem
    Private meSide As M_Enums.DTISide = M_Enums.DTISide.Bill
    Private moNT As New C_NumericTextbox
    Private mtItemKey As String = String.Empty

    Private Sub F_DTI_Row_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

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

    Private Sub F_DTI_Row_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' if new, change form text so user knows
        If meMode = M_Enums.FormMode.NewItem Then
            Me.Text = "New "
        Else
            Me.Text = "Edit "
        End If

        Select Case meSide
            Case M_Enums.DTISide.Income
                Me.Text &= "Gross Monthly Income"
            Case Else
                Me.Text &= "Monthly Bill"
        End Select

        If meMode = M_Enums.FormMode.EditItem Then
            Dim oSM As New C_StringMethods
            With New C_DTIRatios(gtApp_DTIRatio_Path).ItemByKey(mtItemKey)
                txtDescription.Text = .Description
                txtAmount.Text = oSM.MoneyFormat(.Amount, True, 2, False)
            End With
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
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

        Dim oDTIRatios As New C_DTIRatios(gtApp_DTIRatio_Path)
        Dim oDTIRatio As C_DTIRatio

        If meMode = M_Enums.FormMode.EditItem Then
            oDTIRatio = oDTIRatios.ItemByKey(mtItemKey)
        Else
            oDTIRatio = New C_DTIRatio
        End If

        With oDTIRatio
            .Description = txtDescription.Text.Trim
            .Amount = oSM.DecimalFromText(txtAmount.Text)
            .Side = meSide
        End With

        ' An edited row is changed in place in the collection.
        If meMode = M_Enums.FormMode.NewItem Then
            oDTIRatios.Add(oDTIRatio)
        End If

        oDTIRatios.Save()

        Return True

    End Function

    Public WriteOnly Property ItemKey() As String
        Set(ByVal value As String)
            mtItemKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.FormMode
        Set(ByVal value As M_Enums.FormMode)
            meMode = value
        End Set
    End Property

    Public WriteOnly Property Side() As M_Enums.DTISide
        Set(ByVal value As M_Enums.DTISide)
            meSide = value
        End Set
    End Property

End Class
