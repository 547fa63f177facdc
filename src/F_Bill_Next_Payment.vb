''' <summary>
''' A dialog that adds or edits one payment amount on a stored bill. The caller sets Key, Mode and,
''' for edits, PaymentDate before showing it. Load fills the amount box from the bill's existing
''' amount change for that date. The amount box is filtered on keystrokes and reformatted as money
''' when it loses focus. OK runs SavedOK, which checks the amount and date, reloads the bills, adds
''' or replaces the amount change, and saves; the dialog closes with OK only when SavedOK returns
''' True.
''' </summary>
Public Class F_Bill_Next_Payment

    ''' <summary>
    ''' Defaults to NewEvent, so a caller that never sets Mode adds a new payment.
    ''' </summary>
    Private moMode As M_Enums.EventMode = EventMode.NewEvent
    Private moNT As New C_NumericTextbox
    Private mtBillKey As String = String.Empty
    Private mtPaymentDate As String = String.Empty

#Region "Form Control"

    Private Sub F_Next_Payment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Select Case True takes the first case that is true, so while Control is held only the
        ' Ctrl+V branch runs and Escape does not close the form.
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        If ActiveControl.Name = "txtAmount" Then moNT.ValidateCtrlV(txtAmount)
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' Keeps the Escape keystroke from being passed on as a key press once the
                        ' dialog result is set.
                        e.SuppressKeyPress = True
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Close()
                End Select

        End Select

    End Sub

    Private Sub F_Next_Payment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lo_bills As New C_Bills(M_Members.gtApp_Bills_Path)
        If Me.moMode = EventMode.EditEvent Then
            ' In edit mode, Key and PaymentDate must already be set; the existing change is found
            ' by its payment date.
            Dim lo_pay As C_Amount_Change = lo_bills.ItemByKey(mtBillKey).AmountChangeItemByDate(mtPaymentDate)
            Dim lo_str As New C_StringMethods
            txtAmount.Text = lo_str.MoneyFormat(lo_pay.Amount, True, 2)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

#End Region

#Region "Textbox Control"

    Private Sub txtNewAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtNewAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim lo_str As New C_StringMethods
        ' Converting text to a decimal and back reformats whatever was typed as money with two
        ' decimals.
        txtAmount.Text = lo_str.MoneyFormat(lo_str.DecimalFromText(txtAmount.Text), True, 2)
    End Sub

#End Region

#Region "Properties"

    Public WriteOnly Property Key() As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal Value As M_Enums.EventMode)
            moMode = Value
        End Set
    End Property

    Public WriteOnly Property PaymentDate() As String
        Set(ByVal value As String)
            mtPaymentDate = value
        End Set
    End Property

#End Region

#Region "Add/Edit"

    ''' <summary>
    ''' Returns False after showing an error and focusing the bad field, which leaves the dialog
    ''' open for correction.
    ''' </summary>
    Private Function SavedOK() As Boolean
        SavedOK = False

        Dim lo_str As New C_StringMethods

        'Amount must be a non-negative number or 0
        If lo_str.DecimalFromText(txtAmount.Text) < 0D Then
            Dim lo_error As New C_DisplayError("The Amount must be greater than or equal to zero")
            txtAmount.Focus()
            Exit Function
        End If

        If Not IsDate(txtDate.Text) Then
            Dim lo_error As New C_DisplayError("A valid date is required")
            txtDate.Focus()
            Exit Function
        End If

        Dim lo_dates As New C_DateMethods
        Dim ldt_NewPaymentdate As Date = CDate(txtDate.Text)
        ' The check is a strict less-than on the converted dates, so a date whose converted value
        ' equals today's passes.
        If lo_dates.ConvertToSortDate(ldt_NewPaymentdate) < lo_dates.ConvertToSortDate(Now()) Then
            Dim lo_error As New C_DisplayError("The date must be on or after today")
            txtDate.Focus()
            Exit Function
        End If

        ' The bills are loaded again here rather than reused from Load, so the save starts from
        ' the current file contents.
        Dim lo_bills As New C_Bills(M_Members.gtApp_Bills_Path)
        Dim lo_bill As C_Bill
        Dim lo_pay As C_Amount_Change = Nothing

        Dim liIndex As Integer = lo_bills.IndexOf(mtBillKey)
        lo_bill = lo_bills.Item(liIndex)
        Select Case moMode
            Case M_Enums.EventMode.NewEvent
                ' A new payment is a lifespan that occurs once, starting on the entered date.
                Dim lo_life As New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, ldt_NewPaymentdate, 1)
                lo_pay = New C_Amount_Change
                lo_pay.LifeSpan = lo_life
            Case M_Enums.EventMode.EditEvent
                lo_pay = lo_bill.AmountChangeItemByDate(mtPaymentDate)
        End Select
        lo_pay.Amount = lo_str.DecimalFromText(txtAmount.Text)

        Select Case Me.moMode
            Case EventMode.NewEvent
                lo_bill.AddAmountChange(lo_pay)
            Case EventMode.EditEvent
                ' Replaces the change at the index found by its key.
                lo_bill.AmountChangeItem(lo_bill.AmountChangeIndexOf(lo_pay.Key)) = lo_pay
        End Select
        ' Puts the changed bill back at its original index before the whole collection is saved.
        lo_bills.Item(liIndex) = lo_bill
        lo_bills.Save()
        Return True
    End Function

#End Region


End Class
