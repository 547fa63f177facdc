''' <summary>
''' Holds the program-wide settings, shared by every cash plan, as public fields and saves or
''' restores them all in one key=value file (IncComp_DS_Key.txt at gtApp_DS_Key_Path). It works
''' like S_Local_INI, which holds the settings of one cash plan.
''' </summary>
Public Structure S_Global_INI

   Private Const strEQ As String = "="

   Public CurrentDataSetKey As String
   Public FirstTimeAppHasBeenRun As Boolean
   Public ShowSplashScreen As Boolean
   Public ShowHelpAtStartup As Boolean
   Public ShowOpenDataSetAtStartup As Boolean
   Public AutoCheckForUpdates As Boolean
   Public HideFavoriteContacts As Boolean
   Public ShowPasswords As Boolean
   Public LastRunDate As Date
   Public LastCheckForUpdate As Date

   Public DSetHeight As Integer
   Public DSetLeft As Integer
   Public DSetTop As Integer
   Public DSetWidth As Integer
   Public DSetWindowState As FormWindowState

   Private Const strKey_CurrentDataSetKey As String = "CurDSKey"
   Private Const strKey_FirstTimeAppHasBeenRun As String = "FirstRun"
   Private Const strKey_ShowSplashScreen As String = "ShSplash"
   Private Const strKey_ShowHelpAtStartup As String = "ShHelpSt"
   Private Const strKey_ShowOpenDataSetAtStartup As String = "ShOpenDS"
   Private Const strKey_AutoCheckForUpdates As String = "AutoUpdt"
   Private Const strKey_HideFavoriteContacts As String = "HideFavC"
   Private Const strKey_ShowPasswords As String = "ShPasswd"
   Private Const strKey_LastRunDate As String = "LastRunD"
   Private Const strKey_LastCheckForUpdate As String = "LastUpdt"
   Private Const strKey_DSetHeight As String = "DSetHght"
   Private Const strKey_DSetLeft As String = "DSetLeft"
   Private Const strKey_DSetTop As String = "DSetTop"
   Private Const strKey_DSetWidth As String = "DSetWdth"
   Private Const strKey_DSetWindowState As String = "DSetWSte"

   ''' <summary>
   ''' Writes one key=value line per field, in the fixed order below. File.CreateText replaces any
   ''' old content, so a key the file held but this list lacks is lost. ReadDSKey calls this on the
   ''' first run, before the file exists.
   ''' </summary>
   Public Sub WriteDSKey()
      Dim srOUT As System.IO.StreamWriter = System.IO.File.CreateText(M_Members.gtApp_DS_Key_Path)

      srOUT.WriteLine(strKey_CurrentDataSetKey & strEQ & CurrentDataSetKey)
      ' Booleans are written through Boolean.ToString as "True" or "False", which
      ' Convert.ToBoolean in ReadDSKey reads back.
      srOUT.WriteLine(strKey_FirstTimeAppHasBeenRun & strEQ & FirstTimeAppHasBeenRun.ToString())
      srOUT.WriteLine(strKey_ShowSplashScreen & strEQ & ShowSplashScreen.ToString())
      srOUT.WriteLine(strKey_ShowHelpAtStartup & strEQ & ShowHelpAtStartup.ToString())
      srOUT.WriteLine(strKey_ShowOpenDataSetAtStartup & strEQ & ShowOpenDataSetAtStartup.ToString())
      srOUT.WriteLine(strKey_AutoCheckForUpdates & strEQ & AutoCheckForUpdates.ToString())
      srOUT.WriteLine(strKey_HideFavoriteContacts & strEQ & HideFavoriteContacts.ToString())
      srOUT.WriteLine(strKey_ShowPasswords & strEQ & ShowPasswords.ToString())
      ' Dates are written in the invariant round-trip form, so they read back in any culture.
      srOUT.WriteLine(strKey_LastRunDate & strEQ & LastRunDate.ToString("o"))
      srOUT.WriteLine(strKey_LastCheckForUpdate & strEQ & LastCheckForUpdate.ToString("o"))
      srOUT.WriteLine(strKey_DSetHeight & strEQ & DSetHeight.ToString())
      srOUT.WriteLine(strKey_DSetLeft & strEQ & DSetLeft.ToString())
      srOUT.WriteLine(strKey_DSetTop & strEQ & DSetTop.ToString())
      srOUT.WriteLine(strKey_DSetWidth & strEQ & DSetWidth.ToString())
      ' The window state is stored as its integer value, for example Maximized as 2, and ReadDSKey
      ' casts it back.
      srOUT.WriteLine(strKey_DSetWindowState & strEQ & CInt(DSetWindowState).ToString())

      srOUT.Close()
   End Sub

   ''' <summary>
   ''' Sets every default, writes them when there is no file yet (the first run), then overrides
   ''' each field from the file. Throws when the file can't be written or read.
   ''' </summary>
   Public Sub ReadDSKey()
      ' Defaults are set first so that any key missing from the file keeps its default. For
      ' example, a file holding only CurDSKey=3 gives the key "3", with every other field at the
      ' values below.
      CurrentDataSetKey = "1"
      FirstTimeAppHasBeenRun = True
      ShowSplashScreen = True
      ShowHelpAtStartup = True
      ShowOpenDataSetAtStartup = False
      AutoCheckForUpdates = True
      HideFavoriteContacts = False
      ShowPasswords = False
      LastRunDate = Date.MinValue
      LastCheckForUpdate = Date.MinValue
      ' A fresh file holds -1 in each window dimension until other values are saved.
      DSetHeight = -1
      DSetLeft = -1
      DSetTop = -1
      DSetWidth = -1
      DSetWindowState = FormWindowState.Normal

      ' On the first run the folder may not exist either, so it is created before the defaults are
      ' written. CreateDirectory raises no error when the folder already exists. After this step
      ' the file exists for the read below.
      If IO.File.Exists(M_Members.gtApp_DS_Key_Path) = False Then
         IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(M_Members.gtApp_DS_Key_Path))
         WriteDSKey()
      End If

      Dim srReader As System.IO.StreamReader = System.IO.File.OpenText(M_Members.gtApp_DS_Key_Path)

      ' Peek returns -1 at the end of the file, so each pass reads one line until none remain.
      While (srReader.Peek() <> -1)
         ' A split limit of 2 cuts only at the first "=", so a value may itself contain "=":
         ' "CurDSKey=a=b" gives "CurDSKey" and "a=b". A line without "=" gives a single item, so
         ' if its text is exactly a known key, reading items(1) throws IndexOutOfRangeException.
         Dim items() As String = srReader.ReadLine.Split(strEQ.ToCharArray(), 2)

         Select Case items(0)
            Case strKey_CurrentDataSetKey
               CurrentDataSetKey = items(1)
            Case strKey_FirstTimeAppHasBeenRun
               ' Convert.ToBoolean accepts only "True" or "False", in any case and with
               ' surrounding spaces trimmed. Any other text throws FormatException, which ends the
               ' read.
               FirstTimeAppHasBeenRun = Convert.ToBoolean(items(1))
            Case strKey_ShowSplashScreen
               ShowSplashScreen = Convert.ToBoolean(items(1))
            Case strKey_ShowHelpAtStartup
               ShowHelpAtStartup = Convert.ToBoolean(items(1))
            Case strKey_ShowOpenDataSetAtStartup
               ShowOpenDataSetAtStartup = Convert.ToBoolean(items(1))
            Case strKey_AutoCheckForUpdates
               AutoCheckForUpdates = Convert.ToBoolean(items(1))
            Case strKey_HideFavoriteContacts
               HideFavoriteContacts = Convert.ToBoolean(items(1))
            Case strKey_ShowPasswords
               ShowPasswords = Convert.ToBoolean(items(1))
            Case strKey_LastRunDate
               ' The date is parsed with the invariant culture and RoundtripKind to match the "o"
               ' form WriteDSKey writes, which keeps the date's Kind (local, UTC or unspecified).
               LastRunDate = Date.Parse(items(1), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind)
            Case strKey_LastCheckForUpdate
               LastCheckForUpdate = Date.Parse(items(1), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind)
            Case strKey_DSetHeight
               ' Convert.ToInt32 throws FormatException on text that is not a whole number.
               DSetHeight = Convert.ToInt32(items(1))
            Case strKey_DSetLeft
               DSetLeft = Convert.ToInt32(items(1))
            Case strKey_DSetTop
               DSetTop = Convert.ToInt32(items(1))
            Case strKey_DSetWidth
               DSetWidth = Convert.ToInt32(items(1))
            Case strKey_DSetWindowState
               ' The integer is cast as it stands, and the cast does not check it against the
               ' FormWindowState members.
               DSetWindowState = CType(Convert.ToInt32(items(1)), FormWindowState)
            ' Unknown keys fall through here and are skipped, so extra lines in the file are left
            ' unused.
            Case Else
         End Select
      End While

      srReader.Close()
   End Sub

End Structure
