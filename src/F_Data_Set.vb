#Region " F_DataSet_Definition "

' ====================================================
' PROGRAM: F_DataSet
' VERSION: FrameWork 2.0
' LANGUAGE: VB.NET 2.0
' ====================================================

#End Region

#Region " Imports "
Imports System.IO
#End Region

''' <summary>
''' Collects a name, checking account, folder and start date for a new or edited data set entry, and
''' closes with DialogResult.OK only once btnOK_Click's checks pass. Callers set Mode before the
''' form loads, because Load reads meMode once to choose the title prefix. In edit mode, Load also
''' locks the folder and stores the loaded name in mtOrigName. btnOK_Click then uses the mode and
''' mtOrigName to decide which checks apply. Pressing Escape closes the form with Cancel instead.
''' </summary>
Public Class F_Data_Set
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Defaults to NewEvent, so a caller that never sets Mode gets new-entry behaviour.
    ''' </summary>
    Dim meMode As EventMode = EventMode.NewEvent
    ''' <summary>
    ''' Holds the name as loaded in edit mode; btnOK_Click compares against it so that keeping the
    ''' same name skips the duplicate check.
    ''' </summary>
    Dim mtOrigName As String = String.Empty

    ' ====================================================
    ' ROUTINE: F_DataSet_KeyDown 
    ' DESCRIPTION: Key depression event
    ' Escape = equivalent to clicking Exit
    ' ====================================================
    Private Sub F_DataSet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                ' Marks the key as handled, so no KeyPress follows it.
                e.SuppressKeyPress = True
                ' Setting Cancel before Close lets a ShowDialog caller tell this apart from OK.
                Me.DialogResult = DialogResult.Cancel

                Me.Close()
        End Select

    End Sub

    ' ====================================================
    ' ROUTINE: F_DataSet_Load 
    ' DESCRIPTION: Form load event
    ' ====================================================
    Private Sub F_DataSet_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Select Case meMode
            Case EventMode.NewEvent
                ' The prefix is added to the designer title, so a title of "Data Set" becomes "New
                ' Data Set".
                Text = "New " & Text
            Case EventMode.EditEvent

                Text = "Edit " & Text
                ' The folder can't be changed when editing, and btnOK_Click checks the folder only
                ' for new entries.
                btnBrowse.Enabled = False
                ' Captured at Load, so the caller must fill txtName before the form is shown.
                mtOrigName = txtName.Text
        End Select

    End Sub

    ' ====================================================
    ' ROUTINE: btnBrowse_Click 
    ' DESCRIPTION: Browse for a keying folder
    ' ====================================================
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim browse As New C_Folders_And_Files()
        Dim selectedPath As String = String.Empty
        Dim ErrorPanel As C_DisplayError
        Dim bShowNewFolderButton As Boolean = True
        Dim BrowseResult As Boolean = False

        ' The chosen folder is read from selectedPath after this call.
        BrowseResult = browse.BrowseForFolder("", "the new cash plan", selectedPath, bShowNewFolderButton, False)

        If BrowseResult = True Then
            ' Only a folder that exists is copied into txtFolder.
            If Directory.Exists(selectedPath) = True Then
                txtFolder.Text = selectedPath
            Else
                ErrorPanel = New C_DisplayError("The selected path does not exist", "Error", False)
            End If
        End If

        txtFolder.Focus()

    End Sub

    ' ====================================================
    ' ROUTINE: btnOK_Click 
    ' DESCRIPTION: Check presence of data
    ' ====================================================
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim ErrorPanel As C_DisplayError

        ' Trimming writes back to the boxes, so a name of only spaces counts as empty and the
        ' caller reads the trimmed values.
        txtName.Text = txtName.Text.Trim()
        txtCheckingAccount.Text = txtCheckingAccount.Text.Trim()

        If txtName.Text.Length <= 0 Then
            ' name required
            ErrorPanel = New C_DisplayError("A name is required", "Error", False)
            txtName.Focus()

            Exit Sub
        End If

        ' Runs for every new entry, and for an edit only when the name differs from mtOrigName;
        ' editing "Home" and leaving it as "Home" skips DupName.
        If meMode = EventMode.NewEvent OrElse (meMode = EventMode.EditEvent AndAlso txtName.Text <> mtOrigName) Then
            If New C_DataSets(gtApp_Data_Set_Path).DupName(txtName.Text) = True Then
                ' already there silly billy
                ErrorPanel = New C_DisplayError("The name is already in use", "Error", False)
                txtName.Focus()

                Exit Sub
            End If
        End If

        If meMode = EventMode.NewEvent Then
            If txtFolder.TextLength <= 0 Then
                ErrorPanel = New C_DisplayError("A folder is required", "Error", False)
                txtFolder.Focus()

                Exit Sub
            Else
                If Directory.Exists(txtFolder.Text) = False Then
                    ErrorPanel = New C_DisplayError("The selected folder does not exist", "Error", False)
                    txtFolder.Focus()

                    Exit Sub
                End If

                Dim di As DirectoryInfo = New DirectoryInfo(txtFolder.Text)

                ' Counts files in all subfolders, so a folder that holds only empty subfolders
                ' still passes.
                If di.GetFiles("*.*", SearchOption.AllDirectories).Count > 0 Then
                    ErrorPanel = New C_DisplayError("The selected folder is not empty", "Error", False)
                    txtFolder.Focus()

                    Exit Sub
                End If
            End If
        End If

        Dim DateMethods As New C_DateMethods()

        If chkStaticProjection.Checked = True AndAlso DateMethods(dtpStart.Value) < DateMethods(Now) Then
            Dim FormMethods As New C_FormMethods()

            ' A False answer returns focus to the date picker and keeps the dialog open.
            If FormMethods.UserIsSerious(Me, "The advance plan start date is before today", "Cash Plan", True, False) = False Then
                dtpStart.Focus()
                Exit Sub
            End If
        End If

        ' Reached only when every check above has passed or been confirmed.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus, txtCheckingAccount.GotFocus

        ' DirectCast holds because this handler is wired only to the two text boxes.
        Dim CB As TextBox = DirectCast(sender, TextBox)

        CB.SelectAll()
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, since Load reads it only once.
    ''' </summary>
    Public Property Mode() As EventMode
        Get
            Return meMode
        End Get
        Set(value As EventMode)
            meMode = value
        End Set
    End Property

End Class
