''' <summary>
''' A dialog for entering or editing one debt: a name, a balance, an interest rate, a minimum
''' payment and a due date. The caller sets Mode before the form loads, because Load reads it only
''' once to put "New" or "Edit" in front of the title. The moNT helper filters keystrokes and Ctrl+V
''' pastes in the numeric boxes, and the balance and minimum payment are reformatted as money when
''' they lose focus. Pressing Enter or clicking OK runs EditOK, and the dialog closes with OK only
''' when that returns True, while Escape closes it with Cancel.
''' </summary>
Public Class F_Snowball_Debt
    Private meMode As M_Enums.FormMode = M_Enums.FormMode.NewItem
    Private moNT As New C_NumericTextbox(gtDecimalPoint)

    Private Sub F_Snowball_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+V is checked by moNT only when one of the three numeric boxes has focus.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.V 'ctrl-V - only deal with numeric items
                    Select Case Me.ActiveControl.Name
                        Case "txtBalance"
                            moNT.ValidateCtrlV(txtBalance)
                        Case "txtInterestRate"
                            moNT.ValidateCtrlV(txtInterestRate)
                        Case "txtMinimumPayment"
                            moNT.ValidateCtrlV(txtMinimumPayment)
                    End Select
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Return
                    ' Enter goes through btnOK, so it runs the same validation as a click.
                    Me.btnOK.PerformClick()
                Case Keys.Escape
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
            End Select
        End If

    End Sub

    Private Sub F_Snowball_Credit_Card_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The leading space keeps the words apart, so a designer title of "Debt" becomes "New
        ' Debt". A mode other than NewItem or EditItem leaves the title as it is.
        Dim sText As String = " " & Me.Text

        Select Case meMode
            Case M_Enums.FormMode.NewItem
                Me.Text = "New" & sText
            Case M_Enums.FormMode.EditItem
                Me.Text = "Edit" & sText
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        If EditOK() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                  Handles txtBalance.GotFocus, txtInterestRate.GotFocus, txtMinimumPayment.GotFocus, txtName.GotFocus

        CType(sender, TextBox).SelectAll()

    End Sub

    ''' <summary>
    ''' txtName is left out, so any text can be typed into the name.
    ''' </summary>
    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtBalance.KeyDown, txtInterestRate.KeyDown, txtMinimumPayment.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    ''' <summary>
    ''' txtInterestRate is not in this list, so it is never shown in money format.
    ''' </summary>
    Private Sub TextboxLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtBalance.LostFocus, txtMinimumPayment.LostFocus

        Dim poNumBox As TextBox = sender

        ' An empty box stays empty instead of becoming a formatted zero.
        If poNumBox.TextLength > 0 Then
            Dim pcMeth As New C_StringMethods
            poNumBox.Text = pcMeth.MoneyFormat(pcMeth.DecimalFromText(poNumBox.Text), True, 2, False)
        End If

    End Sub

    Public WriteOnly Property Mode() As M_Enums.FormMode
        Set(ByVal value As M_Enums.FormMode)
            meMode = value
        End Set
    End Property

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which builds a C_DisplayError message
    ''' and moves focus to that field.
    ''' </summary>
    Private Function EditOK() As Boolean
        Dim bRetVal As Boolean = False
        Dim pcDisplay As C_DisplayError
        Dim pcForm As C_FormMethods
        Dim pcMeth As New C_StringMethods
        Dim pcDate As New C_DateMethods
        Dim pcVal As Decimal
        Dim sField As String = "Debt"

        txtName.Text = txtName.Text.Trim

        If txtName.TextLength <= 0 Then
            pcDisplay = New C_DisplayError("A name is required", sField, False)
            txtName.Focus()
        Else
            pcVal = pcMeth.DecimalFromText(txtBalance.Text)
            ' A balance of zero or less is rejected.
            If pcVal <= 0 Then
                pcDisplay = New C_DisplayError("The balance must be more than zero", sField, False)
                txtBalance.Focus()
            Else
                ' A minimum payment equal to the balance passes; a balance of 500 with a minimum
                ' of 600 fails.
                If pcMeth.DecimalFromText(txtMinimumPayment.Text) > pcVal Then
                    pcDisplay = New C_DisplayError("The minimum payment cannot be more than the balance", sField, False)
                    txtMinimumPayment.Focus()
                Else
                    pcForm = New C_FormMethods
                    ' A due date before today can still be accepted, but the user must confirm it
                    ' first. Declining exits with the default False.
                    If pcDate(dtpDueDate.Value) < pcDate(Now()) Then
                        If pcForm.UserIsSerious(Me, "The due date is before today", "Serious?", True, True) = False Then
                            dtpDueDate.Focus()
                            Exit Function
                        End If
                    End If

                    ' The interest rate is not validated.
                    bRetVal = True
                End If
            End If
        End If

        Return bRetVal
    End Function
End Class
