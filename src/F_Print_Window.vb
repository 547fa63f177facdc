Imports System.Drawing.Printing

''' <summary>
''' Previews a C_Print_Source page by page and prints it through pdDocument. The preview draws
''' the pages itself, so it works where no printer is installed (Letter paper, 1-inch margins).
''' </summary>
Public Class F_Print_Window

    Private moSource As C_Print_Source
    Private mtDocumentName As String = String.Empty
    Private miPage As Integer = 1
    Private miPrintPage As Integer = 0

    Public WriteOnly Property DocumentName() As String
        Set(ByVal value As String)
            mtDocumentName = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the preview of Source modally over Owner.
    ''' </summary>
    Public Sub Go(ByVal Source As C_Print_Source, ByVal Owner As Form)
        moSource = Source
        ' The name may be a several-line heading; the print job and the caption take one line.
        pdDocument.DocumentName = mtDocumentName.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        Me.Text = "Print Preview - " & pdDocument.DocumentName
        Me.ShowDialog(Owner)
    End Sub

    Private Sub F_Print_Window_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If picPage.Image IsNot Nothing Then picPage.Image.Dispose()
    End Sub

    Private Sub F_Print_Window_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Print_Window_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        LayOutPages()
        miPage = 1
        ' Choosing the zoom draws the first page.
        tscZoom.SelectedIndex = 0
    End Sub

    Private Sub pnlPreview_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles pnlPreview.Resize
        ' Only the whole-page zoom depends on the window size.
        If tscZoom.SelectedIndex = 0 Then ShowPage()
    End Sub

    Private Sub tscZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscZoom.SelectedIndexChanged
        ShowPage()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrevious.Click
        miPage -= 1
        ShowPage()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNext.Click
        miPage += 1
        ShowPage()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox("No printer is installed, so the pages can only be previewed.", MsgBoxStyle.Information, "Print")
            Exit Sub
        End If
        If dlgPrint.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Try
            pdDocument.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Print")
        End Try
        ' The printer chosen may have another paper size, so the preview follows it.
        LayOutPages()
        ShowPage()
    End Sub

    Private Sub pdDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pdDocument.BeginPrint
        miPrintPage = 0
    End Sub

    Private Sub pdDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pdDocument.PrintPage
        ' The pages are laid out for the printer's own page on the first page.
        If miPrintPage = 0 Then moSource.Paginate(e.MarginBounds)
        miPrintPage += 1
        moSource.DrawPage(e.Graphics, e.MarginBounds, miPrintPage)
        e.HasMorePages = miPrintPage < moSource.PageCount
    End Sub

    ''' <summary>
    ''' The paper in hundredths of an inch: the printer's, or Letter where none is installed.
    ''' </summary>
    Private Function PaperBounds() As Rectangle
        If pdDocument.PrinterSettings.IsValid Then Return pdDocument.DefaultPageSettings.Bounds
        Return New Rectangle(0, 0, 850, 1100)
    End Function

    ''' <summary>
    ''' The paper inside its margins, in hundredths of an inch.
    ''' </summary>
    Private Function MarginBounds() As Rectangle
        Dim oPaper As Rectangle = PaperBounds()
        Dim oMargins As New Margins(100, 100, 100, 100)
        If pdDocument.PrinterSettings.IsValid Then oMargins = pdDocument.DefaultPageSettings.Margins
        Return New Rectangle(oMargins.Left, oMargins.Top,
                             oPaper.Width - oMargins.Left - oMargins.Right,
                             oPaper.Height - oMargins.Top - oMargins.Bottom)
    End Function

    ''' <summary>
    ''' Lays the source out for the preview's page.
    ''' </summary>
    Private Sub LayOutPages()
        moSource.Paginate(MarginBounds)
        If miPage > moSource.PageCount Then miPage = moSource.PageCount
    End Sub

    ''' <summary>
    ''' Draws page miPage at the chosen zoom, 100% being the paper's real size on a 96 dpi screen.
    ''' The page is drawn at 100 dpi, one pixel a hundredth of an inch as on a printer page, and
    ''' scaled to the zoom.
    ''' </summary>
    Private Sub ShowPage()
        Dim oPaper As Rectangle = PaperBounds()
        Dim sScale As Single = 0.96F * PreviewZoom(oPaper)
        Dim oImage As New Bitmap(Math.Max(1, CInt(oPaper.Width * sScale)), Math.Max(1, CInt(oPaper.Height * sScale)))

        oImage.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(oImage)
            g.Clear(Color.White)
            g.ScaleTransform(sScale, sScale)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            moSource.DrawPage(g, MarginBounds, miPage)
        End Using

        If picPage.Image IsNot Nothing Then picPage.Image.Dispose()
        picPage.Image = oImage
        picPage.Size = oImage.Size
        pnlPreview.AutoScrollPosition = Point.Empty
        picPage.Location = New Point(Math.Max(10, (pnlPreview.ClientSize.Width - picPage.Width) \ 2), 10)

        tslPage.Text = moSource.PageNumberText(miPage)
        tsbPrevious.Enabled = miPage > 1
        tsbNext.Enabled = miPage < moSource.PageCount
    End Sub

    Private Function PreviewZoom(ByVal Paper As Rectangle) As Single
        Select Case tscZoom.SelectedIndex
            Case 1
                Return 0.5F
            Case 2
                Return 0.75F
            Case 3
                Return 1.0F
            Case 4
                Return 1.5F
        End Select
        ' Whole page: the page fits the preview area.
        Dim sWide As Single = (pnlPreview.ClientSize.Width - 20) / (Paper.Width * 0.96F)
        Dim sHigh As Single = (pnlPreview.ClientSize.Height - 20) / (Paper.Height * 0.96F)
        Return Math.Max(0.1F, Math.Min(sWide, sHigh))
    End Function

End Class
