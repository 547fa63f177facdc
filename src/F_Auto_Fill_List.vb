''' <summary>
''' Checked list dialog. For Categories it offers the built-in outgo category names and the
''' caller reads lvwList.CheckedItems after OK. For Descriptions and Memos, OK deletes the
''' checked remembered entries from their file. TypeOfList must be set before the form loads.
''' </summary>
Public Class F_Auto_Fill_List

    ''' <summary>
    ''' Load and btnOK_Click both branch on this value. Because of that, the list that is shown and
    ''' the file that OK edits match only if the value stays the same between load and OK.
    ''' </summary>
    Private meListType As M_Enums.ListType = M_Enums.ListType.Categories

    ' The built-in outgo categories offered by the Categories list.
    Private ReadOnly mtCategories() As String = New String() { _
        "Auto", "Charity", "Child Care", "Clothing", "Dining Out", "Education", "Entertainment", _
        "Gifts", "Groceries", "Health Care", "Household", "Housing", "Insurance", "Personal Care", _
        "Pets", "Phone and Internet", "Subscriptions", "Taxes", "Transportation", "Travel", "Utilities"}

#Region " Form Events "

    Private Sub F_Auto_Fill_List_KeyDown(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes with Cancel, so no checked entries are deleted.
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Auto_Fill_List_Load(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oItem As ListViewItem

        ' Clearing first keeps a repeat load of the same form from adding every item twice.
        Me.lvwList.Items.Clear()

        ' Drawing is suspended while items are added and sorted. It resumes at EndUpdate below.
        Me.lvwList.BeginUpdate()

        Select Case Me.meListType
            Case M_Enums.ListType.Categories
                Me.Text = "Outgo Categories"

                For Each tName As String In mtCategories
                    oItem = New ListViewItem
                    ' A new ListViewItem already holds one subitem, at index 0, which is the
                    ' item's own displayed text.
                    oItem.SubItems(0).Text = tName
                    Me.lvwList.Items.Add(oItem)
                Next

            Case M_Enums.ListType.Descriptions
                Me.Text = "Delete Descriptions"

                ' The Tag keeps the key that OK deletes by.
                For Each oDescription As C_Description In New C_Descriptions(gtApp_Descriptions_Path).Items
                    oItem = New ListViewItem
                    With oItem
                        .SubItems(0).Text = oDescription.Description
                        .Tag = oDescription.Key
                    End With
                    Me.lvwList.Items.Add(oItem)
                Next

            Case M_Enums.ListType.Memos
                Me.Text = "Delete Memos"

                For Each oMemo As C_Memo In New C_Memos(gtApp_Memos_Path).Items
                    oItem = New ListViewItem
                    With oItem
                        .SubItems(0).Text = oMemo.Memo
                        .Tag = oMemo.Key
                    End With
                    Me.lvwList.Items.Add(oItem)
                Next
        End Select

        Dim oListViewMethods As New C_ListviewMethods
        ' After filling, the items are sorted by column 0 as strings, so any file order is
        ' replaced by ordering on the displayed text.
        oListViewMethods.Sort(Me.lvwList, 0, True, True, C_ListviewMethods.ListviewColType.StringCol)

        ' An empty list disables OK.
        Me.btnOK.Enabled = (Me.lvwList.Items.Count > 0)

        Me.lvwList.EndUpdate()
    End Sub

#End Region

#Region " Control Events "

    Private Sub btnOK_Click(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK with nothing checked still closes, but reports Cancel.
        If Me.lvwList.CheckedItems.Count <= 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        Select Case Me.meListType
            Case M_Enums.ListType.Descriptions
                ' A new read of the file is used here, not the list loaded at form load. All
                ' checked keys are removed, and then the file is saved once.
                Dim oDescriptions As New C_Descriptions(gtApp_Descriptions_Path)
                For Each oItem As ListViewItem In Me.lvwList.CheckedItems
                    ' Removal is by key, not text. If two entries share the same text, only the
                    ' checked one is removed.
                    oDescriptions.RemoveByKey(oItem.Tag.ToString)
                Next
                oDescriptions.Save()

            Case M_Enums.ListType.Memos
                Dim oMemos As New C_Memos(gtApp_Memos_Path)
                For Each oItem As ListViewItem In Me.lvwList.CheckedItems
                    oMemos.RemoveByKey(oItem.Tag.ToString)
                Next
                oMemos.Save()
        End Select

        ' For Categories no file is touched. OK just tells the caller to read
        ' lvwList.CheckedItems.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Defaults to Categories when not set.
    ''' </summary>
    Public WriteOnly Property TypeOfList() As M_Enums.ListType
        Set(ByVal Value As M_Enums.ListType)
            meListType = Value
        End Set
    End Property

End Class
