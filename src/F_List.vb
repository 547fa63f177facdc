' Shows a single-column list whose contents depend on TypeOfList, set by the caller before the
' form loads: memos, other cash plans holding a given import file, holiday download files, or the
' bills paid with one credit card. Load fills and sorts the list, then selects the first item or
' disables OK when the list is empty. Most rows carry a Tag (folder path, file line or bill key)
' that the caller reads after DialogResult.OK. The bill list hides OK and opens bill details on
' right-click instead.
Imports System.IO

Public Class F_List
    ''' <summary>
    ''' Read only by the DataSets branch of Load, where it picks which file a plan folder must
    ''' contain.
    ''' </summary>
    Private meImportType As ImportType = ImportType.None
    Private meListType As ListType = ListType.Memos
    ''' <summary>
    ''' Used only when the list type is BillsPaidWithCreditCard, both for the title and to select
    ''' the bills.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty

    Enum ListType
        Memos
        DataSets
        HolidayDownloadFiles
        BillsPaidWithCreditCard
    End Enum

    Enum ImportType As Integer
        Holidays = 0
        OutgoCategories = 2
        Contacts = 3
        None = 4
        HolidayDownload = 5
    End Enum

#Region " Form Events "

    Private Sub F_List_Memos_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_List_Memos_Load(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oListViewMethods As C_ListviewMethods
        Dim oMemos As C_Memos
        Dim oData_Sets As C_DataSets
        Dim oItem As ListViewItem
        Dim oDataSet As C_DataSet
        Dim oHolidayDownloadList As C_Holiday_Download_List
        Dim bAnError As Boolean = False
        Dim taList As String()
        Dim tLine As String
        Dim tHoliday As String
        Dim oBillsList As System.Collections.Generic.List(Of C_Bill)
        Dim oBill As C_Bill
        Dim oCc As C_Credit_Card
        Dim oBuildPaths As C_BuildPaths

        Me.lvwList.Items.Clear()

        ' Redrawing stays suspended until EndUpdate, after the fill and the sort, so the list is
        ' drawn once.
        Me.lvwList.BeginUpdate()

        Select Case Me.meListType
            Case ListType.Memos
                Me.Text = "Memos"

                oMemos = New C_Memos(gtApp_Memos_Path)
                For Each oMemo As C_Memo In oMemos.Items
                    oItem = New ListViewItem
                    oItem.SubItems(0).Text = oMemo.Memo
                    Me.lvwList.Items.Add(oItem)
                Next

            Case ListType.DataSets
                Me.Text = "Cash Plans"

                oBuildPaths = New C_BuildPaths

                ' OutgoCategories looks for the outgo categories file; every other import type,
                ' None included, looks for the holidays file.
                Dim tPath As String = If(meImportType = ImportType.OutgoCategories, "IncComp_outgo_categories.xml", "IncComp_holidays.xml")

                oData_Sets = New C_DataSets(gtApp_Data_Set_Path)
                For Each oDataSet In oData_Sets.Items
                    ' The current plan is never listed, so only other plans can be picked.
                    If oDataSet.Key = GlobalINIValues.CurrentDataSetKey Then
                        'Skip it.
                    Else
                        ' A plan is listed only if its folder exists and holds the file
                        ' tPath. The Tag keeps the folder path for the caller.
                        If Directory.Exists(oDataSet.Path) Then
                            If File.Exists(oBuildPaths.BuildOnePath(tPath, oDataSet.Path)) Then
                                oItem = New ListViewItem
                                With oItem
                                    .SubItems(0).Text = oDataSet.Name
                                    .Tag = oDataSet.Path
                                End With
                                Me.lvwList.Items.Add(oItem)
                            End If
                        End If
                    End If
                Next

            Case ListType.HolidayDownloadFiles

                Me.Text = "Holiday Download Files"

                oHolidayDownloadList = New C_Holiday_Download_List
                bAnError = oHolidayDownloadList.AnError
                ' On error nothing is added, and the form closes as Cancel once Load finishes.
                If bAnError = False Then
                    tHoliday = String.Empty
                    taList = oHolidayDownloadList.HolidayList.Lines
                    For Each tLine In taList
                        If tLine.Length > 0 Then
                            ' The name is the text after the first underscore, minus the trailing
                            ' ".xml": "x_Easter.xml" gives "Easter.xml", then "Easter". Without an
                            ' underscore, IndexOf returns -1, so the whole line is kept.
                            tHoliday = tLine.Substring(tLine.IndexOf("_") + 1)
                            tHoliday = tHoliday.Substring(0, tHoliday.Length - ".xml".Length)
                            oItem = New ListViewItem
                            With oItem
                                .SubItems(0).Text = tHoliday
                                ' The Tag keeps the full line, extension included, for the caller.
                                .Tag = tLine
                            End With
                            Me.lvwList.Items.Add(oItem)
                        End If
                    Next
                End If

            Case ListType.BillsPaidWithCreditCard
                ' The card is looked up only to build the title; the key itself selects the bills
                ' below.
                oCc = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

                Text = "Bills Paid With Credit Card - " & oCc.CardName
                oCc = Nothing

                oBillsList = New C_Bills(gtApp_Bills_Path).BillsPaidWithCreditCard(mtCreditCardKey)
                For Each oBill In oBillsList
                    oItem = New ListViewItem
                    With oItem
                        .SubItems(0).Text = oBill.GetNameWithStatus
                        .Tag = oBill.Key
                    End With
                    lvwList.Items.Add(oItem)
                Next

                ' This list is for viewing only: OK is hidden, and the label points to the
                ' right-click details.
                lblRightClick.Visible = True
                btnOK.Visible = False
        End Select

        oListViewMethods = New C_ListviewMethods
        ' Every list type is sorted by its first column as text, after it has been filled.
        oListViewMethods.Sort(Me.lvwList, 0, True, True, C_ListviewMethods.ListviewColType.StringCol)

        ' The bill list is skipped here because its OK button is hidden.
        If Me.meListType <> ListType.BillsPaidWithCreditCard Then
            If Me.lvwList.Items.Count > 0 Then
                Me.lvwList.Items(0).Selected = True
            Else
                Me.btnOK.Enabled = False
            End If
        End If

        Me.lvwList.EndUpdate()

        ' Closing is left until after EndUpdate so that the list update is completed first.
        If bAnError = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

#End Region

#Region " Control Events "

    Private Sub btnOK_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles btnOK.Click
        ' Pressing OK with nothing selected still closes the form, but as Cancel.
        If Me.lvwList.SelectedItems.Count <= 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub lvwList_DoubleClick(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles lvwList.DoubleClick
        If Me.lvwList.SelectedItems.Count > 0 Then
            ' Routes a double-click through the same result logic as the OK button.
            btnOK.PerformClick()
        End If
    End Sub


    Private Sub lvwList_MouseUp(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwList.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Me.meListType = ListType.BillsPaidWithCreditCard Then
                If Me.lvwList.SelectedItems.Count > 0 Then
                    Dim oM As New F_Bill_Info
                    ' The bill key stored in the Tag is handed to F_Bill_Info, which is shown
                    ' modally and disposed after it closes.
                    oM.BillKey = Me.lvwList.SelectedItems(0).Tag.ToString
                    Dim oGrey As New C_GreyOutForm(Me)
                    oM.ShowDialog(Me)
                    Dim oClear As New C_ClearForm(Me)
                    oM.Dispose()
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' These write-only properties must be set before the form loads, because Load reads their
    ''' fields.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            mtCreditCardKey = Value
        End Set
    End Property

    Public WriteOnly Property TypeOfImport() As ImportType
        Set(ByVal Value As ImportType)
            meImportType = Value
        End Set
    End Property

    Public WriteOnly Property TypeOfList() As ListType
        Set(ByVal Value As ListType)
            meListType = Value
        End Set
    End Property

End Class
