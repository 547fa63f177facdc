''' <summary>
''' Lets the user browse, open, add, edit and delete cash plans. Each plan is a record in the
''' C_DataSets list stored at gtApp_Data_Set_Path, with its own folder and IncComp_ini.txt.
''' ListDataSets fills the list view for the letter chosen in cmbList and selects a row. Each
''' selection runs DisplayCashPlan and ConfigureButtons, and the picture buttons and Open act on
''' that row. While the dialog is open, gtApp_INI_Path and LocalINIValues are pointed at whichever
''' plan is selected or being edited; closing points them back at the ini in gtApp_Data_Folder.
''' </summary>
Public Class F_Data_Sets
    ' ********************************************************************************************
    '
    '       File:           F_Data_Sets
    '
    '       Function:       Lists available datasets(cash plans)
    '
    '
    ' ********************************************************************************************

    Private Sub F_Data_Sets_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '****************************************************************
        '*
        '*   Function:   Write dateset key settings to the ini file.
        '*
        '****************************************************************

        With GlobalINIValues
            ' The state is recorded first so that a maximized window keeps only that flag. For any
            ' other state the flag is reset to 0 (Normal) and the window bounds are saved instead.
            .DSetWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized form is restored before its bounds are read, so the saved Top, Left,
                ' Height and Width are those of the normal window. A minimized state is never
                ' saved.
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .DSetWindowState = 0
                .DSetTop = Me.Top
                .DSetLeft = Me.Left
                .DSetHeight = Me.Height
                .DSetWidth = Me.Width
            End If
            ' WriteDSKey runs on every close, whether it comes from Esc, Open or the window's
            ' close box.
            .WriteDSKey()
        End With

        ' Selecting a plan pointed gtApp_INI_Path and LocalINIValues at it: the open plan's are in
        ' force again whatever closes the dialog.
        gtApp_INI_Path = New C_BuildPaths().BuildOnePath("IncComp_ini.txt", gtApp_Data_Folder)
        LocalINIValues.ReadINI()
    End Sub

    Private Sub F_Data_Sets_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '****************************************************************
        '*
        '*   Check for ESC
        '*   
        '****************************************************************

        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress keeps Esc from reaching the focused control. Esc gives the same
            ' Cancel result that Open gives for the plan that is already open.
            e.SuppressKeyPress = True
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub F_Data_Sets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '****************************************************************
        '*
        '*   Function:   Read dataset key settings from the ini file.
        '*               Populate the fields for the displayed item
        '*               Set the global datset values
        '*
        '****************************************************************

        With GlobalINIValues
            ' All four values at -1 mean that no geometry has been saved yet, so the form is only
            ' centred.
            If .DSetTop = -1 AndAlso .DSetLeft = -1 AndAlso _
               .DSetHeight = -1 AndAlso .DSetWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .DSetHeight               ' Set window size
                Me.Width = .DSetWidth

                ' A negative saved position, for example Top = -5, centres the form at its saved
                ' size in Normal state. Only a non-negative position also restores the saved
                ' window state.
                If .DSetTop < 0 OrElse .DSetLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .DSetTop                 ' Set window position
                    Me.Left = .DSetLeft
                    Me.WindowState = .DSetWindowState
                End If
            End If
        End With

        ' When this changes the index, cmbList_SelectedIndexChanged runs and fills the list with
        ' every plan through ListDataSets.
        Me.cmbList.SelectedIndex = 0
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        ' Open returns OK only when a row is selected and its key differs from CurrentDataSetKey.
        ' With no selection, or with the open plan selected, the dialog returns Cancel.
        If Me.lvwDataSets.SelectedItems.Count <= 0 OrElse
            Me.lvwDataSets.SelectedItems(0).SubItems(0).Text = GlobalINIValues.CurrentDataSetKey Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

        Me.Close()

    End Sub

    Private Sub cmbList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbList.SelectedIndexChanged
        ListDataSets()
    End Sub

    Private Sub lvwDataSets_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvwDataSets.MouseDoubleClick
        ' Double-clicking a row reuses the Open button's logic, including its Cancel result for
        ' the open plan.
        btnOpen.PerformClick()
    End Sub

    Private Sub lvwDataSets_Resize(sender As Object, e As EventArgs) Handles lvwDataSets.Resize
        Dim lvm As New C_ListviewMethods
        lvm.ResizeColumn(lvwDataSets, 2)
    End Sub

    Private Sub lvwDataSets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwDataSets.SelectedIndexChanged
        ' Both run on every selection change, including deselection. In that case DisplayCashPlan
        ' does nothing and ConfigureButtons disables Edit and Delete.
        Call DisplayCashPlan()
        Call ConfigureButtons()
    End Sub

    Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click
        EditItem()
    End Sub

    Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
        AddNew()
    End Sub

    Private Sub picTrash_Click(sender As Object, e As EventArgs) Handles picTrash.Click
        DeleteItem()
    End Sub

    Private Sub AddNew()
        Dim DS As F_Data_Set
        Dim BuildPaths As C_BuildPaths
        Dim DataSet As C_DataSet
        Dim DM As C_DateMethods
        Dim Path As String

        DS = New F_Data_Set
        ' On OK, the new plan's name, checking account and folder are read directly from the
        ' dialog's controls.
        DS.Mode = EventMode.NewEvent
        If DS.ShowDialog() = DialogResult.OK Then
            DataSet = New C_DataSet
            DataSet.Name = DS.txtName.Text
            DataSet.CheckingAccount = DS.txtCheckingAccount.Text
            DataSet.Path = DS.txtFolder.Text

            ' The start date goes into the new plan's own IncComp_ini.txt. The global path is
            ' switched to that folder, the ini is read, changed and written, and then the saved
            ' path is restored and re-read so LocalINIValues holds the earlier plan again.
            If DS.chkStaticProjection.Checked = True Then
                BuildPaths = New C_BuildPaths
                DM = New C_DateMethods
                Path = gtApp_INI_Path
                gtApp_INI_Path = BuildPaths.BuildOnePath("IncComp_ini.txt", DataSet.Path)
                LocalINIValues.ReadINI()
                With LocalINIValues
                    .StaticProjection = True
                    .StaticProjectionDate = DM(DS.dtpStart.Value)
                End With
                LocalINIValues.WriteINI()
                gtApp_INI_Path = Path
                LocalINIValues.ReadINI()
            End If

            ' The list is reloaded from disk, the plan is added and saved, and ListDataSets(name)
            ' then selects the new entry by its name.
            Dim My_Data_Sets As New C_DataSets(gtApp_Data_Set_Path)

            My_Data_Sets.Add(DataSet, True)
            My_Data_Sets.Save()

            ListDataSets(DataSet.Name)
        End If

        lvwDataSets.Focus()
    End Sub

    Private Sub ClearTextboxes()
        '****************************************************************
        '*
        '*   Function:   Clear Textboxes 
        '*               
        '****************************************************************

        txtCheckingAccount.Text = String.Empty
        txtFolder.Text = String.Empty
        txtAdvancePlanStartDate.Text = String.Empty
        lblOldInfoDeleteMsg.Text = String.Empty
    End Sub

    Private Sub ConfigureButtons()
        Dim Key As String

        Try
            ' SelectedItems(0) throws when nothing is selected, so the catch treats that case as
            ' no selection and disables both buttons.
            Key = lvwDataSets.SelectedItems(0).SubItems(0).Text
        Catch ex As Exception
            picEdit.Enabled = False
            picTrash.Enabled = False

            Exit Sub
        End Try

        If lvwDataSets.SelectedIndices.Count <= 0 Then
            picEdit.Enabled = False
            picTrash.Enabled = False

            Exit Sub
        End If

        ' Key "1" is tested before the open plan. Either of these can be edited but not deleted,
        ' so Delete is enabled only for other plans.
        Select Case Key
            Case "1"
                picEdit.Enabled = True
                picTrash.Enabled = False

            Case GlobalINIValues.CurrentDataSetKey
                picEdit.Enabled = True
                picTrash.Enabled = False

            Case Else
                picEdit.Enabled = True
                picTrash.Enabled = True
        End Select
    End Sub

    Private Sub DeleteItem()
        Dim FM As C_FormMethods
        Dim sb As C_StringBuilder

        sb = New C_StringBuilder
        FM = New C_FormMethods

        ' Are you sure?
        With sb
            .AppendString("Cash Plan ")
            .AppendString(lvwDataSets.SelectedItems(0).SubItems(1).Text.Trim)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting a cash plan cannot be undone! ***")

            ' The user must confirm twice. Declining either prompt returns focus to the list and
            ' leaves both the folder and the list unchanged.
            If FM.UserIsSerious(Me, .FullText, "Serious?", True, True) = False Then
                lvwDataSets.Focus()
                Exit Sub
            End If
        End With

        With sb
            .Clear()
            .AppendString("All files in Cash Plan ")
            .AppendString(lvwDataSets.SelectedItems(0).SubItems(1).Text.Trim)
            .AppendString(vbCrLf)
            .AppendString(" (plus any folders below the cash plan folder)")
            .AppendString(vbCrLf)
            .AppendString(" are being permanently deleted!")

            If FM.UserIsSerious(Me, .FullText, "Serious?", True, True) = False Then
                lvwDataSets.Focus()
                Exit Sub
            End If
        End With

        sb = Nothing

        Try
            ' txtFolder holds the selected plan's folder as filled by DisplayCashPlan. The whole
            ' tree is deleted before the list entry is removed, so a failed delete shows the error
            ' and leaves the plan listed.
            System.IO.Directory.Delete(txtFolder.Text, True)
        Catch ex As Exception
            Dim DE As New C_DisplayError("Unable to delete folder" & vbCrLf & vbCrLf & ex.Message, "Error", False)
            lvwDataSets.Focus()
            Exit Sub
        End Try

        ' Resume here if user selects Yes
        '
        Dim DataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' The entry is removed by key from a freshly loaded list, which is then saved.
        ' ListDataSets then reselects the open plan, or the top row if the open plan is not
        ' listed.
        DataSets.RemoveByKey(lvwDataSets.SelectedItems(0).SubItems(0).Text)
        DataSets.Save()
        ListDataSets()
        lvwDataSets.Focus()

    End Sub

    Private Sub DisplayCashPlan()
        '********************************************************
        '*  Display the info for the selected cash plan
        '*
        '********************************************************

        Dim BP As C_BuildPaths
        Dim DataSet As C_DataSet
        Dim DataSets As C_DataSets
        Dim DM As C_DateMethods
        Dim Item As ListViewItem
        Dim SetOldInfoDeleteMsg As C_SetOldInfoDeleteMsg

        If lvwDataSets.SelectedItems.Count > 0 Then

            Item = lvwDataSets.SelectedItems(0)

            DataSets = New C_DataSets(gtApp_Data_Set_Path)
            ' The record is looked up by the key in the row's first column, from a list that is
            ' reloaded on every selection.
            DataSet = DataSets.ItemByKey(Item.SubItems(0).Text)

            With DataSet
                txtCheckingAccount.Text = .CheckingAccount

                ' The plan with key "1" shows an empty folder box, and EditItem copies that empty
                ' text into the edit dialog.
                Select Case .Key
                    Case "1"
                        txtFolder.Text = String.Empty

                    Case Else
                        txtFolder.Text = .Path

                End Select

                BP = New C_BuildPaths
                ' Selecting a plan points gtApp_INI_Path and LocalINIValues at it until the dialog
                ' closes (FormClosing points them back at the open plan).
                gtApp_INI_Path = BP.BuildOnePath("IncComp_ini.txt", .Path)
                LocalINIValues.ReadINI()

                DM = New C_DateMethods

                ' For a static projection, the stored date is rebuilt by BuildDate and shown as a
                ' short date. EditItem parses this text back with Convert.ToDateTime, so both
                ' steps rely on the current culture.
                Select Case LocalINIValues.StaticProjection
                    Case True
                        txtAdvancePlanStartDate.Text = DM.BuildDate(LocalINIValues.StaticProjectionDate).ToShortDateString
                    Case Else
                        txtAdvancePlanStartDate.Text = String.Empty

                End Select

                SetOldInfoDeleteMsg = New C_SetOldInfoDeleteMsg
                lblOldInfoDeleteMsg.Text = gtOldInfoDeleteMsg

            End With
        End If
    End Sub

    Private Sub EditItem()
        '****************************************************************
        '*
        '*   Function:   Edit selected Cash Plan
        '*               
        '****************************************************************

        Dim DM As C_DateMethods
        Dim Folder As String
        Dim Item As ListViewItem
        Dim DataSet As C_DataSet
        Dim DS As F_Data_Set
        Dim DataSets As C_DataSets
        Dim Index As Integer
        Dim Payment_Files As C_Payment_Files
        Dim SM As C_StringMethods

        Dim Path As String

        DS = New F_Data_Set
        DS.Mode = EventMode.EditEvent

        ' This assumes a row is selected. ConfigureButtons enables picEdit only when a selection
        ' exists.
        Item = lvwDataSets.SelectedItems(0)
        DS.txtName.Text = Item.SubItems(1).Text
        DS.txtCheckingAccount.Text = txtCheckingAccount.Text

        DS.txtFolder.Text = txtFolder.Text

        ' Now check to see if there are advance plan files.
        ' If so, do not allow a new advance start option.
        If txtAdvancePlanStartDate.Text.Trim.Length > 0 Then
            DS.chkStaticProjection.Enabled = True
            DS.chkStaticProjection.Checked = True
            DS.dtpStart.Enabled = True
            DS.dtpStart.Value = Convert.ToDateTime(txtAdvancePlanStartDate.Text)
        Else
            ' We need to look for advance plan files before allowing 
            ' a start date to be set.
            ' Save the global path
            Folder = gtApp_Data_Folder
            SM = New C_StringMethods
            ' C_Payment_Files is built while gtApp_Data_Folder points at the plan's folder, which
            ' is the row's Tag with a trailing backslash added by AddChar. The global is restored
            ' immediately afterwards.
            gtApp_Data_Folder = SM.AddChar(Item.Tag.ToString, "\")
            Payment_Files = New C_Payment_Files

            ' Restore the global data_folder
            gtApp_Data_Folder = Folder
            ' A plan with no start date can have one set only when FileSortDates comes back empty.
            If Payment_Files.FileSortDates.Count <= 0 Then
                ' No advance plan files
                DS.chkStaticProjection.Enabled = True
                DS.dtpStart.Enabled = True
            Else
                ' Advance plan files detected
                DS.chkStaticProjection.Enabled = False
                DS.dtpStart.Enabled = False
            End If
        End If

        If DS.ShowDialog() = DialogResult.OK Then

            DataSets = New C_DataSets(gtApp_Data_Set_Path)

            ' The default indexer turns the row's key into a position in the freshly loaded list.
            ' That position is used both to fetch the record and to write it back.
            Index = DataSets(Item.SubItems(0).Text)
            DataSet = DataSets.Item(Index)

            Dim BuildPaths As New C_BuildPaths
            DM = New C_DateMethods
            Path = gtApp_INI_Path
            ' As in AddNew, the plan's own ini is read and its static projection set or cleared
            ' from the dialog. The ini is then written, and the previous path is restored and
            ' re-read.
            gtApp_INI_Path = BuildPaths.BuildOnePath("IncComp_ini.txt", DataSet.Path)
            LocalINIValues.ReadINI()

            Select Case DS.chkStaticProjection.Checked
                Case True
                    LocalINIValues.StaticProjection = True
                    LocalINIValues.StaticProjectionDate = DM(DS.dtpStart.Value)
                Case Else
                    LocalINIValues.StaticProjection = False
                    LocalINIValues.StaticProjectionDate = String.Empty
            End Select

            LocalINIValues.WriteINI()
            gtApp_INI_Path = Path
            LocalINIValues.ReadINI()

            ' Only the name and checking account are written back; the stored folder path is kept
            ' as it was.
            With DataSet
                .Name = DS.txtName.Text
                .CheckingAccount = DS.txtCheckingAccount.Text
            End With

            DataSets.Item(Index) = DataSet
            DataSets.Save()

            ' Listing again by the name that was just saved reselects the edited row.
            ListDataSets(DataSet.Name)

        End If

        lvwDataSets.Focus()
    End Sub

    Private Sub ListDataSets(Optional NewName As String = "")
        '****************************************************************
        '*
        '*   Function:   Lists the datasets based on the alpha list
        '*               
        '****************************************************************

        Dim BuildPaths As C_BuildPaths
        Dim DataSet As C_DataSet
        Dim DataSets As C_DataSets
        Dim DateMethods As C_DateMethods
        Dim Item As ListViewItem
        Dim PathBackup As String
        Dim RemoveKeys As List(Of String)
        Dim SelectedItemFound As Boolean
        Dim SelectedIndex As Integer
        Dim WorkingList As List(Of C_DataSet)

        ' Lists datasets based on list selection
        lvwDataSets.BeginUpdate()
        lvwDataSets.Items.Clear()
        DataSets = New C_DataSets(gtApp_Data_Set_Path)
        WorkingList = New List(Of C_DataSet)

        ' Index 0 lists every plan; any other entry filters by the letter shown in cmbList.
        Select Case cmbList.SelectedIndex
            Case 0
                WorkingList = DataSets.Items
            Case Else
                WorkingList = DataSets.ItemsByLetter(cmbList.Text)
        End Select

        ' With nothing to show, the buttons are disabled and the details are cleared.
        ' gtApp_INI_Path and the stored list stay as they are.
        If WorkingList.Count <= 0 Then
            lvwDataSets.EndUpdate()
            ConfigureButtons()
            ClearTextboxes()
            Exit Sub
        End If

        RemoveKeys = New List(Of String)
        DateMethods = New C_DateMethods

        For Each DataSet In WorkingList
            ' Remove unfound paths.
            If System.IO.Directory.Exists(DataSet.Path) = False Then
                RemoveKeys.Add(DataSet.Key)
            Else
                Item = New ListViewItem
                With Item
                    ' Column 0 holds the key, column 1 the name and Tag the folder path. The other
                    ' methods read these values by position.
                    .SubItems(0).Text = DataSet.Key
                    .SubItems.Add(DataSet.Name)
                    .Tag = DataSet.Path
                End With
                lvwDataSets.Items.Add(Item)
                Item = Nothing
            End If
        Next

        lvwDataSets.EndUpdate()

        ' Set controls
        SelectedIndex = -1
        SelectedItemFound = False

        ' globaldir.inf needs to be updated when we look for selected
        PathBackup = gtApp_INI_Path
        BuildPaths = New C_BuildPaths

        ' Without a name, the open plan is reselected by its key. After AddNew or EditItem, the
        ' row is found by name instead, and the first row wins if names repeat.
        If NewName.Length <= 0 Then
            ' Find previously selected item
            For Each Item In lvwDataSets.Items
                SelectedIndex += 1

                If Item.SubItems(0).Text = GlobalINIValues.CurrentDataSetKey Then
                    ' Item found
                    PathBackup = BuildPaths.BuildOnePath("IncComp_ini.txt", Item.Tag)
                    SelectedItemFound = True

                    Exit For
                End If
            Next
        Else
            For Each Item In lvwDataSets.Items
                SelectedIndex += 1                               ' gets the index value of the
                If Item.SubItems(1).Text = NewName Then          ' newly added data set.
                    ' Item found
                    PathBackup = BuildPaths.BuildOnePath("IncComp_ini.txt", Item.Tag)
                    SelectedItemFound = True

                    Exit For
                End If
            Next
        End If

        ' Setting Selected raises lvwDataSets_SelectedIndexChanged, so DisplayCashPlan also
        ' repoints the ini path. With no match the top row is selected; with an empty view the
        ' path is left unchanged.
        If SelectedItemFound = True Then
            lvwDataSets.Items(SelectedIndex).Selected = True
            gtApp_INI_Path = PathBackup
        Else
            ' Select the top list item so they are not orphaned
            If lvwDataSets.Items.Count > 0 Then
                lvwDataSets.Items(0).Selected = True
                gtApp_INI_Path = BuildPaths.BuildOnePath("IncComp_ini.txt", lvwDataSets.Items(0).Tag)
            End If
        End If

        ' Ensure we point to the proper ini file
        LocalINIValues.ReadINI()

        ' Remove any path without a folder.
        If RemoveKeys.Count > 0 Then
            ' Only plans under the current filter were checked, so only their keys are removed.
            ' The list is saved only when at least one key was removed.
            For Each Key In RemoveKeys
                DataSets.RemoveByKey(Key)
            Next

            DataSets.Save()
        End If
    End Sub
End Class
