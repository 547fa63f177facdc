' An options dialog that loads the global and local settings objects into check boxes, radio
' buttons and a numeric control, and writes them back when OK is clicked. OK saves the global
' values with WriteDSKey and the local values with WriteINI, then closes with DialogResult.OK.
' Escape closes with Cancel and saves nothing. The favourite-contacts flag is captured at load so
' the main window's favourites list is rebuilt only when that flag changed. Check boxes turn blue
' when checked and black when unchecked.
Imports System.Windows.Forms

Public Class F_Options

   ''' <summary>
   ''' HideFavoriteContacts as it stood when the form loaded, compared in btnOK_Click to decide
   ''' whether the favourites list must be repopulated.
   ''' </summary>
   Private mbOldHideFavsSetting As Boolean

   Private Sub F_Options_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.KeyCode
         Case Keys.Escape
            ' Suppressing the key press keeps the Escape from being passed on as a key press while
            ' the dialog closes with Cancel.
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
      End Select
   End Sub

   Private Sub F_Options_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
      With M_Members.GlobalINIValues
         chkAutoCheckForUpdates.Checked = .AutoCheckForUpdates
         chkShowSplashScreen.Checked = .ShowSplashScreen
         chkShowOpenBudget.Checked = .ShowOpenDataSetAtStartup
         ' The box shows the inverse of the stored flag, so HideFavoriteContacts = True leaves it
         ' unchecked; btnOK_Click applies the same inversion when saving.
         chkHideFavoriteContacts.Checked = Not .HideFavoriteContacts
         mbOldHideFavsSetting = .HideFavoriteContacts
      End With
      With M_Members.LocalINIValues
         chkShowAutoDeposits.Checked = .ShowAutoDeposit
         chkShowDepositReminder.Checked = .ShowDepositReminder
         chkShowBackupReminder.Checked = .ShowBackupNagScreen
         chkShowAdjustReminder.Checked = .ShowAdjustReminder
         ' There are only two row colour choices here, so a False flag always selects the None
         ' button.
         If .HiliteOutgoNumbersOnly Then
            rdoRowColor_Outgo.Checked = True
         Else
            rdoRowColor_None.Checked = True
         End If
         ' A LinkOption value matching none of these cases leaves the link buttons at their
         ' designer state; the same holds for EmailOption below.
         Select Case .LinkOption
            Case M_Enums.LinksChoice.AskMe : rdoBrowserLinks_AskMe.Checked = True
            Case M_Enums.LinksChoice.DefaultBrowser : rdoBrowserLinks_DefaultBrowser.Checked = True
            Case M_Enums.LinksChoice.CopyBrowser : rdoBrowserLinks_CopyLink.Checked = True
         End Select
         Select Case .EmailOption
            Case M_Enums.EmailChoice.AskMe : rdoEmailAddresses_AskMe.Checked = True
            Case M_Enums.EmailChoice.DefaultEmail : rdoEmailAddresses_DefaultEmail.Checked = True
            Case M_Enums.EmailChoice.CopyEmail : rdoEmailAddresses_CopyAddress.Checked = True
         End Select
         chkStartAtBottom.Checked = .StartAtBottom
         chkShowZeros.Checked = .ShowZeros
         chkGridlines.Checked = .ShowGridlines
         chkShowPaymentCategories.Checked = .ShowPaymentCategories
         chkSubtotalAllOnExit.Checked = .SubtotalAllOnExit
         chkHideSMWhenNoSetAsideScheduled.Checked = .HideSMWhenNoSetAsideScheduled
         chkHideBillsWhenNoPaymentDue.Checked = .HideBillsWhenNoPaymentDue
         chkHideCreditCardsWhenNoPaymentDue.Checked = .HideCCWhenNoPaymentDue
         ' NumericUpDown throws if the stored value lies outside its Minimum..Maximum range.
         nudColumnAdjustment.Value = .ColumnAdjustment
      End With
      ' The label is rebuilt on each load so it shows the current name of the spending money row.
      chkHideSMWhenNoSetAsideScheduled.Text = "Hide the " & M_Members.gtSpendingMoneyName & " row when no set asides are scheduled"
   End Sub

   Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

      With M_Members.GlobalINIValues
         .AutoCheckForUpdates = chkAutoCheckForUpdates.Checked
         .ShowSplashScreen = chkShowSplashScreen.Checked
         .ShowOpenDataSetAtStartup = chkShowOpenBudget.Checked
         .HideFavoriteContacts = Not chkHideFavoriteContacts.Checked
         ' The global values are written before the comparison, and PopulateFavContacts runs only
         ' when the flag differs from the value captured at load.
         .WriteDSKey()
         If .HideFavoriteContacts <> mbOldHideFavsSetting Then
            My.Forms.F_MDIMain.PopulateFavContacts()
         End If
      End With

      With M_Members.LocalINIValues
         .ShowAutoDeposit = chkShowAutoDeposits.Checked
         .ShowDepositReminder = chkShowDepositReminder.Checked
         .ShowBackupNagScreen = chkShowBackupReminder.Checked
         .ShowAdjustReminder = chkShowAdjustReminder.Checked
         ' Both colouring flags are cleared first, and only HiliteOutgoNumbersOnly can be set
         ' again. This means ColorProjectionColumns is always saved as False from this dialog.
         .HiliteOutgoNumbersOnly = False
         .ColorProjectionColumns = False
         If rdoRowColor_Outgo.Checked Then .HiliteOutgoNumbersOnly = True
         ' The final Else makes CopyBrowser the fallback whenever neither of the other link
         ' buttons is checked; e-mail follows the same pattern with CopyEmail.
         If rdoBrowserLinks_AskMe.Checked Then
            .LinkOption = M_Enums.LinksChoice.AskMe
         ElseIf rdoBrowserLinks_DefaultBrowser.Checked Then
            .LinkOption = M_Enums.LinksChoice.DefaultBrowser
         Else
            .LinkOption = M_Enums.LinksChoice.CopyBrowser
         End If
         If rdoEmailAddresses_AskMe.Checked Then
            .EmailOption = M_Enums.EmailChoice.AskMe
         ElseIf rdoEmailAddresses_DefaultEmail.Checked Then
            .EmailOption = M_Enums.EmailChoice.DefaultEmail
         Else
            .EmailOption = M_Enums.EmailChoice.CopyEmail
         End If
         .StartAtBottom = chkStartAtBottom.Checked
         .ShowZeros = chkShowZeros.Checked
         .ShowGridlines = chkGridlines.Checked
         .ShowPaymentCategories = chkShowPaymentCategories.Checked
         .SubtotalAllOnExit = chkSubtotalAllOnExit.Checked
         .HideSMWhenNoSetAsideScheduled = chkHideSMWhenNoSetAsideScheduled.Checked
         .HideBillsWhenNoPaymentDue = chkHideBillsWhenNoPaymentDue.Checked
         .HideCCWhenNoPaymentDue = chkHideCreditCardsWhenNoPaymentDue.Checked
         .ColumnAdjustment = nudColumnAdjustment.Value
         ' All local values are assigned before WriteINI, so a single write persists the full set.
         .WriteINI()
      End With

      DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()

   End Sub

   ''' <summary>
   ''' One handler serves all sixteen check boxes. Because Load sets Checked, the colours also
   ''' update at load whenever a stored value differs from the designer default.
   ''' </summary>
   Private Sub Checkbox_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSubtotalAllOnExit.CheckedChanged, chkShowZeros.CheckedChanged, chkShowSplashScreen.CheckedChanged, chkShowPaymentCategories.CheckedChanged, chkShowOpenBudget.CheckedChanged, chkShowDepositReminder.CheckedChanged, chkShowBackupReminder.CheckedChanged, chkShowAutoDeposits.CheckedChanged, chkShowAdjustReminder.CheckedChanged, chkHideSMWhenNoSetAsideScheduled.CheckedChanged, chkHideFavoriteContacts.CheckedChanged, chkHideCreditCardsWhenNoPaymentDue.CheckedChanged, chkHideBillsWhenNoPaymentDue.CheckedChanged, chkGridlines.CheckedChanged, chkAutoCheckForUpdates.CheckedChanged, chkStartAtBottom.CheckedChanged
      Dim chk As CheckBox = CType(sender, CheckBox)
      Select Case chk.Checked
         Case True : chk.ForeColor = Color.Blue
         Case False : chk.ForeColor = Color.Black
      End Select
   End Sub

   ''' <summary>
   ''' This handler has no Handles clause, so it runs only for radio buttons attached to it with
   ''' AddHandler.
   ''' </summary>
   Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs)
      Dim rdo As RadioButton = CType(sender, RadioButton)
      If rdo.Checked Then
         rdo.ForeColor = Color.Blue
      Else
         rdo.ForeColor = Color.Black
      End If
   End Sub

End Class
