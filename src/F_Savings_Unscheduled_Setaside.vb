' Dialog that adds or edits one unscheduled payment on the savings item found by SavingsKey. The
' caller sets Mode, SavingsKey, FirstColumnDate and, for edits, Index before showing it. Load
' fills the fields, any edit marks the form dirty, and OK or closing calls SavedOK. SavedOK checks
' the date and amount, writes the payment into a freshly loaded savings collection and saves it.
' It then records a new description for autocomplete and in the descriptions file.
Option Explicit On

Imports System.Windows.Forms

Public Class F_Savings_Unscheduled_Setaside
    ''' <summary>
    ''' Dirty flag. ControlChanged sets it, and Shown and a successful save clear it. It decides
    ''' whether OK or closing must save first.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Position of the payment among the savings item's unscheduled payments. It is read only in
    ''' edit mode.
    ''' </summary>
    Private miIndex As Integer = -1
    Private moDESC As New AutoCompleteStringCollection
    Private moDESC_COLL As New C_Descriptions(M_Members.gtApp_Descriptions_Path)
    Private moFirstColumnDate As New C_Date
    ''' <summary>
    ''' Descriptions added during this session that are still waiting to be written to the
    ''' descriptions file. UpdateAutoItems empties it after saving.
    ''' </summary>
    Private mtNewDescriptions() As String = {}
    Private moNT As New C_NumericTextbox
    Private mtSavingsKey As String = String.Empty

    Private Sub F_Savings_Unscheduled_Setaside_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim lfrmF As New C_FormMethods
        ' Result 2 cancels the close and returns to the date field. Result 0 tries to save and
        ' keeps the form open if validation fails. Result 1 closes without saving.
        Select Case lfrmF.KeepChangedData(Me, mbDataChanged, "")
            Case 2
                dtpStart.Focus()
                e.Cancel = True
            Case 0
                If SavedOK() = False Then e.Cancel = True
            Case 1
                'do nothing
        End Select
    End Sub

    Private Sub F_Savings_Unscheduled_Setaside_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.V
                    ' Ctrl+V is blocked while the amount box is active, so text can only get in
                    ' through the keystroke filter in txtAmount_KeyDown.
                    If ActiveControl.Name = "txtAmount" Then e.SuppressKeyPress = True
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    btnOK.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    ' Close still raises FormClosing, so unsaved changes are checked there even
                    ' after Escape.
                    DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub F_Savings_Unscheduled_Setaside_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select
        Dim loS As New C_StringMethods
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                ' A new payment starts on the earliest allowed date, which is the first column
                ' date.
                dtpStart.Value = moFirstColumnDate.BaseDate
            Case M_Enums.EventMode.EditEvent
                ' Needs SavingsKey and Index already set. The payment is read from a newly loaded
                ' savings collection.
                Dim loI As C_Unscheduled_Payment = (New C_Savings(M_Members.gtApp_Savings_Path)).ItemByKey(mtSavingsKey).UnscheduledPayment(miIndex)
                dtpStart.Value = loI.DueDate
                txtDescription.Text = loI.Description
                txtAmount.Text = loS.MoneyFormat(loI.Amount, True, 2, False)
        End Select

        'set the AutoComplete setting for the Description textbox
        moDESC = moDESC_COLL.AutoCompleteCollection
        With txtDescription
            .AutoCompleteCustomSource = moDESC
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With
        dtpStart.Focus()
    End Sub

    Private Sub F_Savings_Unscheduled_Setaside_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading values in Load fires the change handlers, so the flag is reset once the form is
        ' shown.
        mbDataChanged = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If nothing changed, OK closes without saving.
        If mbDataChanged = False OrElse SavedOK() Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, txtAmount.TextChanged, txtDescription.TextChanged
        mbDataChanged = True
    End Sub

    Private Sub picLookUpDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookUpDescription.Click
        Dim frmF As New F_Description_History
        frmF.Description = txtDescription.Text.Trim
        If frmF.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frmF.Description.Length > 0 Then txtDescription.Text = frmF.Description
        End If
        frmF.Dispose()
        txtDescription.Focus()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus
        Dim toTextBox As TextBox = sender
        toTextBox.SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim loS As New C_StringMethods
        ' Parses whatever was typed to a decimal and shows it again as money with 2 decimals.
        txtAmount.Text = loS.MoneyFormat(loS.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

    ''' <summary>
    ''' Sets the earliest allowed due date. Convert.ToDateTime throws on text it cannot parse.
    ''' </summary>
    Public WriteOnly Property FirstColumnDate() As String
        Set(ByVal value As String)
            Dim loD As New C_DateMethods
            moFirstColumnDate.BaseDate = Convert.ToDateTime(value)
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Public WriteOnly Property SavingsKey() As String
        Set(ByVal value As String)
            mtSavingsKey = value
        End Set
    End Property

    Public WriteOnly Property Index() As Integer
        Set(ByVal value As Integer)
            miIndex = value
        End Set
    End Property

    Private Sub AddAutoItems()
        Dim loA As New C_Arrays
        Dim tsDescription As String = txtDescription.Text.Trim
        If tsDescription.Length > 0 Then
            ' Only descriptions not already stored are added, both to the live autocomplete list
            ' and to the pending array.
            If moDESC_COLL.DupDescription(tsDescription) = False Then
                moDESC.Add(tsDescription)
                loA.AddStringToArray(mtNewDescriptions, tsDescription)
            End If
        End If
        ' Runs even when nothing was added, and UpdateAutoItems does nothing if the pending array
        ' is empty.
        UpdateAutoItems()
    End Sub

    Private Function SavedOK() As Boolean
        SavedOK = False
        ' Compares the sort-date string forms. A due date earlier than the first column date is
        ' rejected.
        If New C_DateMethods().ConvertToSortDate(dtpStart.Value) < moFirstColumnDate.SortDateString Then
            Dim oError As New C_DisplayError("The Date must be on or after " & moFirstColumnDate.BaseDate.ToShortDateString, "Error", False)
            dtpStart.Focus()
        Else
            Dim loD As Decimal = (New C_StringMethods).DecimalFromText(txtAmount.Text)
            ' Zero, negatives and text that parses to 0 are all rejected.
            If loD <= 0 Then
                Dim oError As New C_DisplayError("The Amount must be more than zero", "Error", False)
                txtAmount.Focus()
            Else
                Dim loU As New C_Unscheduled_Payment
                With loU
                    .DueDate = dtpStart.Value
                    .Description = txtDescription.Text
                    .Amount = loD
                End With
                ' The whole savings collection is reloaded from file, changed and saved back.
                Dim loS As New C_Savings(M_Members.gtApp_Savings_Path)
                With loS.ItemByKey(mtSavingsKey)
                    Select Case meMode
                        Case M_Enums.EventMode.NewEvent
                            .AddUnscheduledPayment(loU)
                        Case M_Enums.EventMode.EditEvent
                            ' In edit mode the new payment replaces the one at miIndex.
                            .UnscheduledPayment(miIndex) = loU
                    End Select
                End With
                loS.Save()
                ' Cleared before the form closes, so the FormClosing that follows btnOK does not
                ' ask about changes again.
                mbDataChanged = False
                AddAutoItems()
                SavedOK = True
            End If
        End If
    End Function

    Private Sub UpdateAutoItems()
        ' GetUpperBound(0) returns -1 for the empty array, so nothing is written when there are no
        ' new descriptions.
        If mtNewDescriptions.GetUpperBound(0) > -1 Then
            Dim loD As C_Description
            For Each lsDescription_Name As String In mtNewDescriptions
                loD = New C_Description
                loD.Description = lsDescription_Name
                moDESC_COLL.Add(loD)
                loD = Nothing
            Next
            moDESC_COLL.Save()
            ' Reset, so a later save in the same session does not add these descriptions twice.
            mtNewDescriptions = {}
        End If
    End Sub
End Class
