''' <summary>
''' Holds the program's local settings and persists them as a text file of key=value lines at
''' M_Members.gtApp_INI_Path. The settings are saved positions, sizes and window states of many
''' forms, display and subtotal flags, export paths, and calendar and print options. ReadINI sets
''' every field to a default, creates the file through WriteINI when it is absent, then overwrites
''' each field whose key constant appears on a line. WriteINI rewrites the whole file from the
''' current fields through WriteINILine. A new setting needs five matching edits: field, key
''' constant, WriteINI line, ReadINI default and ReadINI Case.
''' </summary>
Public Structure S_Local_INI

   Private Const strBS As String = "\"
   ''' <summary>
   ''' Separator between key and value; WriteINILine joins key and value with it and ReadINI splits
   ''' on its first occurrence only, so a value may itself contain '=' while a key must not.
   ''' </summary>
   Private Const strEQ As String = "="

   ''' <summary>
   ''' Main form geometry: ReadINI defaults these four to -1, and -1 is what a caller sees when the
   ''' file has no line for the key, because a missing key leaves the default in place.
   ''' </summary>
   Public MeHeight As Integer
   Public MeLeft As Integer
   Public MeTop As Integer
   Public MeWidth As Integer
   ''' <summary>
   ''' Stored in the file as the integer value of the enum, e.g. FormWindowState.Maximized is
   ''' written as "MeWinSte=2", and converted back from that number when read.
   ''' </summary>
   Public MeWindowstate As FormWindowState
   ''' <summary>
   ''' Each Boolean setting is written with Boolean.ToString as "True" or "False" and read back
   ''' through Convert.ToBoolean, so the file must hold one of those two words for the value to
   ''' load.
   ''' </summary>
   Public HiliteOutgoNumbersOnly As Boolean
   Public ColorProjectionColumns As Boolean
   Public ShowBackupNagScreen As Boolean
   Public HideSMWhenNoSetAsideScheduled As Boolean
   Public HideBillsWhenNoPaymentDue As Boolean
   Public HideCCWhenNoPaymentDue As Boolean
   Public StartAtBottom As Boolean
   ''' <summary>
   ''' StaticProjection and StaticProjectionDate are independent in this structure: the date is kept
   ''' as raw text whether or not the flag is set, and is never parsed here.
   ''' </summary>
   Public StaticProjection As Boolean
   ''' <summary>
   ''' Kept as raw text; WriteINI writes it unchanged and ReadINI assigns the text after '=' without
   ''' parsing, so any date format round-trips but nothing here checks it.
   ''' </summary>
   Public StaticProjectionDate As String
   ''' <summary>
   ''' Export paths default to empty and are stored verbatim; because ReadINI splits only at the
   ''' first '=', a path that contains '=' still comes back whole.
   ''' </summary>
   Public ProjectionExportCSVPath As String
   Public ProjectionExportTSVPath As String
   Public PlanExportCSVPath As String
   Public PlanExportTSVPath As String

   Public SnowballExportCSVPath As String
   Public SnowballExportTSVPath As String
   ''' <summary>
   ''' Stored under the key AuDepDSO, which does not echo the field name; only the key constant ties
   ''' the line in the file to this field.
   ''' </summary>
   Public LastDateDataSetOpened As String
   Public ShowRowTotals As Boolean
   Public SpendingMoneyName As String
   Public SubtotalAllOnExit As Boolean
   ''' <summary>
   ''' The three enum settings here are written as CInt of the enum and read back by assigning the
   ''' text directly, so the file holds the member's number, not its name.
   ''' </summary>
   Public ShownPanel As M_Enums.ShownMainPanel
   Public OldInfoLastDeleteDate As String
   Public ShowAutoDeposit As Boolean
   Public ShowDepositReminder As Boolean
   Public ShowAdjustReminder As Boolean
   Public LinkOption As M_Enums.LinksChoice
   Public EmailOption As M_Enums.EmailChoice

   ''' <summary>
   ''' Each form group below follows the same five-field pattern of height, left, top, width and
   ''' window state, each with its own key constant, WriteINI line, -1 or Normal default and Select
   ''' case.
   ''' </summary>
   Public CrCReconHeight As Integer
   Public CrCReconLeft As Integer
   Public CrCReconTop As Integer
   Public CrCReconWidth As Integer
   Public CrCReconWindowState As FormWindowState

   Public chtNWHeight As Integer
   Public chtNWLeft As Integer
   Public chtNWTop As Integer
   Public chtNWWidth As Integer
   Public chtNWWindowState As FormWindowState
   ''' <summary>
   ''' Chart title text is stored verbatim after its key; an empty title is written as a bare
   ''' "NtWoChTi=" line and read back as an empty string.
   ''' </summary>
   Public chtNWChartTitle As String

   Public chtSMHeight As Integer
   Public chtSMLeft As Integer
   Public chtSMTop As Integer
   Public chtSMWidth As Integer
   Public chtSMWindowState As FormWindowState

   Public CICushBalHeight As Integer
   Public CICushBalLeft As Integer
   Public CICushBalTop As Integer
   Public CICushBalWidth As Integer
   Public CICushBalWindowState As FormWindowState

   Public ChIvOHeight As Integer
   Public ChIvOLeft As Integer
   Public ChIvOTop As Integer
   Public ChIvOWidth As Integer
   Public ChIvOWindowState As FormWindowState

   Public ChIncHeight As Integer
   Public ChIncLeft As Integer
   Public ChIncTop As Integer
   Public ChIncWidth As Integer
   Public ChIncWindowState As FormWindowState

   Public ChBLHeight As Integer
   Public ChBLLeft As Integer
   Public ChBLTop As Integer
   Public ChBLWidth As Integer
   Public ChBLWindowState As FormWindowState

   Public MsgBoxHeight As Integer
   Public MsgBoxLeft As Integer
   Public MsgBoxTop As Integer
   Public MsgBoxWidth As Integer
   Public MsgBoxWindowState As FormWindowState

   Public PDFHeight As Integer
   Public PDFLeft As Integer
   Public PDFTop As Integer
   Public PDFWidth As Integer
   Public PDFWindowState As FormWindowState

   Public ChOGoHeight As Integer
   Public ChOGoLeft As Integer
   Public ChOGoTop As Integer
   Public ChOGoWidth As Integer
   Public ChOGoWindowState As FormWindowState

   Public SnoSchdHeight As Integer
   Public SnoSchdLeft As Integer
   Public SnoSchdTop As Integer
   Public SnoSchdWidth As Integer
   Public SnoSchdWindowState As FormWindowState

   Public RefCalHeight As Integer
   Public RefCalLeft As Integer
   Public RefCalTop As Integer
   Public RefCalWidth As Integer
   Public RefCalWindowState As FormWindowState

   ''' <summary>
   ''' Short fields are read with Convert.ToInt16, so a stored value outside -32768 to 32767 raises
   ''' OverflowException in ReadINI rather than being clipped.
   ''' </summary>
   Public CalendarColumns As Short
   Public CalendarRows As Short
   ''' <summary>
   ''' Stored as the DayOfWeek number, Sunday 0 through Saturday 6, so the default Saturday appears
   ''' in the file as "FrstClmn=6".
   ''' </summary>
   Public FirstColumn As DayOfWeek
   Public ShowTodaysDate As Boolean
   Public ShowWeekNbrs As Boolean

   ''' <summary>
   ''' Plain integer setting with a non-negative default of 150; ReadINI accepts any Int32 text
   ''' here, including negative values, without a range check.
   ''' </summary>
   Public DescriptionColWidth As Integer
   Public ProjectionMonths As Integer
   Public ShowGroups As Boolean
   Public ShowZeros As Boolean
   Public ShowGridlines As Boolean
   Public ShowPaymentCategories As Boolean
   ''' <summary>
   ''' Written with Decimal.ToString and read with Convert.ToDecimal, both using the current
   ''' culture, e.g. 1.5 is written as "1.5" under a culture whose decimal separator is '.'; reading
   ''' under a culture with another separator can give a different value or fail.
   ''' </summary>
   Public ColumnAdjustment As Decimal
   Public SubtotalIncome As Boolean
   Public SubtotalBills As Boolean
   Public SubtotalCreditCards As Boolean
   Public SubtotalSpecialFocus As Boolean
   Public SubtotalSavings As Boolean

   ''' <summary>
   ''' Only positions are kept for these two forms; unlike the other groups they have no height,
   ''' width or window state fields, key constants or file lines.
   ''' </summary>
   Public CCTransLeft As Integer
   Public CCTransTop As Integer
   Public CCCrdInfLeft As Integer
   Public CCCrdInfTop As Integer

   Public PayBillsHeight As Integer
   Public PayBillsLeft As Integer
   Public PayBillsTop As Integer
   Public PayBillsWidth As Integer
   Public PayBillsWindowState As FormWindowState

   Public PBHistHeight As Integer
   Public PBHistLeft As Integer
   Public PBHistTop As Integer
   Public PBHistWidth As Integer
   Public PBHistWindowState As FormWindowState

   Public BalChkHeight As Integer
   Public BalChkLeft As Integer
   Public BalChkTop As Integer
   Public BalChkWidth As Integer
   Public BalChkWindowState As FormWindowState

   Public LedgersHeight As Integer
   Public LedgersLeft As Integer
   Public LedgersTop As Integer
   Public LedgersWidth As Integer
   Public LedgersWindowState As FormWindowState

   Public CCActHeight As Integer
   Public CCActLeft As Integer
   Public CCActTop As Integer
   Public CCActWidth As Integer
   Public CCActWindowState As FormWindowState

   ''' <summary>
   ''' Print settings default to font size 11, column spacing 2 and centred headings; the two
   ''' numbers are read through IntValue and the flag through BoolValue.
   ''' </summary>
   Public PrintFontSize As Integer
   Public PrintColumnSpacing As Integer
   Public PrintCenterHeading As Boolean

   Public LnAmortHeight As Integer
   Public LnAmortLeft As Integer
   Public LnAmortTop As Integer
   Public LnAmortWidth As Integer
   Public LnAmortWindowState As FormWindowState

   Public HistPymtHeight As Integer
   Public HistPymtLeft As Integer
   Public HistPymtTop As Integer
   Public HistPymtWidth As Integer
   Public HistPymtWindowState As FormWindowState

   ''' <summary>
   ''' Key names written into the file. They must stay distinct, because Select Case runs only the
   ''' first Case that matches, and unchanged, because a line whose key no longer matches falls to
   ''' Case Else and its field keeps the default.
   ''' </summary>
   Private Const strKey_MeHeight As String = "MeHeight"
   Private Const strKey_MeLeft As String = "MeLeftSd"
   Private Const strKey_MeTop As String = "MeTopSde"
   Private Const strKey_MeWidth As String = "MeWidth"
   Private Const strKey_MeWindowstate As String = "MeWinSte"
   Private Const strKey_HiliteOutgoNumbersOnly As String = "SwOtgRed"
   Private Const strKey_ColorProjectionColumns As String = "ClrPrjCl"
   Private Const strKey_ShowBackupNagScreen As String = "BkUpShow"
   Private Const strKey_HideSMWhenNoSetAsideScheduled As String = "HSMWNSaS"
   Private Const strKey_HideBillsWhenNoPaymentDue As String = "HBillWNP"
   Private Const strKey_HideCCWhenNoPaymentDue As String = "HCCWNoPa"
   Private Const strKey_StartAtBottom As String = "SrtAtBtm"
   Private Const strKey_StaticProjection As String = "StatProj"
   Private Const strKey_StaticProjectionDate As String = "StPjDate"
   Private Const strKey_ProjectionExportCSVPath As String = "ExCSVPth"
   Private Const strKey_ProjectionExportTSVPath As String = "ExTSVPth"
   Private Const strKey_PlanExportCSVPath As String = "PlnCSVPh"
   Private Const strKey_PlanExportTSVPath As String = "PlnTSVPh"
   Private Const strKey_SnowballExportCSVPath As String = "SnBCSVPh"
   Private Const strKey_SnowballExportTSVPath As String = "SnBTSVPh"
   Private Const strKey_LastDateDataSetOpened As String = "AuDepDSO"
   Private Const strKey_ShowRowTotals As String = "ShwRwTot"
   Private Const strKey_SpendingMoneyName As String = "SpMnName"
   Private Const strKey_SubtotalAllOnExit As String = "SubAOnEx"
   Private Const strKey_ShownPanel As String = "ShownPnl"
   Private Const strKey_OldInfoLastDeleteDate As String = "OldInfDe"
   Private Const strKey_ShowAutoDeposit As String = "ShwAuDep"
   Private Const strKey_ShowDepositReminder As String = "ShwDepRm"
   Private Const strKey_ShowAdjustReminder As String = "ShwAdjRm"
   Private Const strKey_LinkOption As String = "LnkOpton"
   Private Const strKey_EmailOption As String = "EmlOpton"

   Private Const strKey_CrCReconHeight As String = "CCRHight"
   Private Const strKey_CrCReconLeft As String = "CrCRLeft"
   Private Const strKey_CrCReconTop As String = "CrCRnTop"
   Private Const strKey_CrCReconWidth As String = "CCRWidth"
   Private Const strKey_CrCReconWindowState As String = "CCRWinSt"

   Private Const strKey_chtNWHeight As String = "NtWHight"
   Private Const strKey_chtNWLeft As String = "NtWoLeft"
   Private Const strKey_chtNWTop As String = "NtWorTop"
   Private Const strKey_chtNWWidth As String = "NtWWidth"
   Private Const strKey_chtNWWindowState As String = "NtWWinSt"
   Private Const strKey_chtNWChartTitle As String = "NtWoChTi"

   Private Const strKey_chtSMHeight As String = "CSMHight"
   Private Const strKey_chtSMLeft As String = "CSpMLeft"
   Private Const strKey_chtSMTop As String = "CSpMoTop"
   Private Const strKey_chtSMWidth As String = "CSMWidth"
   Private Const strKey_chtSMWindowState As String = "CSMWinSt"

   Private Const strKey_CICushBalHeight As String = "CICHight"
   Private Const strKey_CICushBalLeft As String = "CICBLeft"
   Private Const strKey_CICushBalTop As String = "CICuBTop"
   Private Const strKey_CICushBalWidth As String = "CICWidth"
   Private Const strKey_CICushBalWindowState As String = "CICWinSt"

   Private Const strKey_ChIvOHeight As String = "IvOHight"
   Private Const strKey_ChIvOLeft As String = "CIvOLeft"
   Private Const strKey_ChIvOTop As String = "ChIvOTop"
   Private Const strKey_ChIvOWidth As String = "IvOWidth"
   Private Const strKey_ChIvOWindowState As String = "IvOWinSt"

   Private Const strKey_ChIncHeight As String = "ChIHight"
   Private Const strKey_ChIncLeft As String = "ChInLeft"
   Private Const strKey_ChIncTop As String = "ChIncTop"
   Private Const strKey_ChIncWidth As String = "ChIWidth"
   Private Const strKey_ChIncWindowState As String = "ChIWinSt"

   Private Const strKey_ChBLHeight As String = "CBLHight"
   Private Const strKey_ChBLLeft As String = "ChBLLeft"
   Private Const strKey_ChBLTop As String = "ChBoLTop"
   Private Const strKey_ChBLWidth As String = "CBLWidth"
   Private Const strKey_ChBLWindowState As String = "CBLWinSt"

   Private Const strKey_MsgBoxHeight As String = "MgBHight"
   Private Const strKey_MsgBoxLeft As String = "MsgBLeft"
   Private Const strKey_MsgBoxTop As String = "MsgBxTop"
   Private Const strKey_MsgBoxWidth As String = "MgBWidth"
   Private Const strKey_MsgBoxWindowState As String = "MgbWinSt"

   Private Const strKey_PDFHeight As String = "PDFHight"
   Private Const strKey_PDFLeft As String = "PDFXLeft"
   Private Const strKey_PDFTop As String = "PDFXXTop"
   Private Const strKey_PDFWidth As String = "PDFWidth"
   Private Const strKey_PDFWindowState As String = "PDFWinSt"

   Private Const strKey_ChOGoHeight As String = "COGHight"
   Private Const strKey_ChOGoLeft As String = "CoOGLeft"
   Private Const strKey_ChOGoTop As String = "CoOGoTop"
   Private Const strKey_ChOGoWidth As String = "COGWidth"
   Private Const strKey_ChOGoWindowState As String = "COGWinSt"

   Private Const strKey_SnoSchdHeight As String = "SnSHight"
   Private Const strKey_SnoSchdLeft As String = "SnScLeft"
   Private Const strKey_SnoSchdTop As String = "SnschTop"
   Private Const strKey_SnoSchdWidth As String = "SnSWidth"
   Private Const strKey_SnoSchdWindowState As String = "SnSWinSt"

   Private Const strKey_RefCalHeight As String = "RClHight"
   Private Const strKey_RefCalLeft As String = "RCalLeft"
   Private Const strKey_RefCalTop As String = "RfCalTop"
   Private Const strKey_RefCalWidth As String = "RClWidth"
   Private Const strKey_RefCalWindowState As String = "RclWinSt"

   ''' <summary>
   ''' The calendar's column and row counts are stored under keys that read like width and height;
   ''' only exact equality with the text on each line matters when ReadINI matches them.
   ''' </summary>
   Private Const strKey_CalendarColumns As String = "CalWidth"
   Private Const strKey_CalendarRows As String = "CalHight"
   Private Const strKey_FirstColumn As String = "FrstClmn"
   Private Const strKey_ShowTodaysDate As String = "ShwToDte"
   Private Const strKey_ShowWeekNbrs As String = "ShwWkNbr"

   Private Const strKey_DescriptionColWidth As String = "DeColWth"
   Private Const strKey_ProjectionMonths As String = "ProjMths"
   Private Const strKey_ShowGroups As String = "ShowGrps"
   Private Const strKey_ShowZeros As String = "ShowZero"
   Private Const strKey_ShowGridlines As String = "ShowGdLn"
   Private Const strKey_ShowPaymentCategories As String = "ShwPyCat"
   Private Const strKey_ColumnAdjustment As String = "ColAdjmt"
   Private Const strKey_SubtotalIncome As String = "SbtlIncm"
   Private Const strKey_SubtotalBills As String = "SbtlBils"
   Private Const strKey_SubtotalCreditCards As String = "SbtlCrCd"
   Private Const strKey_SubtotalSpecialFocus As String = "SbtlSpFc"
   Private Const strKey_SubtotalSavings As String = "SbtlSvng"

   ''' <summary>
   ''' The four position-only keys for the two forms that store no size; each has a matching
   ''' WriteINI line and Select case, and a -1 default in ReadINI.
   ''' </summary>
   Private Const strKey_CCTransLeft As String = "CCTrLeft"
   Private Const strKey_CCTransTop As String = "CCTrnTop"
   Private Const strKey_CCCrdInfLeft As String = "CCCILeft"
   Private Const strKey_CCCrdInfTop As String = "CCCInTop"

   Private Const strKey_PayBillsHeight As String = "PyBHight"
   Private Const strKey_PayBillsLeft As String = "PyBlLeft"
   Private Const strKey_PayBillsTop As String = "PyBllTop"
   Private Const strKey_PayBillsWidth As String = "PyBWidth"
   Private Const strKey_PayBillsWindowState As String = "PyBWinSt"

   Private Const strKey_PBHistHeight As String = "PBHHight"
   Private Const strKey_PBHistLeft As String = "PBHiLeft"
   Private Const strKey_PBHistTop As String = "PBHisTop"
   Private Const strKey_PBHistWidth As String = "PBHWidth"
   Private Const strKey_PBHistWindowState As String = "PBHWinSt"

   Private Const strKey_BalChkHeight As String = "BacHight"
   Private Const strKey_BalChkLeft As String = "BaCkLeft"
   Private Const strKey_BalChkTop As String = "BalCkTop"
   Private Const strKey_BalChkWidth As String = "BacWidth"
   Private Const strKey_BalChkWindowState As String = "BacWinSt"

   Private Const strKey_LedgersHeight As String = "LdgHight"
   Private Const strKey_LedgersLeft As String = "LdgrLeft"
   Private Const strKey_LedgersTop As String = "LedgrTop"
   Private Const strKey_LedgersWidth As String = "LdgWidth"
   Private Const strKey_LedgersWindowState As String = "LdgWinSt"

   Private Const strKey_CCActHeight As String = "CCAHight"
   Private Const strKey_CCActLeft As String = "CCAcLeft"
   Private Const strKey_CCActTop As String = "CCActTop"
   Private Const strKey_CCActWidth As String = "CCAWidth"
   Private Const strKey_CCActWindowState As String = "CCAWinSt"

   Private Const strKey_PrintFontSize As String = "PrntFtSz"
   Private Const strKey_PrintColumnSpacing As String = "PrntClSp"
   Private Const strKey_PrintCenterHeading As String = "PrntCntH"

   Private Const strKey_LnAmortHeight As String = "LnAHight"
   Private Const strKey_LnAmortLeft As String = "LnAmLeft"
   Private Const strKey_LnAmortTop As String = "LnAmoTop"
   Private Const strKey_LnAmortWidth As String = "LnAWidth"
   Private Const strKey_LnAmortWindowState As String = "LnAWinSt"

   Private Const strKey_HistPymtHeight As String = "HsPHight"
   Private Const strKey_HistPymtLeft As String = "HsPaLeft"
   Private Const strKey_HistPymtTop As String = "HsPayTop"
   Private Const strKey_HistPymtWidth As String = "HsPWidth"
   Private Const strKey_HistPymtWindowState As String = "HsPWinSt"

   ''' <summary>
   ''' File.CreateText creates the file or truncates an existing one, and each setting then becomes
   ''' one key=value line. Line order is only cosmetic, since ReadINI matches by key rather than
   ''' position. When WriteINILine reports a failure the method returns at once and the lines after
   ''' it are never written.
   ''' </summary>
   Public Sub WriteINI()
      'WriteINI ( write all settings to the INI-File )==================================

      Dim srOUT As System.IO.StreamWriter = System.IO.File.CreateText(M_Members.gtApp_INI_Path)

      ' Integer ToString gives plain digits with a leading minus when negative, e.g. 600 becomes
      ' "MeHeight=600" and the default -1 becomes "MeHeight=-1".
      If Not WriteINILine(srOUT, strKey_MeHeight, MeHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MeLeft, MeLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MeTop, MeTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MeWidth, MeWidth.ToString()) Then Exit Sub
      ' CInt turns the window state into its number so ReadINI can convert it back; Normal is
      ' written as 0, Minimized as 1, Maximized as 2.
      If Not WriteINILine(srOUT, strKey_MeWindowstate, CInt(MeWindowstate).ToString()) Then Exit Sub
      ' Boolean.ToString yields "True" or "False", exactly the text Convert.ToBoolean in BoolValue
      ' accepts.
      If Not WriteINILine(srOUT, strKey_HiliteOutgoNumbersOnly, HiliteOutgoNumbersOnly.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ColorProjectionColumns, ColorProjectionColumns.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowBackupNagScreen, ShowBackupNagScreen.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HideSMWhenNoSetAsideScheduled, HideSMWhenNoSetAsideScheduled.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HideBillsWhenNoPaymentDue, HideBillsWhenNoPaymentDue.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HideCCWhenNoPaymentDue, HideCCWhenNoPaymentDue.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_StartAtBottom, StartAtBottom.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_StaticProjection, StaticProjection.ToString()) Then Exit Sub
      ' String fields go out unchanged; an empty string yields a line ending in '=', which
      ' ReadINI's two-part split turns back into an empty string.
      If Not WriteINILine(srOUT, strKey_StaticProjectionDate, StaticProjectionDate) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ProjectionExportCSVPath, ProjectionExportCSVPath) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ProjectionExportTSVPath, ProjectionExportTSVPath) Then Exit Sub


      If Not WriteINILine(srOUT, strKey_PlanExportCSVPath, PlanExportCSVPath) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PlanExportTSVPath, PlanExportTSVPath) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_SnowballExportCSVPath, SnowballExportCSVPath) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SnowballExportTSVPath, SnowballExportTSVPath) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_LastDateDataSetOpened, LastDateDataSetOpened) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowRowTotals, ShowRowTotals.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SpendingMoneyName, SpendingMoneyName) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalAllOnExit, SubtotalAllOnExit.ToString()) Then Exit Sub
      ' Enum fields are written as their integer value through CInt, matching the numeric text
      ' ReadINI converts back.
      If Not WriteINILine(srOUT, strKey_ShownPanel, CInt(ShownPanel).ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_OldInfoLastDeleteDate, OldInfoLastDeleteDate) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowAutoDeposit, ShowAutoDeposit.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowDepositReminder, ShowDepositReminder.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowAdjustReminder, ShowAdjustReminder.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LinkOption, CInt(LinkOption).ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_EmailOption, CInt(EmailOption).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_CrCReconHeight, CrCReconHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CrCReconLeft, CrCReconLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CrCReconTop, CrCReconTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CrCReconWidth, CrCReconWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CrCReconWindowState, CInt(CrCReconWindowState).ToString()) Then Exit Sub

      ' Same pattern for every form group: four integers, then the window state as a number, e.g.
      ' a maximized form writes "NtWWinSt=2".
      If Not WriteINILine(srOUT, strKey_chtNWHeight, chtNWHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtNWLeft, chtNWLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtNWTop, chtNWTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtNWWidth, chtNWWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtNWWindowState, CInt(chtNWWindowState).ToString()) Then Exit Sub
      ' The chart title is written as is; a title containing '=' still reads back whole because
      ' ReadINI splits only at the first '='.
      If Not WriteINILine(srOUT, strKey_chtNWChartTitle, chtNWChartTitle) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_chtSMHeight, chtSMHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtSMLeft, chtSMLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtSMTop, chtSMTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtSMWidth, chtSMWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_chtSMWindowState, CInt(chtSMWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_CICushBalHeight, CICushBalHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CICushBalLeft, CICushBalLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CICushBalTop, CICushBalTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CICushBalWidth, CICushBalWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CICushBalWindowState, CInt(CICushBalWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_ChIvOHeight, ChIvOHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIvOLeft, ChIvOLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIvOTop, ChIvOTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIvOWidth, ChIvOWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIvOWindowState, CInt(ChIvOWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_ChIncHeight, ChIncHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIncLeft, ChIncLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIncTop, ChIncTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIncWidth, ChIncWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChIncWindowState, CInt(ChIncWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_ChBLHeight, ChBLHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChBLLeft, ChBLLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChBLTop, ChBLTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChBLWidth, ChBLWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChBLWindowState, CInt(ChBLWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_MsgBoxHeight, MsgBoxHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MsgBoxLeft, MsgBoxLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MsgBoxTop, MsgBoxTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MsgBoxWidth, MsgBoxWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_MsgBoxWindowState, CInt(MsgBoxWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_PDFHeight, PDFHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PDFLeft, PDFLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PDFTop, PDFTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PDFWidth, PDFWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PDFWindowState, CInt(PDFWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_ChOGoHeight, ChOGoHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChOGoLeft, ChOGoLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChOGoTop, ChOGoTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChOGoWidth, ChOGoWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ChOGoWindowState, CInt(ChOGoWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_SnoSchdHeight, SnoSchdHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SnoSchdLeft, SnoSchdLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SnoSchdTop, SnoSchdTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SnoSchdWidth, SnoSchdWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SnoSchdWindowState, CInt(SnoSchdWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_RefCalHeight, RefCalHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_RefCalLeft, RefCalLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_RefCalTop, RefCalTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_RefCalWidth, RefCalWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_RefCalWindowState, CInt(RefCalWindowState).ToString()) Then Exit Sub

      ' Short values are written as plain digits, e.g. the default 2 columns becomes "CalWidth=2".
      If Not WriteINILine(srOUT, strKey_CalendarColumns, CalendarColumns.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CalendarRows, CalendarRows.ToString()) Then Exit Sub

      ' Convert.ToInt32 on the DayOfWeek gives its number, Sunday 0 to Saturday 6.
      If Not WriteINILine(srOUT, strKey_FirstColumn, Convert.ToInt32(FirstColumn).ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowTodaysDate, ShowTodaysDate.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowWeekNbrs, ShowWeekNbrs.ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_DescriptionColWidth, DescriptionColWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ProjectionMonths, ProjectionMonths.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowGroups, ShowGroups.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowZeros, ShowZeros.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowGridlines, ShowGridlines.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_ShowPaymentCategories, ShowPaymentCategories.ToString()) Then Exit Sub
      ' Uses the current culture's decimal separator, the same culture Convert.ToDecimal uses when
      ' ReadINI parses it back.
      If Not WriteINILine(srOUT, strKey_ColumnAdjustment, ColumnAdjustment.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalIncome, SubtotalIncome.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalBills, SubtotalBills.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalCreditCards, SubtotalCreditCards.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalSpecialFocus, SubtotalSpecialFocus.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_SubtotalSavings, SubtotalSavings.ToString()) Then Exit Sub

      ' These two forms store only positions, so no height, width or state lines are written for
      ' them.
      If Not WriteINILine(srOUT, strKey_CCTransLeft, CCTransLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCTransTop, CCTransTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCCrdInfLeft, CCCrdInfLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCCrdInfTop, CCCrdInfTop.ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_PayBillsHeight, PayBillsHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PayBillsLeft, PayBillsLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PayBillsTop, PayBillsTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PayBillsWidth, PayBillsWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PayBillsWindowState, CInt(PayBillsWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_PBHistHeight, PBHistHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PBHistLeft, PBHistLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PBHistTop, PBHistTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PBHistWidth, PBHistWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PBHistWindowState, CInt(PBHistWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_BalChkHeight, BalChkHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_BalChkLeft, BalChkLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_BalChkTop, BalChkTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_BalChkWidth, BalChkWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_BalChkWindowState, CInt(BalChkWindowState).ToString()) Then Exit Sub


      If Not WriteINILine(srOUT, strKey_LedgersHeight, LedgersHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LedgersLeft, LedgersLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LedgersTop, LedgersTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LedgersWidth, LedgersWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LedgersWindowState, CInt(LedgersWindowState).ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_CCActHeight, CCActHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCActLeft, CCActLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCActTop, CCActTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCActWidth, CCActWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_CCActWindowState, CInt(CCActWindowState).ToString()) Then Exit Sub

      ' Print settings: two integers and one Boolean, read back through IntValue and BoolValue
      ' respectively.
      If Not WriteINILine(srOUT, strKey_PrintFontSize, PrintFontSize.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PrintColumnSpacing, PrintColumnSpacing.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_PrintCenterHeading, PrintCenterHeading.ToString()) Then Exit Sub

      If Not WriteINILine(srOUT, strKey_LnAmortHeight, LnAmortHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LnAmortLeft, LnAmortLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LnAmortTop, LnAmortTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LnAmortWidth, LnAmortWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_LnAmortWindowState, CInt(LnAmortWindowState).ToString()) Then Exit Sub

      ' Last group written; any setting added to the structure also needs its own line in this
      ' sequence, or WriteINI drops it from the file and ReadINI supplies the default.
      If Not WriteINILine(srOUT, strKey_HistPymtHeight, HistPymtHeight.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HistPymtLeft, HistPymtLeft.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HistPymtTop, HistPymtTop.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HistPymtWidth, HistPymtWidth.ToString()) Then Exit Sub
      If Not WriteINILine(srOUT, strKey_HistPymtWindowState, CInt(HistPymtWindowState).ToString()) Then Exit Sub

      ' The last step of INI-WRITING... Write finally INI-FIle
      srOUT.Close()

   End Sub

   ''' <summary>
   ''' Writes one "key=value" line with WriteLine and reports success. Any exception from the
   ''' writer, such as an I/O error, is caught and turned into False so that WriteINI can stop.
   ''' </summary>
   Private Function WriteINILine(ByVal SR As System.IO.StreamWriter,
                        ByVal INI_Key As String,
                        ByVal INI_Value As String) As Boolean
      'WriteINILine ( write Information to INI-File )==================================================
      Try
         ' Key, separator and value are concatenated with no spaces, which ReadINI relies on: it
         ' compares the text before the first '=' exactly against the key constants.
         SR.WriteLine(INI_Key & strEQ & INI_Value)
         WriteINILine = True
      Catch exc As Exception
         ' The exception itself is discarded; the caller learns only that this line failed.
         WriteINILine = False
      End Try

   End Function

   ''' <summary>
   ''' Runs in three steps: every field gets its default, the file is created from those defaults by
   ''' WriteINI if it does not exist, then each file line overrides the field whose key it names.
   ''' Because defaults come first, keys missing from the file keep them, and a newly created file
   ''' holds exactly the defaults just assigned. Before this runs, the fields hold zero, False or
   ''' Nothing.
   ''' </summary>
   Public Sub ReadINI()
      'ReadINI ( Reading previously stored setting from the INI-FIle and store in Class Object )==================================

      ' Set values in case that we do not yet have an INI-file. 
      MeHeight = -1
      ' -1 is the value each of these geometry fields keeps when the file has no line for its key.
      MeLeft = -1
      MeTop = -1
      MeWidth = -1
      MeWindowstate = FormWindowState.Normal


      ' Set Highlight setting
      ' default = Highlighted
      HiliteOutgoNumbersOnly = True

      ' Set coloring if projection columns
      ' default = NOT colored
      ColorProjectionColumns = False


      ' ShowBackupNagScreen
      ' default = Show
      ShowBackupNagScreen = True

      ' HideSMWhenNoSetAsideScheduled
      ' default = True
      HideSMWhenNoSetAsideScheduled = True

      'HideBillsWhenNoPaymentDue
      'default = false
      HideBillsWhenNoPaymentDue = False

      'HideCCWhenNoPaymentDue
      'default = false
      HideCCWhenNoPaymentDue = False

      ' StartAtBottom
      ' default = False
      StartAtBottom = False


      'We Default to no static projection.
      StaticProjection = False
      ' StaticProjectionDate defaults to empty, so a new file contains the bare line "StPjDate=".
      StaticProjectionDate = String.Empty

      'default to nothing, means use the windows default path
      ProjectionExportCSVPath = String.Empty
      ' Each path is written as a bare key line while empty and restored verbatim, '=' included,
      ' when set.
      ProjectionExportTSVPath = String.Empty
      PlanExportCSVPath = String.Empty
      PlanExportTSVPath = String.Empty
      SnowballExportCSVPath = String.Empty
      SnowballExportTSVPath = String.Empty

      'no last date entered by default
      LastDateDataSetOpened = String.Empty

      ' Show or hide SubTotals
      ' default = hide
      ShowRowTotals = False

      ' Name of the sum of Checking + My Cash
      ' default = nothing
      SpendingMoneyName = String.Empty

      ' Subtotal all ledgers on exit
      SubtotalAllOnExit = False


      ' Set "shown" Panel to show next time And for hatPanels(ShownPanel) = 0 
      '(default = projection)
      ShownPanel = M_Enums.ShownMainPanel.Projection

      ' Save the last oldinfodeletion date
      OldInfoLastDeleteDate = String.Empty

      ' ShowAutoDeposit
      ShowAutoDeposit = True

      ' ShowDepositReminder
      ShowDepositReminder = True

      'ShowAdjustReminder
      ShowAdjustReminder = True

      ' Name Of Link-Pfad
      LinkOption = M_Enums.LinksChoice.AskMe

      ' Name Of App to start if email od Web-Link will be opened
      EmailOption = M_Enums.EmailChoice.AskMe

      ' CrCRecon ========================================================================================
      'Future Load of values of Points, Width and Height and WindowState
      CrCReconHeight = -1
      ' Same -1 placeholders as the main form; the window state for this group is assigned further
      ' down among the chart lines.
      CrCReconLeft = -1
      CrCReconTop = -1
      CrCReconWidth = -1

      ' chartNW ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      chtNWHeight = -1
      ' Each group in this section gets -1 for its four geometry values; the placement of the
      ' state assignments varies, but each is set once before the file is read.
      chtNWLeft = -1
      chtNWTop = -1
      chtNWWidth = -1

      ' The chart title defaults to empty; CrCReconWindowState is assigned here, away from its
      ' group, and still receives its default before any line is read.
      chtNWChartTitle = String.Empty
      CrCReconWindowState = FormWindowState.Normal

      ' chartSM ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      chtSMHeight = -1
      chtSMLeft = -1
      chtSMTop = -1
      chtSMWidth = -1
      ' chtNWWindowState is assigned here among the chtSM lines; as with the previous group, only
      ' assignment before the read loop matters.
      chtNWWindowState = FormWindowState.Normal

      chtSMWindowState = FormWindowState.Normal

      ' ciCushBal ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      CICushBalHeight = -1
      ' -1 placeholder, as for every form geometry field in this method.
      CICushBalLeft = -1
      CICushBalTop = -1
      CICushBalWidth = -1
      CICushBalWindowState = FormWindowState.Normal

      ' ChIvO ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      ChIvOHeight = -1
      ChIvOLeft = -1
      ChIvOTop = -1
      ChIvOWidth = -1
      ChIvOWindowState = FormWindowState.Normal

      ' ChInc ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      ChIncHeight = -1
      ChIncLeft = -1
      ChIncTop = -1
      ChIncWidth = -1
      ChIncWindowState = FormWindowState.Normal

      ' ChBL ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      ChBLHeight = -1
      ChBLLeft = -1
      ChBLTop = -1
      ChBLWidth = -1
      ChBLWindowState = FormWindowState.Normal

      ' MsgBox ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      MsgBoxHeight = -1
      MsgBoxLeft = -1
      MsgBoxTop = -1
      MsgBoxWidth = -1
      MsgBoxWindowState = FormWindowState.Normal

      ' PDF ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      PDFHeight = -1
      PDFLeft = -1
      PDFTop = -1
      PDFWidth = -1
      PDFWindowState = FormWindowState.Normal

      ' ChOGo ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      ChOGoHeight = -1
      ChOGoLeft = -1
      ChOGoTop = -1
      ChOGoWidth = -1
      ChOGoWindowState = FormWindowState.Normal

      ' SnoSchd ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      SnoSchdHeight = -1
      ' -1 placeholder, as for every form geometry field in this method.
      SnoSchdLeft = -1
      SnoSchdTop = -1
      SnoSchdWidth = -1
      SnoSchdWindowState = FormWindowState.Normal

      ' RefCal ========================================================================================
      'Future Load of values of Points, Width And Height And WindowState
      RefCalHeight = -1
      RefCalLeft = -1
      RefCalTop = -1
      RefCalWidth = -1
      RefCalWindowState = FormWindowState.Normal

      'Default to calendar being 2 columns wide
      CalendarColumns = 2
      'Default to calendar being 2 rows by default
      CalendarRows = 2
      'Default to Saturday as the first column of the calendar
      FirstColumn = DayOfWeek.Saturday

      'default show todays date on calendar 
      ShowTodaysDate = True

      'default show Week of the year nbr on calendar 
      ShowWeekNbrs = True

      ' ceCurrentPayment =====================================================================================================
      ' Description column width
      DescriptionColWidth = 150

      ' cePymtPlan =========================================================================================================
      ' Number of Months to Compute
      ProjectionMonths = 6

      ' default to not show Group title on print
      ShowGroups = False

      ' default to not show zeros
      ShowZeros = False

      ' default to not show gridlines
      ShowGridlines = False

      ' default to show payment categories
      ShowPaymentCategories = True

      'default to no column adjustment
      ColumnAdjustment = 0

      'default to no subtotal on income
      SubtotalIncome = False

      'default to no subtotal on bills
      SubtotalBills = False

      'default to no subtotal on credit cards
      SubtotalCreditCards = False

      'default to no subtotal on special focus
      SubtotalSpecialFocus = False

      'default to no subtotal on savings
      SubtotalSavings = False

      ' m_CCTransLeft=====================================================================================================
      'CCTransLeft
      CCTransLeft = -1
      ' The two position-only forms get -1 for left and top; the PayBills group that follows uses
      ' the full five-field pattern.
      CCTransTop = -1
      CCCrdInfLeft = -1
      CCCrdInfTop = -1
      PayBillsHeight = -1
      PayBillsLeft = -1
      PayBillsTop = -1
      PayBillsWidth = -1
      PayBillsWindowState = FormWindowState.Normal

      PBHistHeight = -1
      PBHistLeft = -1
      PBHistTop = -1
      PBHistWidth = -1
      PBHistWindowState = FormWindowState.Normal

      BalChkHeight = -1
      BalChkLeft = -1
      BalChkTop = -1
      BalChkWidth = -1
      BalChkWindowState = FormWindowState.Normal

      LedgersHeight = -1
      LedgersLeft = -1
      LedgersTop = -1
      LedgersWidth = -1
      LedgersWindowState = FormWindowState.Normal

      CCActHeight = -1
      CCActLeft = -1
      CCActTop = -1
      CCActWidth = -1
      CCActWindowState = FormWindowState.Normal

      'default to Font Size 11.
      PrintFontSize = 11

      'default to Columns of 2 spaces apart.
      PrintColumnSpacing = 2

      'default to center align the reports headings.
      PrintCenterHeading = True

      ' Last defaults before the file check; every field that WriteINI writes has its default set
      ' by this point, so a newly created file never contains the zeros or Nothing that fields
      ' hold before this method runs.
      LnAmortHeight = -1
      LnAmortLeft = -1
      LnAmortTop = -1
      LnAmortWidth = -1
      LnAmortWindowState = FormWindowState.Normal
      HistPymtHeight = -1
      HistPymtLeft = -1
      HistPymtTop = -1
      HistPymtWidth = -1
      HistPymtWindowState = FormWindowState.Normal

      ' If no INI-File stored before then write one
      If IO.File.Exists(M_Members.gtApp_INI_Path) = False Then WriteINI()

      'Open The file To read from.
      Dim srReader As System.IO.StreamReader = System.IO.File.OpenText(M_Members.gtApp_INI_Path)

      ' Finally closes the reader even when a conversion throws. The exception still leaves
      ' ReadINI, so fields from lines already processed keep the file's values and the rest keep
      ' their defaults.
      Try
      ' Peek returns -1 only at the end of the stream, so every line, blank ones included, passes
      ' through the split and the Select.
      While (srReader.Peek() <> -1)

         ' A limit of 2 cuts at the first '=' only, e.g. "ExCSVPth=C:\a=b" gives items(0)
         ' "ExCSVPth" and items(1) "C:\a=b". A line with no '=' gives one element, so each line
         ' with a known key needs an '=' before items(1) is used. Keys are not trimmed, so
         ' "MeHeight =600" matches nothing.
         Dim items() As String = srReader.ReadLine.Split(strEQ.ToCharArray(), 2)

         ' EQ-Char = separator = " = "
         ' item(0) = Key-Name
         ' item(1) = Key-Value

         Select Case items(0)
               'localsetting
            Case strKey_MeHeight
               ' e.g. "MeHeight=600" sets MeHeight to 600; empty or non-numeric text makes
               ' Convert.ToInt32 throw FormatException, which ends the read.
               MeHeight = IntValue(items(1))

            Case strKey_MeLeft
               MeLeft = IntValue(items(1))

            Case strKey_MeTop
               MeTop = IntValue(items(1))

            Case strKey_MeWidth
               MeWidth = IntValue(items(1))

            Case strKey_MeWindowstate
               ' IntValue returns an Integer that is converted implicitly to FormWindowState; a
               ' number that names no member is still accepted, since enum conversion does not
               ' check the range.
               MeWindowstate = IntValue(items(1))

            Case strKey_HiliteOutgoNumbersOnly
               ' Convert.ToBoolean accepts "True" or "False" in any letter case with surrounding
               ' white space; other text, such as "1" or "yes", throws FormatException.
               HiliteOutgoNumbersOnly = BoolValue(items(1))

            Case strKey_ColorProjectionColumns
               ColorProjectionColumns = BoolValue(items(1))

            Case strKey_ShowBackupNagScreen
               ShowBackupNagScreen = BoolValue(items(1))

            Case strKey_HideSMWhenNoSetAsideScheduled
               HideSMWhenNoSetAsideScheduled = BoolValue(items(1))

            Case strKey_HideBillsWhenNoPaymentDue
               HideBillsWhenNoPaymentDue = BoolValue(items(1))

            Case strKey_HideCCWhenNoPaymentDue
               HideCCWhenNoPaymentDue = BoolValue(items(1))

            Case strKey_StartAtBottom
               StartAtBottom = BoolValue(items(1))

            Case strKey_StaticProjection
               StaticProjection = BoolValue(items(1))

            Case strKey_StaticProjectionDate
               ' Text fields take everything after the first '=' verbatim, with nothing trimmed or
               ' parsed.
               StaticProjectionDate = items(1)

            Case strKey_ProjectionExportCSVPath
               ProjectionExportCSVPath = items(1)

            Case strKey_ProjectionExportTSVPath
               ProjectionExportTSVPath = items(1)

            Case strKey_PlanExportCSVPath
               PlanExportCSVPath = items(1)

            Case strKey_PlanExportTSVPath
               PlanExportTSVPath = items(1)

            Case strKey_SnowballExportCSVPath
               SnowballExportCSVPath = items(1)

            Case strKey_SnowballExportTSVPath
               SnowballExportTSVPath = items(1)

            Case strKey_LastDateDataSetOpened
               LastDateDataSetOpened = items(1)

            Case strKey_ShowRowTotals
               ShowRowTotals = BoolValue(items(1))

            Case strKey_SpendingMoneyName
               SpendingMoneyName = items(1)

            Case strKey_SubtotalAllOnExit
               SubtotalAllOnExit = BoolValue(items(1))

            Case strKey_ShownPanel
               ' The value text is assigned straight to the enum; Visual Basic converts numeric
               ' text such as "0" to the member with that number, and non-numeric text raises an
               ' exception instead.
               ShownPanel = items(1)

            Case strKey_OldInfoLastDeleteDate
               OldInfoLastDeleteDate = items(1)

            Case strKey_ShowAutoDeposit
               ShowAutoDeposit = BoolValue(items(1))

            Case strKey_ShowDepositReminder
               ShowDepositReminder = BoolValue(items(1))

            Case strKey_ShowAdjustReminder
               ShowAdjustReminder = BoolValue(items(1))

            Case strKey_LinkOption
               ' Same direct text-to-enum conversion as ShownPanel; the file must hold the number
               ' WriteINI wrote through CInt.
               LinkOption = items(1)

            Case strKey_EmailOption
               EmailOption = items(1)

            Case strKey_CrCReconHeight
               ' Convert.ToInt32 is called directly here, which gives the same result as IntValue;
               ' the form geometry groups all use this form.
               CrCReconHeight = Convert.ToInt32(items(1))

            Case strKey_CrCReconLeft
               CrCReconLeft = Convert.ToInt32(items(1))

            Case strKey_CrCReconTop
               CrCReconTop = Convert.ToInt32(items(1))

            Case strKey_CrCReconWidth
               CrCReconWidth = Convert.ToInt32(items(1))

            Case strKey_CrCReconWindowState
               ' Window state text is converted implicitly to the enum, e.g. "2" becomes
               ' Maximized; text that is not a number raises an exception.
               CrCReconWindowState = items(1)

            Case strKey_chtNWHeight
               chtNWHeight = Convert.ToInt32(items(1))

            Case strKey_chtNWLeft
               chtNWLeft = Convert.ToInt32(items(1))

            Case strKey_chtNWTop
               chtNWTop = Convert.ToInt32(items(1))

            Case strKey_chtNWWidth
               chtNWWidth = Convert.ToInt32(items(1))

            Case strKey_chtNWWindowState
               chtNWWindowState = items(1)

            Case strKey_chtNWChartTitle
               ' The chart title is taken verbatim, including any '=' it contains.
               chtNWChartTitle = items(1)

            Case strKey_chtSMHeight
               chtSMHeight = Convert.ToInt32(items(1))

            Case strKey_chtSMLeft
               chtSMLeft = Convert.ToInt32(items(1))

            Case strKey_chtSMTop
               chtSMTop = Convert.ToInt32(items(1))

            Case strKey_chtSMWidth
               chtSMWidth = Convert.ToInt32(items(1))

            Case strKey_chtSMWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               chtSMWindowState = items(1)

            Case strKey_CICushBalHeight
               CICushBalHeight = Convert.ToInt32(items(1))

            Case strKey_CICushBalLeft
               CICushBalLeft = Convert.ToInt32(items(1))

            Case strKey_CICushBalTop
               CICushBalTop = Convert.ToInt32(items(1))

            Case strKey_CICushBalWidth
               CICushBalWidth = Convert.ToInt32(items(1))

            Case strKey_CICushBalWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               CICushBalWindowState = items(1)

            Case strKey_ChIvOHeight
               ChIvOHeight = Convert.ToInt32(items(1))

            Case strKey_ChIvOLeft
               ChIvOLeft = Convert.ToInt32(items(1))

            Case strKey_ChIvOTop
               ChIvOTop = Convert.ToInt32(items(1))

            Case strKey_ChIvOWidth
               ChIvOWidth = Convert.ToInt32(items(1))

            Case strKey_ChIvOWindowState
               ChIvOWindowState = items(1)

            Case strKey_ChIncHeight
               ChIncHeight = Convert.ToInt32(items(1))

            Case strKey_ChIncLeft
               ChIncLeft = Convert.ToInt32(items(1))

            Case strKey_ChIncTop
               ChIncTop = Convert.ToInt32(items(1))

            Case strKey_ChIncWidth
               ChIncWidth = Convert.ToInt32(items(1))

            Case strKey_ChIncWindowState
               ChIncWindowState = items(1)

            Case strKey_ChBLHeight
               ChBLHeight = Convert.ToInt32(items(1))

            Case strKey_ChBLLeft
               ChBLLeft = Convert.ToInt32(items(1))

            Case strKey_ChBLTop
               ChBLTop = Convert.ToInt32(items(1))

            Case strKey_ChBLWidth
               ChBLWidth = Convert.ToInt32(items(1))

            Case strKey_ChBLWindowState
               ChBLWindowState = items(1)

            Case strKey_MsgBoxHeight
               MsgBoxHeight = Convert.ToInt32(items(1))

            Case strKey_MsgBoxLeft
               MsgBoxLeft = Convert.ToInt32(items(1))

            Case strKey_MsgBoxTop
               MsgBoxTop = Convert.ToInt32(items(1))

            Case strKey_MsgBoxWidth
               MsgBoxWidth = Convert.ToInt32(items(1))

            Case strKey_MsgBoxWindowState
               MsgBoxWindowState = items(1)

            Case strKey_PDFHeight
               PDFHeight = Convert.ToInt32(items(1))

            Case strKey_PDFLeft
               PDFLeft = Convert.ToInt32(items(1))

            Case strKey_PDFTop
               PDFTop = Convert.ToInt32(items(1))

            Case strKey_PDFWidth
               PDFWidth = Convert.ToInt32(items(1))

            Case strKey_PDFWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               PDFWindowState = items(1)

            Case strKey_ChOGoHeight
               ChOGoHeight = Convert.ToInt32(items(1))

            Case strKey_ChOGoLeft
               ChOGoLeft = Convert.ToInt32(items(1))

            Case strKey_ChOGoTop
               ChOGoTop = Convert.ToInt32(items(1))

            Case strKey_ChOGoWidth
               ChOGoWidth = Convert.ToInt32(items(1))

            Case strKey_ChOGoWindowState
               ChOGoWindowState = items(1)

            Case strKey_SnoSchdHeight
               SnoSchdHeight = Convert.ToInt32(items(1))

            Case strKey_SnoSchdLeft
               SnoSchdLeft = Convert.ToInt32(items(1))

            Case strKey_SnoSchdTop
               SnoSchdTop = Convert.ToInt32(items(1))

            Case strKey_SnoSchdWidth
               SnoSchdWidth = Convert.ToInt32(items(1))

            Case strKey_SnoSchdWindowState
               SnoSchdWindowState = items(1)

            Case strKey_RefCalHeight
               RefCalHeight = Convert.ToInt32(items(1))

            Case strKey_RefCalLeft
               RefCalLeft = Convert.ToInt32(items(1))

            Case strKey_RefCalTop
               RefCalTop = Convert.ToInt32(items(1))

            Case strKey_RefCalWidth
               RefCalWidth = Convert.ToInt32(items(1))

            Case strKey_RefCalWindowState
               RefCalWindowState = items(1)

            Case strKey_CalendarColumns
               ' Convert.ToInt16 fits the Short field; text beyond the Short range throws
               ' OverflowException rather than being truncated.
               CalendarColumns = Convert.ToInt16(items(1))

            Case strKey_CalendarRows
               CalendarRows = Convert.ToInt16(items(1))

            Case strKey_FirstColumn
               ' Convert.ToInt32 then implicit conversion to DayOfWeek, e.g. "6" becomes Saturday;
               ' a number outside 0 to 6 is stored without complaint.
               FirstColumn = Convert.ToInt32(items(1))

            Case strKey_ShowTodaysDate
               ' Convert.ToBoolean is called directly here, which gives the same result as
               ' BoolValue.
               ShowTodaysDate = Convert.ToBoolean(items(1))

            Case strKey_ShowWeekNbrs
               ShowWeekNbrs = Convert.ToBoolean(items(1))

            Case strKey_DescriptionColWidth
               DescriptionColWidth = IntValue(items(1))

            Case strKey_ProjectionMonths
               ProjectionMonths = IntValue(items(1))

            Case strKey_ShowGroups
               ShowGroups = BoolValue(items(1))

            Case strKey_ShowZeros
               ShowZeros = BoolValue(items(1))

            Case strKey_ShowGridlines
               ShowGridlines = BoolValue(items(1))

            Case strKey_ShowPaymentCategories
               ShowPaymentCategories = BoolValue(items(1))

            Case strKey_ColumnAdjustment
               ' DecValue parses with the current culture, the same culture WriteINI used to
               ' format the value.
               ColumnAdjustment = DecValue(items(1))

            Case strKey_SubtotalIncome
               SubtotalIncome = BoolValue(items(1))

            Case strKey_SubtotalBills
               SubtotalBills = BoolValue(items(1))

            Case strKey_SubtotalCreditCards
               SubtotalCreditCards = BoolValue(items(1))

            Case strKey_SubtotalSpecialFocus
               SubtotalSpecialFocus = BoolValue(items(1))

            Case strKey_SubtotalSavings
               SubtotalSavings = BoolValue(items(1))

            Case strKey_CCTransLeft
               ' Position-only form: only left and top have cases, matching the four lines
               ' WriteINI writes for these two forms.
               CCTransLeft = Convert.ToInt32(items(1))

            Case strKey_CCTransTop
               CCTransTop = Convert.ToInt32(items(1))

            Case strKey_CCCrdInfLeft
               CCCrdInfLeft = Convert.ToInt32(items(1))

            Case strKey_CCCrdInfTop
               CCCrdInfTop = Convert.ToInt32(items(1))

            Case strKey_PayBillsHeight
               PayBillsHeight = Convert.ToInt32(items(1))

            Case strKey_PayBillsLeft
               PayBillsLeft = Convert.ToInt32(items(1))

            Case strKey_PayBillsTop
               PayBillsTop = Convert.ToInt32(items(1))

            Case strKey_PayBillsWidth
               PayBillsWidth = Convert.ToInt32(items(1))

            Case strKey_PayBillsWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               PayBillsWindowState = items(1)

            Case strKey_PBHistHeight
               PBHistHeight = Convert.ToInt32(items(1))

            Case strKey_PBHistLeft
               PBHistLeft = Convert.ToInt32(items(1))

            Case strKey_PBHistTop
               PBHistTop = Convert.ToInt32(items(1))

            Case strKey_PBHistWidth
               PBHistWidth = Convert.ToInt32(items(1))

            Case strKey_PBHistWindowState
               PBHistWindowState = items(1)

            Case strKey_BalChkHeight
               BalChkHeight = Convert.ToInt32(items(1))

            Case strKey_BalChkLeft
               BalChkLeft = Convert.ToInt32(items(1))

            Case strKey_BalChkTop
               BalChkTop = Convert.ToInt32(items(1))

            Case strKey_BalChkWidth
               BalChkWidth = Convert.ToInt32(items(1))

            Case strKey_BalChkWindowState
               BalChkWindowState = items(1)

            Case strKey_LedgersHeight
               LedgersHeight = Convert.ToInt32(items(1))

            Case strKey_LedgersLeft
               LedgersLeft = Convert.ToInt32(items(1))

            Case strKey_LedgersTop
               LedgersTop = Convert.ToInt32(items(1))

            Case strKey_LedgersWidth
               LedgersWidth = Convert.ToInt32(items(1))

            Case strKey_LedgersWindowState
               LedgersWindowState = items(1)

            Case strKey_CCActHeight
               CCActHeight = Convert.ToInt32(items(1))

            Case strKey_CCActLeft
               CCActLeft = Convert.ToInt32(items(1))

            Case strKey_CCActTop
               CCActTop = Convert.ToInt32(items(1))

            Case strKey_CCActWidth
               CCActWidth = Convert.ToInt32(items(1))

            Case strKey_CCActWindowState
               CCActWindowState = items(1)

            Case strKey_PrintFontSize
               ' IntValue has no range check, so a zero or negative font size or spacing is loaded
               ' as written.
               PrintFontSize = IntValue(items(1))

            Case strKey_PrintColumnSpacing
               PrintColumnSpacing = IntValue(items(1))

            Case strKey_PrintCenterHeading
               PrintCenterHeading = BoolValue(items(1))

            Case strKey_LnAmortHeight
               LnAmortHeight = Convert.ToInt32(items(1))

            Case strKey_LnAmortLeft
               LnAmortLeft = Convert.ToInt32(items(1))

            Case strKey_LnAmortTop
               LnAmortTop = Convert.ToInt32(items(1))

            Case strKey_LnAmortWidth
               LnAmortWidth = Convert.ToInt32(items(1))

            Case strKey_LnAmortWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               LnAmortWindowState = items(1)

            Case strKey_HistPymtHeight
               HistPymtHeight = Convert.ToInt32(items(1))

            Case strKey_HistPymtLeft
               HistPymtLeft = Convert.ToInt32(items(1))

            Case strKey_HistPymtTop
               HistPymtTop = Convert.ToInt32(items(1))

            Case strKey_HistPymtWidth
               HistPymtWidth = Convert.ToInt32(items(1))

            Case strKey_HistPymtWindowState
               ' Same implicit text-to-enum conversion as the other window states.
               HistPymtWindowState = items(1)

            ' Keys that are no longer defined, blank lines and lines without '=' land here and are
            ' ignored. Lines with such keys disappear on the next WriteINI, because it writes only
            ' the known keys. When a key appears twice, the later line wins, since each match
            ' overwrites the field.
            Case Else
         End Select
      End While

      Finally
      ' Close the stream
      srReader.Close()
      End Try

   End Sub

   '************************************************
   'Here come Functions to convert the datatype from
   'STRING to the needed data type
   '************************************************

   Private Function BoolValue(ByRef ini As String) As Boolean
      ' Convert.ToBoolean on a string accepts only "True" or "False", ignoring letter case and
      ' surrounding white space, and throws FormatException otherwise. The parameter is ByRef but
      ' never assigned, so the caller's array element stays as it was.
      Return (Convert.ToBoolean(ini))
   End Function

   Private Function DecValue(ByRef ini As String) As Decimal
      ' Parses with the current culture's number format, so "1.5" reads as one and a half only
      ' where '.' is the decimal separator. Empty or non-numeric text throws FormatException.
      Return (Convert.ToDecimal(ini))
   End Function

   Private Function IntValue(ByRef ini As String) As Integer
      ' Throws FormatException for empty or non-numeric text, including fractions such as "1.5",
      ' and OverflowException beyond the Int32 range; leading and trailing white space is allowed.
      Return (Convert.ToInt32(ini))
   End Function
End Structure
