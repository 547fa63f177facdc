''' <summary>
''' Edits a transaction's check number, description and memo, which the caller sets and reads back
''' through properties whose getters trim the text. OK is accepted only with a non-blank
''' description, and any other close reports Cancel.
''' </summary>
Public Class F_Transaction_Edit
  Private mtOriginalDate As String


  Private Sub F_Transaction_Edit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
              Handles Me.FormClosing

    ' Any close other than the accepted OK path, such as the window's close box, is reported as
    ' Cancel.
    If (Me.DialogResult <> Windows.Forms.DialogResult.OK) Then
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End If
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    ' Whitespace-only text counts as empty, matching the trimmed Description getter.
    If (Me.txtDescription.Text.Trim.Length <= 0) Then
      Dim oError As New C_DisplayError("A Description is required", "Transaction Edit", False)
      Me.txtDescription.Focus()
      Exit Sub
    End If

    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub


  Private Sub picLookUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookUp.Click
    ' Called when user clicks the look up button for memos.

    Dim loFrmList As New F_List

    loFrmList.TypeOfList = F_List.ListType.Memos
    Dim loDlgResult As DialogResult = loFrmList.ShowDialog
    If loDlgResult = DialogResult.OK Then
      ' The list form is not yet disposed here, so the first column of its selected item can still
      ' be copied.
      Me.txtMemo.Text = loFrmList.lvwList.SelectedItems(0).SubItems(0).Text
    End If
    loFrmList.Dispose()
    Me.txtMemo.Focus()

  End Sub

  Public Property CheckNumber() As String
    Get
      CheckNumber = Me.txtCheckNumber.Text.Trim()
    End Get
    Set(value As String)
      Me.txtCheckNumber.Text = value
    End Set
  End Property

  Public Property Description() As String
    Get
      Description = Me.txtDescription.Text.Trim()
    End Get
    Set(value As String)
      Me.txtDescription.Text = value
    End Set
  End Property

  Public Property Memo() As String
    Get
      Memo = Me.txtMemo.Text.Trim()
    End Get
    Set(value As String)
      Me.txtMemo.Text = value
    End Set
  End Property
End Class
