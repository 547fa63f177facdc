''' <summary>
''' Form showing a debt snowball schedule in a list view, with print and comma- or tab-delimited
''' export. It saves its window state, position and size to the local INI settings on close and
''' restores them on load. The caller sets PayingEachMonth, which feeds the default print heading.
''' That heading is built on the first print and then keeps whatever the user edited in the print
''' dialog. Escape closes the form.
''' </summary>
Public Class F_Snowball_Schedule
    Private mePayingEachMonth As Decimal = 0
    ''' <summary>
    ''' Stays empty until the first print, then holds the heading as last accepted in the print
    ''' dialog.
    ''' </summary>
    Private mtHeading As String = String.Empty

    Private Sub F_Snowball_Schedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .SnoSchdWindowState = WindowState
            ' A maximized close saves only the state and keeps the last normal bounds for
            ' restoring.
            If WindowState = FormWindowState.Maximized Then
                'do not update top, left, etc.
            Else
                ' A minimized form is set back to Normal first, so the saved bounds and state
                ' describe a normal window.
                If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
                .SnoSchdWindowState = FormWindowState.Normal
                .SnoSchdTop = Top
                .SnoSchdLeft = Left
                .SnoSchdHeight = Height
                .SnoSchdWidth = Width
            End If
            .WriteINI()
        End With
    End Sub

    Private Sub F_Snowball_Schedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Snowball_Schedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With LocalINIValues
            ' All four values at -1 mean nothing has been saved yet, so the form is simply
            ' centred.
            If .SnoSchdTop = -1 AndAlso .SnoSchdLeft = -1 AndAlso .SnoSchdHeight = -1 AndAlso .SnoSchdWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .SnoSchdHeight
                Me.Width = .SnoSchdWidth
                ' A negative top or left drops the saved position and state and centres the form
                ' at the saved size.
                If .SnoSchdTop < 0 OrElse .SnoSchdLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Top = .SnoSchdTop
                    Left = .SnoSchdLeft
                    WindowState = .SnoSchdWindowState
                End If
            End If
        End With
    End Sub

    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

    Private Sub picExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport_Comma.Click
        ' The export is done by the C_ExportPlan constructor, and the instance is not used
        ' afterwards.
        Dim lExport As New C_ExportPlan(M_Enums.SpreadsheetType.CommaDelimited, lvwSchedule, True)
    End Sub

    Private Sub picExport_Tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport_Tab.Click
        Dim lExport As New C_ExportPlan(M_Enums.SpreadsheetType.TabDelimited, lvwSchedule, True)
    End Sub

    Public WriteOnly Property PayingEachMonth() As Decimal
        Set(ByVal value As Decimal)
            mePayingEachMonth = value
        End Set
    End Property

    Private Sub PrintIt()
        ' The heading is built only when empty, from the monthly total set through
        ' PayingEachMonth.
        If mtHeading.Length <= 0 Then
            Dim lMe As New C_StringMethods
            Dim lHeading As New C_StringBuilder
            lHeading.AppendString("Debt Snowball Plan")
            lHeading.AppendString(vbCrLf)
            lHeading.AppendString(vbCrLf)
            lHeading.AppendString("Total paying each month: ")
            lHeading.AppendString(lMe.MoneyFormat(mePayingEachMonth, True, 2, False))
            lHeading.AppendString(vbCrLf)
            mtHeading = lHeading.FullText
            lHeading = Nothing
        End If
        Dim PrintWindow As New F_PrintSaveDialog
        PrintWindow.Heading = mtHeading
        If PrintWindow.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The edited heading is kept before the dialog is disposed, so the next print starts
            ' from it. The Else branch disposes the dialog too.
            mtHeading = PrintWindow.Heading
            PrintWindow.Dispose()
            PrintWindow = Nothing
            ' The list view is flattened into a list box using the INI column spacing and font
            ' size before it is handed to the print source.
            Dim lConvert As New C_ConvertListviewToListbox(lvwSchedule, LocalINIValues.PrintColumnSpacing, 8, True)
            lConvert.FontSize = LocalINIValues.PrintFontSize 'default = 8
            Dim lListBox As ListBox = lConvert.ListBox(False)
            lConvert = Nothing

            Dim lPrintSource As New C_Print_Source(lListBox)
            lListBox = Nothing
            lPrintSource.HeaderText = mtHeading
            lPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
            lPrintSource.FooterText = gtPreparedWith

            Dim lPrint_Window As New F_Print_Window
            lPrint_Window.DocumentName = "Snowball Plan"
            lPrint_Window.Go(lPrintSource, Me)
        Else
            PrintWindow.Dispose()
        End If
    End Sub

End Class
