''' <summary>
''' Computes file paths and stores them in shared global variables. BuildCommonAppPath must run
''' first, because BuildPrimaryPaths and BuildDataPaths read gtApp_Common_Path; BuildDataPaths also
''' needs gtApp_Data_Set_Path from BuildPrimaryPaths to load the data-set list and pick the active
''' data folder. Most per-file paths go under gtApp_Data_Folder, while the data-set list, key file,
''' .cdm file and contacts file stay in the common folder. Payments files are named per half-month
''' by BuildPaymentsPath, and PaymentsFileDate reads the date part back out of such a name.
''' </summary>
Public Class C_BuildPaths

    Public Sub BuildPrimaryPaths()
        gtApp_Data_Set_Path = BuildPath("IncComp_data_sets.xml", gtApp_Common_Path)
        gtApp_CDM_Path = BuildPath("IncComp.cdm", gtApp_Common_Path)
        gtApp_DS_Key_Path = BuildPath("IncComp_DS_Key.txt", gtApp_Common_Path)
    End Sub

    Public Sub BuildCommonAppPath()
        Dim SBuilder As New C_StringBuilder
        Dim StrMethods As New C_StringMethods
        SBuilder.AppendString(StrMethods.AddChar(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "\"))
        SBuilder.AppendString("welsaTia")
        SBuilder.AppendString("\")
        SBuilder.AppendString("IncComp")
        SBuilder.AppendString("\")
        ' The result ends with a backslash, so BuildPath can append file names directly.
        gtApp_Common_Path = SBuilder.FullText
    End Sub

    Public Sub BuildDataPaths()
        Dim SBuilder As New C_StringBuilder
        ' The common folder is the fallback when no data set with an existing folder is found.
        gtApp_Data_Folder = gtApp_Common_Path
        Dim moDataSets As New C_DataSets(gtApp_Data_Set_Path)
        Dim li As Integer = moDataSets(GlobalINIValues.CurrentDataSetKey)
        Dim ds As C_DataSet = moDataSets.Item(li)
        If ds Is Nothing = False Then
            If System.IO.Directory.Exists(ds.Path) = True Then
                Dim strMeths As New C_StringMethods
                gtApp_Data_Folder = strMeths.AddChar(ds.Path, "\")
            Else
                ' A data set whose folder no longer exists is dropped from the list and the list
                ' is saved, leaving gtApp_Data_Folder at the common folder.
                moDataSets.Items.RemoveAt(li)
                moDataSets.Save()
            End If
        End If
        ds = Nothing
        moDataSets = Nothing

        ' These calls pass no folder, so BuildPath prefixes gtApp_Data_Folder; they must come
        ' after it is set above.
        gtApp_Incomes_Path = BuildPath("IncComp_incomes.xml")
        gtApp_Ledgers_Path = BuildPath("IncComp_ledgers.xml")
        gtApp_Outgo_Categories_Path = BuildPath("IncComp_outgo_categories.xml")
        gtApp_Balance_Sheet_Path = BuildPath("IncComp_BalShtRows.xml")
        ' gtApp_Payments_Path depends on the month, so it is created elsewhere.
        gtApp_Bills_Path = BuildPath("IncComp_bills.xml")
        gtApp_Spending_Money_Path = BuildPath("IncComp_spending_money.xml")
        gtApp_Credit_Card_Path = BuildPath("IncComp_credit_cards.xml")
        gtApp_Special_Focus_Path = BuildPath("IncComp_special_focus.xml")
        gtApp_Savings_Path = BuildPath("IncComp_savings.xml")
        gtApp_Transaction_Register_Path = BuildPath("IncComp_non_check_register.xml")
        ' Contacts are built from the common folder, so every data set shares one contacts file.
        gtApp_Contacts_Path = BuildPath("IncComp_contacts.xml", gtApp_Common_Path)
        gtAPP_Weekly_Schedule_Path = BuildPath("IncComp_weekly_schedules.xml")

        gtApp_Descriptions_Path = BuildPath("IncComp_descriptions.xml")
        gtApp_Memos_Path = BuildPath("IncComp_memos.xml")

        gtApp_Holiday_Events_Path = BuildPath("IncComp_holidays.xml")
        gtApp_INI_Path = BuildPath("IncComp_ini.txt")
        gtApp_CC_Path = BuildPath("IncComp_debt_credit_cards.xml")
        gtApp_User_Checked_Items_Path = BuildPath("IncComp_user_checked_items.xml")
        gtApp_Pay_Bills_CC_Path = BuildPath("IncComp_pay_bills_credit_cards.xml")
        gtApp_NetWorth_History_Path = BuildPath("IncComp_net_worth_history.xml")
        gtApp_DTIRatio_Path = BuildPath("IncComp_DTIRatioItems.xml")
    End Sub

    Public Function BuildOnePath(ByVal Filename As String, ByVal FolderPath As String) As String
        Return BuildPath(Filename, FolderPath)
    End Function

    ''' <summary>
    ''' Snaps the date to the 1st or 15th of its month: day 7 becomes 1, day 20 becomes 15, and days
    ''' 1 and 15 are kept. ColumnDate is parsed with Convert.ToDateTime, so an unparsable string
    ''' throws.
    ''' </summary>
    Public Function BuildPaymentsPath(ByVal ColumnDate As String) As String
        Dim DateMethods As New C_DateMethods
        Dim ActualDate As Date = Convert.ToDateTime(ColumnDate)
        Dim DayOfPayment As Integer = ActualDate.Day
        Select Case DayOfPayment
            Case Is = 1
                ' Leave unchanged.
            Case Is = 15
                ' Leave unchanged.
            Case Else
                ' Days 1 and 15 were handled above, so this branch only sees 2 to 14 and 16 to the
                ' end of the month.
                If DayOfPayment >= 1 And DayOfPayment <= 14 Then
                    DayOfPayment = 1
                Else
                    DayOfPayment = 15
                End If
                ActualDate = DateMethods.BuildDate(ActualDate.Month.ToString, DayOfPayment.ToString, ActualDate.Year.ToString)
        End Select
        ' The file sits in the data folder and is named prefix plus the ConvertToSortDate text
        ' plus ".xml".
        Return gtApp_Data_Folder & PaymentsFilePrefix() & DateMethods.ConvertToSortDate(ActualDate) & ".xml"
    End Function

    Public Function PaymentsFileDate(ByVal PaymentsFilePath As String) As String
        ' Skips the data folder and the prefix, then takes the next 8 characters, so the path must
        ' have been built by BuildPaymentsPath with the current gtApp_Data_Folder; a shorter name
        ' throws ArgumentOutOfRangeException.
        Return PaymentsFilePath.Substring(gtApp_Data_Folder.Length + PaymentsFilePrefix.Length).Substring(0, 8)
    End Function

    Public Function PaymentsFilePrefix() As String
        Return "IncComp_payments_"
    End Function

    ''' <summary>
    ''' An empty FolderPath selects gtApp_Data_Folder, appended as is; any other folder goes through
    ''' AddChar before the file name is added.
    ''' </summary>
    Private Function BuildPath(ByVal Filename As String, Optional ByVal FolderPath As String = "") As String
        Dim SBuilder As New C_StringBuilder
        Dim StrMethods As New C_StringMethods
        If FolderPath.Length <= 0 Then
            SBuilder.AppendString(gtApp_Data_Folder)
        Else
            SBuilder.AppendString(StrMethods.AddChar(FolderPath, "\"))
        End If
        SBuilder.AppendString(Filename)
        Return SBuilder.FullText
    End Function

End Class
