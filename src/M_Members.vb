''' <summary>
''' Program-wide values: the data-file paths that C_BuildPaths assigns, the two settings files, the
''' main window, the shared dates and the fixed ledger keys and names.
''' </summary>
Public Module M_Members

    ''' <summary>
    ''' Each path starts empty. Code that uses a path needs it set first; for example, S_Global_INI
    ''' reads and writes the file at gtApp_DS_Key_Path.
    ''' </summary>
    Public gtApp_Common_Path As String = String.Empty
    Public gtApp_Data_Folder As String = String.Empty
    Public gtApp_Data_Set_Path As String = String.Empty
    Public gtApp_CDM_Path As String = String.Empty
    Public gtApp_DS_Key_Path As String = String.Empty
    Public gtApp_Incomes_Path As String = String.Empty
    Public gtApp_Ledgers_Path As String = String.Empty
    Public gtApp_Outgo_Categories_Path As String = String.Empty
    Public gtApp_Balance_Sheet_Path As String = String.Empty
    Public gtApp_Bills_Path As String = String.Empty
    Public gtApp_Spending_Money_Path As String = String.Empty
    Public gtApp_Credit_Card_Path As String = String.Empty
    Public gtApp_Special_Focus_Path As String = String.Empty
    Public gtApp_Savings_Path As String = String.Empty
    Public gtApp_Transaction_Register_Path As String = String.Empty
    Public gtApp_Contacts_Path As String = String.Empty
    Public gtAPP_Weekly_Schedule_Path As String = String.Empty
    Public gtApp_Descriptions_Path As String = String.Empty
    Public gtApp_Memos_Path As String = String.Empty
    Public gtApp_Holiday_Events_Path As String = String.Empty
    Public gtApp_INI_Path As String = String.Empty
    Public gtApp_CC_Path As String = String.Empty
    Public gtApp_User_Checked_Items_Path As String = String.Empty
    Public gtApp_Pay_Bills_CC_Path As String = String.Empty
    Public gtApp_NetWorth_History_Path As String = String.Empty
    Public gtApp_DTIRatio_Path As String = String.Empty
    Public gtApp_UG_File_Path As String = String.Empty

    ' Fields, not properties: "With LocalINIValues ... .WriteINI" must act on this one value.
    Public LocalINIValues As S_Local_INI
    ''' <summary>
    ''' ReadDSKey fills this value. On the first run, ReadDSKey also writes a file of defaults.
    ''' </summary>
    Public GlobalINIValues As S_Global_INI

    Public moF_MDIMain As F_MDIMain
    ''' <summary>
    ''' goCurrentDate and goProjectionBaseDate are two separate C_Date instances, each created when
    ''' the module is first used.
    ''' </summary>
    Public goDateMethods As New C_DateMethods
    Public goCurrentDate As New C_Date
    Public goProjectionBaseDate As New C_Date
    ''' <summary>
    ''' Every run starts in Evaluation mode, and only an assignment elsewhere changes it.
    ''' </summary>
    Public geAppMode As M_Enums.AppMode = M_Enums.AppMode.Evaluation

    ''' <summary>
    ''' Display names are paired with fixed keys, so a shown name such as "Unallocated" can differ
    ''' from the key "CUSHION" it stands for.
    ''' </summary>
    Public Const strCUSHION As String = "Unallocated"
    Public Const strCUSHION_KEY As String = "CUSHION"
    Public Const strSPENDING_MONEY As String = "Spending Money"
    Public Const strSPENDING_MONEY_KEY As String = "SPENDING_MONEY"
    Public Const strNON_CHECK_REGISTER_KEY As String = "NON_CHECK_REGISTER"
    Public Const ZERO_LENGTH_STRING As String = ""

    ''' <summary>
    ''' This starts as the constant name but is a variable. The shown name can change while
    ''' strSPENDING_MONEY_KEY stays fixed.
    ''' </summary>
    Public gtSpendingMoneyName As String = strSPENDING_MONEY
    Public gtCurrentDataSetName As String = String.Empty
    Public gtPreparedWith As String = "Prepared with You Need A Cash Plan"
    Public gtOldInfoDeleteMsg As String = String.Empty
    ''' <summary>
    ''' The number and date separators default to dot, comma and slash, and keep these values until
    ''' something assigns others.
    ''' </summary>
    Public gtDecimalPoint As String = "."
    Public gtGroupSeparator As String = ","
    Public gtDateSeparator As String = "/"

    Public gbUpdatedBalanceSheet As Boolean = False
    Public grChecked As Color = Color.Blue
    ''' <summary>
    ''' Colours are fixed values: grChecked is plain blue, and grAltLedgerLines is a pale tint of
    ''' red 235, green 242, blue 250.
    ''' </summary>
    Public grAltLedgerLines As Color = Color.FromArgb(235, 242, 250)

End Module
