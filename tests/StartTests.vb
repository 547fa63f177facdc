''' <summary>
''' Checks a first start and a restart. A new plan folder marks the first run, writes the key and
''' settings files and points the data paths into that folder; the Primary plan is then set up and
''' its fixed ledgers are checked. Values that are changed and written are read back after both
''' settings structures are replaced and the folder is reopened.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartMakesThePrimaryPlanAndSettingsSurviveARestart()
        Dim folder As String = NewPlanFolder()
        Assert.True(GlobalINIValues.FirstTimeAppHasBeenRun)
        Assert.Equal("1", GlobalINIValues.CurrentDataSetKey)
        Assert.True(File.Exists(gtApp_DS_Key_Path))
        Assert.True(File.Exists(gtApp_INI_Path))
        ' Data paths are the folder, with its trailing backslash, followed by the file name.
        Assert.Equal(folder & "IncComp_bills.xml", gtApp_Bills_Path)

        ' What F_MDIMain does on a first run: the Primary plan and its three fixed ledgers.
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        Dim oDataSet As New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}
        oDataSets.Add(oDataSet, True)
        oDataSets.Save()
        Dim oMain As New F_MDIMain
        oMain.InitializeDataSet()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Assert.NotNull(oLedgers.ItemByParentKey(strCUSHION_KEY))
        Assert.NotNull(oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY))

        GlobalINIValues.FirstTimeAppHasBeenRun = False
        GlobalINIValues.ShowPasswords = True
        GlobalINIValues.LastRunDate = New Date(2026, 3, 4)
        ' WriteDSKey saves the global values and WriteINI saves the local ones; only what these
        ' two calls write comes back after the restart.
        GlobalINIValues.WriteDSKey()
        LocalINIValues.SpendingMoneyName = "Fun money"
        LocalINIValues.WriteINI()

        ' A restart reads both files again.
        GlobalINIValues = New S_Global_INI
        LocalINIValues = New S_Local_INI
        OpenPlanFolder(folder)
        Assert.False(GlobalINIValues.FirstTimeAppHasBeenRun)
        Assert.True(GlobalINIValues.ShowPasswords)
        Assert.Equal(New Date(2026, 3, 4), GlobalINIValues.LastRunDate)
        Assert.Equal("Fun money", LocalINIValues.SpendingMoneyName)
        Assert.Equal("Primary", New C_DataSets(gtApp_Data_Set_Path).ItemByKey("1").Name)
    End Sub

End Class
