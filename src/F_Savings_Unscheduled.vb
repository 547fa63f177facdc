' Shows the unscheduled payments of one savings entry, lets the user add, edit or delete them, and
' reports through ChangesMade whether anything was altered. The caller sets SavingKey, and
' FirstColumnDate for new entries, before showing the form, because loading reads the savings file
' by that key. Add and edit hand the work to a set-aside dialog and reload the list only when it
' returns OK. Delete asks for confirmation, removes the payment by the index kept in the row's
' Tag, saves the file and reloads.
Option Explicit On

Public Class F_Savings_Unscheduled

#Region " Members "
  ''' <summary>
  ''' Set true by any confirmed add, edit or delete and never reset while the form lives.
  ''' </summary>
  Private mbChangesMade As Boolean = False
  Private mtFirstColumnDate As String = String.Empty
  Private mtSavingsKey As String = String.Empty

#End Region

#Region " Form Methods "

    Private Sub F_Savings_Unscheduled_KeyDown(ByVal sender As Object, _
                ByVal e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      e.SuppressKeyPress = True
      ' Escape closes with OK rather than Cancel, so the dialog result does not tell whether
      ' anything changed; ChangesMade does.
      Me.DialogResult = DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub F_Savings_Unscheduled_Load(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
    PopulateListview()
    ' Runs after PopulateListview so that its first-row selection enables Edit and Trash.
    ConfigureButtons()
  End Sub

  Private Sub lvwSavings_DoubleClick(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles lvwSavings.DoubleClick
    EditItem()
  End Sub

  Private Sub lvwSavings_SelectedIndexChanged(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles lvwSavings.SelectedIndexChanged
    ConfigureButtons()
  End Sub

  Private Sub picEdit_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles picEdit.Click
    EditItem()
  End Sub

  Private Sub picNew_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles picNew.Click
    AddNew()
  End Sub

  Private Sub picTrash_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles picTrash.Click
    TrashIt()
  End Sub

#End Region

#Region " Form Procedure "
  Public ReadOnly Property ChangesMade() As Boolean
    Get
      Return mbChangesMade
    End Get
  End Property

  Public WriteOnly Property FirstColumnDate() As String
    Set(ByVal Value As String)
      mtFirstColumnDate = Value
    End Set
  End Property

  Public WriteOnly Property SavingKey() As String
    Set(ByVal Value As String)
      mtSavingsKey = Value
    End Set
  End Property

  Private Sub AddNew()
    Dim lFrm As New F_Savings_Unscheduled_Setaside
    With lFrm
      .Mode = M_Enums.EventMode.NewEvent
      .SavingsKey = mtSavingsKey
      .FirstColumnDate = mtFirstColumnDate
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        mbChangesMade = True
        PopulateListview()
      End If
    End With
    ConfigureButtons()
    lvwSavings.Focus()
  End Sub

  Private Sub ConfigureButtons()
    If lvwSavings.SelectedIndices.Count > 0 Then
      picEdit.Enabled = True
      picTrash.Enabled = True
    Else
      picEdit.Enabled = False
      picTrash.Enabled = False
    End If
  End Sub

  Private Sub EditItem()
    Dim lFrm As New F_Savings_Unscheduled_Setaside
    With lFrm
      .Mode = M_Enums.EventMode.EditEvent
      .SavingsKey = mtSavingsKey
      ' The Tag holds the payment's position in the saving's unscheduled list as text, for example
      ' "2" for the third payment.
      .Index = CInt(lvwSavings.SelectedItems(0).Tag)
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        mbChangesMade = True
        PopulateListview()
      End If
    End With
    ConfigureButtons()
    lvwSavings.Focus()
  End Sub

  Private Sub PopulateListview()
    ' Populate from the saved savings bucket file
    Dim lSavings As New C_Savings(M_Members.gtApp_Savings_Path)
    ' Each reload reads a fresh C_Savings from the file, so the list shows what the dialog or
    ' TrashIt saved.
    Dim lSaving As C_Saving = lSavings.ItemByKey(mtSavingsKey)
    With lSaving
      lblSavingsName.Text = .Name
      lvwSavings.BeginUpdate()
      lvwSavings.Items.Clear()
      Dim lLVI As ListViewItem
      Dim lString As New C_StringMethods

      ' This listview should already be sorted by date...
      For Each lUnscheduled As C_Unscheduled_Payment In .UnscheduledPayments
        lLVI = New ListViewItem
        With lLVI
          .SubItems(0).Text = " "
          .SubItems.Add(lUnscheduled.DueDate.ToShortDateString)
          .SubItems.Add(lUnscheduled.Description)
          .SubItems.Add(lString.MoneyFormat(lUnscheduled.Amount, False, 2, False))
          ' Positions shift after a deletion, so the whole list is rebuilt rather than one row
          ' being removed.
          .Tag = lSaving.IndexOfUnscheduledPayment(lUnscheduled).ToString
          lvwSavings.Items.Add(lLVI)
        End With
      Next

      ' Selecting the first row keeps Edit and Trash enabled whenever the list has items.
      If lvwSavings.Items.Count > 0 Then lvwSavings.Items(0).Selected = True
      lvwSavings.EndUpdate()
    End With
  End Sub

  Private Sub TrashIt()
    ' Are you sure
    With New C_FormMethods
      If .UserIsSerious(Me, _
          "The selected unscheduled saving will be permanently deleted", _
          "Serious?", True, True) Then
        ' Remove the item from the Unscheduled bucket
        With New C_Savings(M_Members.gtApp_Savings_Path)
          ' Removes the payment through its own C_Savings instance, and Save writes it to disk
          ' before PopulateListview rereads the file.
          .ItemByKey(mtSavingsKey).RemoveAtUnscheduledPayment(CInt(lvwSavings.SelectedItems(0).Tag))
          .Save()
        End With
        ' Repopulate for review
        mbChangesMade = True
        PopulateListview()
        ConfigureButtons()
        lvwSavings.Focus()
      End If
    End With
  End Sub

#End Region

End Class
