''' <summary>
''' Shared form helpers: modal dialogs with the parent greyed out, print heading prompts,
''' save-changes prompts, and a single reference calendar window. Also cursor switching, balance
''' sheet history logging and confirmation boxes. Several of them read or write LocalINIValues and
''' global flags.
''' </summary>
Public Class C_FormMethods

    ''' <summary>
    ''' The parent is greyed before the modal dialog opens and cleared only after ShowDialog
    ''' returns.
    ''' </summary>
    Public Function DisplayDialogForm(ByRef TheForm As Form, ByRef ParentForm As Form) As DialogResult

        Dim oGreyOut As New C_GreyOutForm(ParentForm)

        Dim tResponse As DialogResult = TheForm.ShowDialog()

        Dim oClear As New C_ClearForm(ParentForm)

        Return tResponse

    End Function

    Public Sub DisplayHelp(ByVal UserGuidePath As String, ByVal HelpTopic As String)

        Dim oHelp As New C_Help(UserGuidePath)
        oHelp.ShowHelpTopic(HelpTopic)

    End Sub

    ''' <summary>
    ''' Returns True only on OK, and then writes the edited text back through Heading. When the
    ''' centering checkbox is hidden, centering is forced off while the dialog is open and the saved
    ''' setting is restored afterwards. The INI file is rewritten only when a shown checkbox differs
    ''' from the stored value. Cancel restores the setting.
    ''' </summary>
    Public Function GetPrintParameters(ByRef TheForm As Form, ByRef Heading As String, Optional ShowCenteredCheckbox As Boolean = True) As Boolean

        Const MakeTrue As Boolean = True
        Dim bReturn As Boolean = False
        Dim bSaveCentered As Boolean = LocalINIValues.PrintCenterHeading
        Dim oPrint As F_PrintSaveDialog = New F_PrintSaveDialog
        If Not ShowCenteredCheckbox Then
            LocalINIValues.PrintCenterHeading = False
            oPrint.chkCenter.Enabled = False
        End If
        oPrint.Heading = Heading
        If oPrint.ShowDialog() <> DialogResult.OK Then
            LocalINIValues.PrintCenterHeading = bSaveCentered
            oPrint.Dispose()
        Else
            Heading = oPrint.Heading
            If ShowCenteredCheckbox Then
                If LocalINIValues.PrintCenterHeading <> oPrint.chkCenter.Checked Then
                    LocalINIValues.PrintCenterHeading = oPrint.chkCenter.Checked
                    LocalINIValues.WriteINI()
                End If
            Else
                LocalINIValues.PrintCenterHeading = bSaveCentered
            End If
            oPrint.Dispose()
            oPrint = Nothing
            bReturn = MakeTrue
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' With no changes, returns 1 without asking. Custom text gets a question mark added if it
    ''' lacks one. A minimized form is restored and focused so the prompt appears next to it.
    ''' </summary>
    Public Function KeepChangedData(TheForm As Form, DataChanged As Boolean, Optional AltText As String = "") As Integer
        '   Returns 0 = Yes & Save
        '   Returns 1 = Don't save
        '   Returns 2 = Do nothing [Cancel]

        Const iSAVE As Integer = 0
        Const iDONT_SAVE As Integer = 1
        Const iDO_NOTHING As Integer = 2
        Dim tKeepData As String = String.Empty

        If Not DataChanged Then Return iDONT_SAVE

        If AltText.Length <= 0 Then
            tKeepData = "Save changes?"
        Else
            tKeepData = AltText
            If Not tKeepData.EndsWith("?") Then tKeepData &= "?"
        End If

        With TheForm
            If .WindowState = FormWindowState.Minimized Then .WindowState = FormWindowState.Normal
            .Focus()
        End With

        Dim oResults As DialogResult = MessageBox.Show(tKeepData, "Information Changed", MessageBoxButtons.YesNoCancel)
        Select Case oResults
            Case DialogResult.Yes
                Return iSAVE
            Case DialogResult.Cancel
                Return iDO_NOTHING
            Case Else
                Return iDONT_SAVE
        End Select

    End Function

    Public Sub OpenReferenceCalendar(TheForm As Form)

        ' A new form is created only to read its Name. If a form with that name is already open,
        ' that form is focused instead, so only one calendar is shown.
        Dim vReferenceForm As New F_Calendar()

        For Each oForm As Form In Application.OpenForms
            If oForm.Name = vReferenceForm.Name Then
                oForm.Focus()
                vReferenceForm = Nothing
                Exit Sub
            End If
        Next

        vReferenceForm.Show(TheForm)

    End Sub

    Public Sub TurnOnArrow()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Public Sub TurnOnHourglass()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub

    Public Sub TurnOnMove()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Cross
    End Sub

    Public Sub UpdateLastBalanceSheet(TotalAssets As Decimal, TotalLiabilities As Decimal, NetWorth As Decimal)

        ' Runs only while gbUpdatedBalanceSheet is set. Clearing the flag at the end means later
        ' calls log nothing until it is set again.
        If Not gbUpdatedBalanceSheet Then Exit Sub

        Dim oCurrentDate As New C_DateMethods
        Dim tToday As String = oCurrentDate(Now)

        Dim oNW As New C_NetWorthUpdates(gtApp_NetWorth_History_Path)
        Dim oNWU As New C_NetWorthUpdate
        With oNWU
            .UpdateDateSortDate = tToday
            .Assets = TotalAssets
            .Liabilities = TotalLiabilities
            .NetWorth = NetWorth
        End With
        oNW.Add(oNWU)
        oNW.Save()

        oNWU = Nothing
        gbUpdatedBalanceSheet = False

    End Sub

    ''' <summary>
    ''' Button2 is the default, so pressing Enter declines. The result is True only for OK, or for
    ''' Yes when Yes/No buttons are used.
    ''' </summary>
    Public Function UserIsSerious(ByVal MsgText As String, Optional ByVal DialogBoxTitle As String = "Serious?", Optional ByVal AddContinue As Boolean = True, Optional ByVal UseOKCancelButtons As Boolean = True) As Boolean

        Const bYES As Boolean = True
        Dim oString As New C_StringBuilder
        oString.AppendString(MsgText)

        If AddContinue Then
            oString.AppendString(vbCrLf)
            oString.AppendString(vbCrLf)
            oString.AppendString("Continue?")
        End If

        Dim dbButtons As MessageBoxButtons = Nothing
        Dim drButton As DialogResult = Nothing
        Select Case UseOKCancelButtons
            Case bYES
                dbButtons = MessageBoxButtons.OKCancel
                drButton = DialogResult.OK
            Case Else
                dbButtons = MessageBoxButtons.YesNo
                drButton = DialogResult.Yes
        End Select

        Return MessageBox.Show(oString.FullText, DialogBoxTitle, dbButtons, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = drButton

    End Function

    ''' <summary>
    ''' Same prompt and result as the overload without a form.
    ''' </summary>
    Public Function UserIsSerious(ByRef TheForm As Form, ByVal MsgText As String, Optional ByVal DialogBoxTitle As String = "Serious?", Optional ByVal AddContinue As Boolean = True, Optional ByVal UseOKCancelButtons As Boolean = True) As Boolean

        Const bYES As Boolean = True
        Dim oString As New C_StringBuilder
        oString.AppendString(MsgText)

        If AddContinue Then
            oString.AppendString(vbCrLf)
            oString.AppendString(vbCrLf)
            oString.AppendString("Continue?")
        End If

        Dim dbButtons As MessageBoxButtons = Nothing
        Dim drButton As DialogResult = Nothing
        Select Case UseOKCancelButtons
            Case bYES
                dbButtons = MessageBoxButtons.OKCancel
                drButton = DialogResult.OK
            Case Else
                dbButtons = MessageBoxButtons.YesNo
                drButton = DialogResult.Yes
        End Select

        Return MessageBox.Show(oString.FullText, DialogBoxTitle, dbButtons, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = drButton

    End Function

End Class
