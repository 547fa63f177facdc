''' <summary>
''' Dialog for one unscheduled or miscellaneous payment of the bill, or one scheduled payment of the
''' credit card, named by Key. Set Mode, Key, ItemType and, when editing, Index before showing it.
''' </summary>
Public Class F_Unscheduled_Payment
    Private mbDataChanged As Boolean = False
    Private mbMiscPayment As Boolean = False
    Private meItemType As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Bill
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private miIndex As Integer = -1
    Private moDESC_COLL As New C_Descriptions(M_Members.gtApp_Descriptions_Path)
    Private moNT As New C_NumericTextbox
    Private mtKey As String = String.Empty

    ''' <summary>
    ''' 0 saves and stays open if the save fails, 1 closes without saving, 2 stays open.
    ''' </summary>
    Private Sub F_Unscheduled_Payment_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case New C_FormMethods().KeepChangedData(Me, mbDataChanged, "")
            Case 0
                If Not SavedOK() Then e.Cancel = True
            Case 1
            Case 2
                dtpDate.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub F_Unscheduled_Payment_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            ' Pasted text would skip the keystroke check in txtAmount_KeyDown.
            If e.KeyCode = Keys.V AndAlso ActiveControl.Name = "txtAmount" Then e.SuppressKeyPress = True
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    btnOK.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub F_Unscheduled_Payment_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If meItemType = M_Enums.ProjectionItemType.CreditCard Then
            Me.Text = "Credit Card Payment"
        ElseIf mbMiscPayment Then
            Me.Text = "Miscellaneous Payment"
        End If

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                ' Index must be a valid position in the item's payments, read fresh from its file.
                With GetPayment()
                    dtpDate.Value = .DueDate
                    txtDescription.Text = .Description
                    txtAmount.Text = New C_StringMethods().MoneyFormat(.Amount, True, 2, False)
                End With
        End Select

        With txtDescription
            .AutoCompleteCustomSource = moDESC_COLL.AutoCompleteCollection
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With
        dtpDate.Focus()
    End Sub

    Private Sub F_Unscheduled_Payment_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Filling the controls in Load, or by the caller, raises ControlChanged; only the user's
        ' edits count.
        mbDataChanged = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' A new payment is always saved, even when the caller's values were left as they were.
        If (mbDataChanged = False AndAlso meMode = M_Enums.EventMode.EditEvent) OrElse SavedOK() Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDate.ValueChanged, txtAmount.TextChanged, txtDescription.TextChanged
        mbDataChanged = True
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtAmount.LostFocus
        Dim oSM As New C_StringMethods
        txtAmount.Text = oSM.MoneyFormat(oSM.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

    Public WriteOnly Property Index() As Integer
        Set(ByVal value As Integer)
            miIndex = value
        End Set
    End Property

    Public WriteOnly Property ItemType() As M_Enums.ProjectionItemType
        Set(ByVal value As M_Enums.ProjectionItemType)
            meItemType = value
        End Set
    End Property

    ''' <summary>
    ''' The bill's or the credit card's key.
    ''' </summary>
    Public WriteOnly Property Key() As String
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    ''' <summary>
    ''' True for a miscellaneous payment of a regular bill.
    ''' </summary>
    Public WriteOnly Property MiscPayment() As Boolean
        Set(ByVal value As Boolean)
            mbMiscPayment = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Private Function GetPayment() As C_Unscheduled_Payment
        If meItemType = M_Enums.ProjectionItemType.CreditCard Then
            Return New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path).ItemByKey(mtKey).PaymentItem(miIndex)
        Else
            Return New C_Bills(M_Members.gtApp_Bills_Path).ItemByKey(mtKey).UnscheduledPayment(miIndex)
        End If
    End Function

    Private Function SavedOK() As Boolean
        SavedOK = False

        Dim cAmount As Decimal = New C_StringMethods().DecimalFromText(txtAmount.Text)
        If cAmount <= 0 Then
            Dim oError As New C_DisplayError("The Amount must be more than zero", "Error", False)
            If txtAmount.Enabled Then txtAmount.Focus()
            Exit Function
        End If

        Dim oPayment As C_Unscheduled_Payment

        If meItemType = M_Enums.ProjectionItemType.CreditCard Then
            Dim oCards As New C_Credit_Cards(M_Members.gtApp_Credit_Card_Path)
            Dim oCard As C_Credit_Card = oCards.ItemByKey(mtKey)
            ' An edited payment keeps its paid date and online flag.
            If meMode = M_Enums.EventMode.EditEvent Then oPayment = oCard.PaymentItem(miIndex) Else oPayment = New C_Unscheduled_Payment
            FillPayment(oPayment, cAmount)
            If meMode = M_Enums.EventMode.EditEvent Then oCard.PaymentItem(miIndex) = oPayment Else oCard.AddPayment(oPayment)
            oCards.Save()
        Else
            Dim oBills As New C_Bills(M_Members.gtApp_Bills_Path)
            Dim oBill As C_Bill = oBills.ItemByKey(mtKey)
            If meMode = M_Enums.EventMode.EditEvent Then oPayment = oBill.UnscheduledPayment(miIndex) Else oPayment = New C_Unscheduled_Payment
            FillPayment(oPayment, cAmount)
            If meMode = M_Enums.EventMode.EditEvent Then oBill.UnscheduledPayment(miIndex) = oPayment Else oBill.AddUnscheduledPayment(oPayment)
            oBills.Save()
        End If

        ' Cleared so that closing does not ask again.
        mbDataChanged = False
        RememberDescription()
        SavedOK = True
    End Function

    Private Sub FillPayment(ByVal Payment As C_Unscheduled_Payment, ByVal Amount As Decimal)
        With Payment
            .DueDate = dtpDate.Value
            .Description = txtDescription.Text.Trim
            .Amount = Amount
        End With
    End Sub

    ''' <summary>
    ''' A description not yet known is kept for autocompletion.
    ''' </summary>
    Private Sub RememberDescription()
        Dim tDescription As String = txtDescription.Text.Trim
        If tDescription.Length > 0 AndAlso moDESC_COLL.DupDescription(tDescription) = False Then
            Dim oDescription As New C_Description
            oDescription.Description = tDescription
            moDESC_COLL.Add(oDescription)
            moDESC_COLL.Save()
        End If
    End Sub
End Class
